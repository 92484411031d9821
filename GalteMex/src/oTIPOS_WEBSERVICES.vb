''' <summary>
''' Stores three web service addresses for each environment in the columns URLWSAAWSDL,
''' URLWSPADRONA5 and URLWSFEV1. CREATE builds the table inside the caller's transaction and calls
''' INICIALIZA, which clears it and inserts row 1 for production and row 2 for homologation. Each
''' SELECT_ function opens its own connection and returns one address column for a
''' TiposWebServicesENUM value. The result is an empty string when that value has no row.
''' </summary>
Public Class oTIPOS_WEBSERVICES

  ''' <summary>
  ''' The statement is a multi-line string literal, so its line breaks and indentation reach the
  ''' server, which treats them as whitespace. Creating fails if the table already exists.
  ''' </summary>
  Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
    Dim sSQL As String
    sSQL = "
      CREATE TABLE TIPOS_WEBSERVICE (
      TIPO TINYINT NOT NULL, 
      DESCRIPCION NVARCHAR(255), 
      URLWSAAWSDL NVARCHAR(255), 
      URLWSPADRONA5 NVARCHAR(255), 
      URLWSFEV1 NVARCHAR(255),
      CONSTRAINT PK_TIPOS_WEBSERVICE PRIMARY KEY (TIPO))
      "
    Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
    INICIALIZA(trs)
  End Sub

  ''' <summary>
  ''' tipo arrives as a Short for a TINYINT column, so any value outside 0 to 255 fails on the
  ''' server.
  ''' </summary>
  Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As Short, ByVal descripcion As String, ByVal urlwsaawsdl As String, ByVal urlwspadrona5 As String, ByVal urlwsfev1 As String)
    Dim sSQL As String
    sSQL = "INSERT INTO TIPOS_WEBSERVICE (TIPO, DESCRIPCION, URLWSAAWSDL, URLWSPADRONA5, URLWSFEV1) VALUES (@TIPO, @DESCRIPCION, @URLWSAAWSDL, @URLWSPADRONA5, @URLWSFEV1)"
    Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
      cmd.Parameters.AddWithValue("@TIPO", tipo)
      cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      cmd.Parameters.AddWithValue("@URLWSAAWSDL", urlwsaawsdl)
      cmd.Parameters.AddWithValue("@URLWSPADRONA5", urlwspadrona5)
      cmd.Parameters.AddWithValue("@URLWSFEV1", urlwsfev1)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  ''' <summary>
  ''' The enum value goes straight to AddWithValue, which types the parameter from the enum's
  ''' underlying type. No row gives an empty string, and a NULL column also gives one through
  ''' DBNull's ToString.
  ''' </summary>
  Public Shared Function SELECT_URLWSAAWSDL(ByVal tipo As mArchivosTipos.TiposWebServicesENUM) As String
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT URLWSAAWSDL FROM TIPOS_WEBSERVICE WHERE TIPO = @TIPO", cn)
        cmd.Parameters.AddWithValue("@TIPO", tipo)
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        If dr.Read Then
          SELECT_URLWSAAWSDL = dr(0).ToString
        Else
          SELECT_URLWSAAWSDL = ""
        End If
        dr.Close()
      End Using
    End Using
  End Function

    ''' <summary>
    ''' Same lookup as SELECT_URLWSAAWSDL, but for the URLWSPADRONA5 column. No row again gives an
    ''' empty string.
    ''' </summary>
    Public Shared Function SELECT_URLWSPADRONA5(ByVal tipo As mArchivosTipos.TiposWebServicesENUM) As String
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT URLWSPADRONA5 FROM TIPOS_WEBSERVICE WHERE TIPO = @TIPO", cn)
        cmd.Parameters.AddWithValue("@TIPO", tipo)
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        If dr.Read Then
          SELECT_URLWSPADRONA5 = dr(0).ToString
        Else
          SELECT_URLWSPADRONA5 = ""
        End If
        dr.Close()
      End Using
    End Using
  End Function

    ''' <summary>
    ''' Same lookup, but for URLWSFEV1, with the same empty-string result when no row matches.
    ''' </summary>
    Public Shared Function SELECT_URLWSFEV1(ByVal tipo As mArchivosTipos.TiposWebServicesENUM) As String
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT URLWSFEV1 FROM TIPOS_WEBSERVICE WHERE TIPO = @TIPO", cn)
        cmd.Parameters.AddWithValue("@TIPO", tipo)
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        If dr.Read Then
          SELECT_URLWSFEV1 = dr(0).ToString
        Else
          SELECT_URLWSFEV1 = ""
        End If
        dr.Close()
      End Using
    End Using
  End Function

    ''' <summary>
    ''' Clears the table and reinserts both rows within trs, so addresses written through INSERT are
    ''' replaced by the fixed ones. TIPO 1 and 2 are the only keys seeded.
    ''' </summary>
    Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
    Dim sSQL As String
    sSQL = "DELETE FROM TIPOS_WEBSERVICE"
    Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using

    'TipoWebservice 1: Web Services de factura electrónica de producción

    INSERT(trs, 1, "Web Services de factura electrónica de producción", "https://wsaa.afip.gov.ar/ws/services/LoginCms?WSDL", "https://aws.afip.gov.ar/sr-padron/webservices/personaServiceA5?WSDL", _
    "https://servicios1.afip.gov.ar/wsfev1/service.asmx?WSDL")

    'TipoWebservice 2: Web Services de factura electrónica de homologación (Prueba)

    INSERT(trs, 2, "Web Services de factura electrónica de homologación", "https://wsaahomo.afip.gov.ar/ws/services/LoginCms?WSDL", "https://awshomo.afip.gov.ar/sr-padron/webservices/personaServiceA5?WSDL", _
        "https://wswhomo.afip.gov.ar/wsfev1/service.asmx?WSDL")

    End Sub


    End Class
