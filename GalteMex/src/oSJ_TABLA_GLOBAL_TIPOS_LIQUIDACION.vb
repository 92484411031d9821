' Maintains SJ_TABLA_TIPOS_LIQUIDACION, whose rows are keyed by DESCRIPCION and hold CLASE,
' LICENCIAS and TIPO_PERIODO_LSD. All writes run in the caller's SqlTransaction. Deleting one type
' also clears its rows in SJ_TABLA_CONCEPTOS_TIPOS_LIQUIDACION in that same transaction. The
' existence check and the TIPO_PERIODO_LSD lookup open their own connection and read by
' description.
Imports System.Data.SqlClient


Public Class oSJ_TABLA_GLOBAL_TIPOS_LIQUIDACION

  ''' <summary>
  ''' This is a Shared field rather than a constant, and it holds the unfiltered listing query.
  ''' </summary>
  Public Shared SQL_SELECT As String = "SELECT * FROM SJ_TABLA_TIPOS_LIQUIDACION"

  Public Shared Sub CREATE(trs As SqlTransaction)

    ' TINYINT limits CLASE and TIPO_PERIODO_LSD to 0 through 255, so an Int16 clase outside that
    ' range fails on the server when passed to INSERT or UPDATE.
    Dim SQL_CREATE As String = "
      CREATE TABLE SJ_TABLA_TIPOS_LIQUIDACION (
      DESCRIPCION NVARCHAR(30) NOT NULL,  
      CLASE TINYINT,  
      LICENCIAS BIT,  
      TIPO_PERIODO_LSD TINYINT,  
      F_ALTA DATETIME,  
      F_MODI DATETIME,  
      USUARIO NVARCHAR(30),  
      CONSTRAINT PK_SJ_TABLA_TIPOS_LIQUIDACION PRIMARY KEY CLUSTERED (DESCRIPCION))"

    Using comando As New SqlCommand(SQL_CREATE, trs.Connection, trs)
      comando.ExecuteNonQuery()
    End Using

  End Sub


  Public Shared Sub INSERT(trs As SqlTransaction, descripcion As String, clase As Int16, licencias As Boolean, tipo_periodo_lsd As mSJ_TIPOS.SJ_TiposPeriodoLibroSueldosDigitalNUM)

    Dim SQL_INSERT As String = "INSERT INTO SJ_TABLA_TIPOS_LIQUIDACION (DESCRIPCION, CLASE, LICENCIAS, TIPO_PERIODO_LSD, F_ALTA, USUARIO) " &
                               "VALUES (@DESCRIPCION, @CLASE, @LICENCIAS, @TIPO_PERIODO_LSD, @F_ALTA, @USUARIO)"

    Using comando As New SqlCommand(SQL_INSERT, trs.Connection, trs)

      comando.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      comando.Parameters.AddWithValue("@CLASE", clase)
      comando.Parameters.AddWithValue("@LICENCIAS", licencias)
      comando.Parameters.AddWithValue("@TIPO_PERIODO_LSD", tipo_periodo_lsd)
      comando.Parameters.AddWithValue("@F_ALTA", DateTime.Now)
      comando.Parameters.AddWithValue("@USUARIO", USUARIO)
      comando.ExecuteNonQuery()

    End Using

  End Sub


  ''' <summary>
  ''' DESCRIPCION is the key and only selects the row, so a type cannot be renamed through this
  ''' method.
  ''' </summary>
  Public Shared Sub UPDATE(trs As SqlTransaction, descripcion As String, clase As Int16, licencias As Boolean, tipo_periodo_lsd As mSJ_TIPOS.SJ_TiposPeriodoLibroSueldosDigitalNUM)

    Dim SQL_UPDATE As String = "
      UPDATE SJ_TABLA_TIPOS_LIQUIDACION 
      SET 
      CLASE = @CLASE, 
      LICENCIAS = @LICENCIAS, 
      TIPO_PERIODO_LSD = @TIPO_PERIODO_LSD, 
      F_MODI = @F_MODI, 
      USUARIO = @USUARIO 
      WHERE 
      DESCRIPCION = @DESCRIPCION"

    Using comando As New SqlCommand(SQL_UPDATE, trs.Connection, trs)

      comando.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      comando.Parameters.AddWithValue("@CLASE", clase)
      comando.Parameters.AddWithValue("@LICENCIAS", licencias)
      comando.Parameters.AddWithValue("@TIPO_PERIODO_LSD", tipo_periodo_lsd)
      ' Unlike the other tables' updates, F_MODI gets the full date and time here.
      comando.Parameters.AddWithValue("@F_MODI", DateTime.Now)
      comando.Parameters.AddWithValue("@USUARIO", USUARIO)
      comando.ExecuteNonQuery()

    End Using

  End Sub


  ''' <summary>
  ''' Removes the type first, then every row in SJ_TABLA_CONCEPTOS_TIPOS_LIQUIDACION whose TIPO
  ''' equals the same description. Both commands share the caller's transaction, so if the second
  ''' fails, the first is undone only when the caller rolls back.
  ''' </summary>
  Public Shared Sub DELETE(trs As SqlTransaction, descripcion As String)

    Dim SQL_DELETE As String = "DELETE FROM SJ_TABLA_TIPOS_LIQUIDACION WHERE DESCRIPCION = @DESCRIPCION"

    Using comando As New SqlCommand(SQL_DELETE, trs.Connection, trs)
      comando.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      comando.ExecuteNonQuery()
    End Using

    SQL_DELETE = "DELETE FROM SJ_TABLA_CONCEPTOS_TIPOS_LIQUIDACION WHERE TIPO = @DESCRIPCION"

    Using comando As New SqlCommand(SQL_DELETE, trs.Connection, trs)
      comando.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      comando.ExecuteNonQuery()
    End Using


  End Sub


  Public Shared Function EXISTE(descripcion As String) As Boolean

    Dim resultado As Boolean

    Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      Conn.Open()

      Using comando As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_TIPOS_LIQUIDACION WHERE DESCRIPCION = @DESCRIPCION", Conn)

        comando.Parameters.AddWithValue("@DESCRIPCION", descripcion)
        resultado = CLng(comando.ExecuteScalar) > 0

      End Using

    End Using

    EXISTE = resultado

  End Function


  ''' <summary>
  ''' Empties only SJ_TABLA_TIPOS_LIQUIDACION; unlike DELETE, it leaves
  ''' SJ_TABLA_CONCEPTOS_TIPOS_LIQUIDACION untouched.
  ''' </summary>
  Public Shared Sub DELETE_ALL(trs As SqlTransaction)

    Using comando As New SqlCommand("DELETE FROM SJ_TABLA_TIPOS_LIQUIDACION", trs.Connection, trs)
      comando.ExecuteNonQuery()
    End Using

  End Sub


  ''' <summary>
  ''' The scalar goes through CByte and is then converted to the enum, so a stored 3 returns the
  ''' member whose value is 3. A missing description gives Nothing, which converts to 0, and a NULL
  ''' column throws on conversion.
  ''' </summary>
  Public Shared Function SELECT_TIPO_PERIODO_LSD(descripcion As String) As mSJ_TIPOS.SJ_TiposPeriodoLibroSueldosDigitalNUM

    Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      Conn.Open()

      Using comando As New SqlCommand("SELECT TIPO_PERIODO_LSD FROM SJ_TABLA_TIPOS_LIQUIDACION WHERE DESCRIPCION = @DESCRIPCION", Conn)
        comando.Parameters.AddWithValue("@DESCRIPCION", descripcion)
        Return CByte(comando.ExecuteScalar)
      End Using

    End Using

  End Function

End Class
