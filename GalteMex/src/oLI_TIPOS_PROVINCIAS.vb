''' <summary>
''' Keeps a table of provinces keyed by CODIGO values 901 to 924, each with a name and a
''' CODIGO_AFIP. CREATE makes the table in the caller's transaction and calls INICIALIZA, which
''' empties it and inserts 24 fixed rows. The lookups open their own connections. They translate
''' between CODIGO and CODIGO_AFIP in either direction, read a name, or check that a CODIGO exists.
''' </summary>
Public Class oLI_TIPOS_PROVINCIAS
  Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
    Dim sSQL As String
    sSQL = "CREATE TABLE LI_TIPOS_PROVINCIA " & _
            "(CODIGO SMALLINT NOT NULL, " & _
            "NOMBRE NVARCHAR(20), " & _
            "CODIGO_AFIP SMALLINT, " & _
            "CONSTRAINT PK_LI_TIPOS_PROVINCIA PRIMARY KEY CLUSTERED (CODIGO)" & _
            ")"
    Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
    INICIALIZA(trs)
  End Sub

    ''' <summary>
    ''' The primary key rejects a duplicate CODIGO, and the insert then raises. CODIGO_AFIP has no
    ''' uniqueness rule.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal codigo As Int16, ByVal nombre As String, ByVal codigo_afip As Int16)
    Dim sSQL As String
    sSQL = "INSERT INTO LI_TIPOS_PROVINCIA (CODIGO, NOMBRE, CODIGO_AFIP) " & _
            "VALUES (@CODIGO, @NOMBRE, @CODIGO_AFIP)"
    Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
      cmd.Parameters.AddWithValue("@CODIGO", codigo)
      cmd.Parameters.AddWithValue("@NOMBRE", nombre)
      cmd.Parameters.AddWithValue("@CODIGO_AFIP", codigo_afip)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  ''' <summary>
  ''' Reads the column by the name "nombre", which the reader matches to NOMBRE. A NULL name gives
  ''' an empty string through DBNull's ToString, and no row also gives an empty string.
  ''' </summary>
  Public Shared Function SELECT_NOMBRE(ByVal codigo As Int16) As String
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT NOMBRE FROM LI_TIPOS_PROVINCIA WHERE CODIGO = @CODIGO", cn)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        If dr.Read Then
          SELECT_NOMBRE = dr("nombre").ToString
        Else
          SELECT_NOMBRE = ""
        End If
      End Using
    End Using
  End Function
  ''' <summary>
  ''' Takes an Integer although CODIGO is SMALLINT. For example, 904 returns 3.
  ''' </summary>
  Public Shared Function SELECT_CODIGO_AFIP(ByVal codigo As Integer) As Int16
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT CODIGO_AFIP FROM LI_TIPOS_PROVINCIA WHERE CODIGO = @CODIGO", cn)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        ' ExecuteScalar returns Nothing when no row matches, which gives -1. That is outside the
        ' seeded CODIGO_AFIP range of 0 to 24, so it cannot be read as CAPITAL FEDERAL (901).
        Dim oValor As Object = cmd.ExecuteScalar
        If oValor Is Nothing Then
          SELECT_CODIGO_AFIP = -1
        Else
          SELECT_CODIGO_AFIP = Convert.ToInt16(oValor)
        End If
      End Using
    End Using
  End Function
  ''' <summary>
  ''' Returns the first matching CODIGO; for example, 16 gives 906. With no match, ExecuteScalar
  ''' returns Nothing, which Convert.ToInt16 turns into 0, a value outside 901 to 924. The seeded
  ''' rows skip CODIGO_AFIP 15, so 15 returns 0.
  ''' </summary>
  Public Shared Function SELECT_CODIGO(ByVal codigo_afip As Integer) As Int16
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT CODIGO FROM LI_TIPOS_PROVINCIA WHERE CODIGO_AFIP = @CODIGO_AFIP", cn)
        cmd.Parameters.AddWithValue("@CODIGO_AFIP", codigo_afip)
        SELECT_CODIGO = Convert.ToInt16(cmd.ExecuteScalar)
      End Using
    End Using
  End Function
  ''' <summary>
  ''' True when a row has this CODIGO. The count is converted through CLng before the comparison.
  ''' </summary>
  Public Shared Function EXISTE(ByVal codigo As Int16) As Boolean
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_TIPOS_PROVINCIA WHERE CODIGO = @CODIGO", cn)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        If CLng(cmd.ExecuteScalar) > 0 Then
          EXISTE = True
        Else
          EXISTE = False
        End If
      End Using
    End Using
  End Function
  ''' <summary>
  ''' Deletes every row and reinserts the fixed list within trs, so rows added or changed through
  ''' INSERT are lost. CODIGO runs 901 to 924 in list order. CODIGO_AFIP covers 0 to 24 in a
  ''' different order, with 15 unused.
  ''' </summary>
  Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
    Dim sSQL As String
    sSQL = "DELETE FROM LI_TIPOS_PROVINCIA"
    Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
    INSERT(trs, 901, "CAPITAL FEDERAL", 0)
    INSERT(trs, 902, "BUENOS AIRES", 1)
    INSERT(trs, 903, "CATAMARCA", 2)
    INSERT(trs, 904, "CÓRDOBA", 3)
    INSERT(trs, 905, "CORRIENTES", 4)
    INSERT(trs, 906, "CHACO", 16)
    INSERT(trs, 907, "CHUBUT", 17)
    INSERT(trs, 908, "ENTRE RIOS", 5)
    INSERT(trs, 909, "FORMOSA", 18)
    INSERT(trs, 910, "JUJUY", 6)
    INSERT(trs, 911, "LA PAMPA", 21)
    INSERT(trs, 912, "LA RIOJA", 8)
    INSERT(trs, 913, "MENDOZA", 7)
    INSERT(trs, 914, "MISIONES", 19)
    INSERT(trs, 915, "NEUQUEN", 20)
    INSERT(trs, 916, "RIO NEGRO", 22)
    INSERT(trs, 917, "SALTA", 9)
    INSERT(trs, 918, "SAN JUAN", 10)
    INSERT(trs, 919, "SAN LUIS", 11)
    INSERT(trs, 920, "SANTA CRUZ", 23)
    INSERT(trs, 921, "SANTA FE", 12)
    INSERT(trs, 922, "SANTIAGO DEL ESTERO", 13)
    INSERT(trs, 923, "TIERRA DEL FUEGO", 24)
    INSERT(trs, 924, "TUCUMAN", 14)
  End Sub

End Class
