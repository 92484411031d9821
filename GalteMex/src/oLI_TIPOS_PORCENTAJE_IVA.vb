' Keeps the table of VAT rate types. CREATE builds it inside a caller's transaction and then calls
' INICIALIZA to seed nine fixed rows, and INSERT and DELETE change single rows in that same
' transaction. The SELECT, EXISTE and TIPO functions each open their own connection from
' CADENA_CONEXION_SQLSERVER to look values up. Each row links a TIPO key, matched to
' LI_TiposPorcentajeIVAENUM, to a description, a PORCENTAJE and a TIPO_AFIP code, and lookups run
' in both directions. Several seeded rows share PORCENTAJE 0 and two share TIPO_AFIP 8, so reverse
' lookups have to pick one row.
Imports GalteMex.mLI_TIPOS

Public Class oLI_TIPOS_PORCENTAJE_IVA

  ''' <summary>
  ''' Fails if the table already exists. The create and the seeding both run in trs, so rolling trs
  ''' back undoes both.
  ''' </summary>
  Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
    Dim sSQL As String
    sSQL = "CREATE TABLE LI_TIPOS_PORCENTAJE_IVA " & _
            "(TIPO TINYINT NOT NULL, " & _
            "DESCRIPCION NVARCHAR(40), " & _
            "PORCENTAJE REAL, " & _
            "TIPO_AFIP INT, " & _
            "CONSTRAINT PK_LI_TIPOS_PORCENTAJE_IVA PRIMARY KEY CLUSTERED (TIPO))"
    Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using

    INICIALIZA(trs)

  End Sub

  ''' <summary>
  ''' A porcentaje equal to Decimal.MinValue marks a NULL PORCENTAJE. Any other value, including 0,
  ''' is written to the REAL column as given.
  ''' </summary>
  Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As Byte, ByVal descripcion As String, ByVal porcentaje As Decimal, ByVal tipo_afip As Byte)
    Dim sSQL As String
    sSQL = "INSERT INTO LI_TIPOS_PORCENTAJE_IVA (TIPO, DESCRIPCION, PORCENTAJE, TIPO_AFIP) " & _
            "VALUES (@TIPO, @DESCRIPCION, @PORCENTAJE, @TIPO_AFIP)"
    Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
      cmd.Parameters.AddWithValue("@TIPO", tipo)
      cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      If porcentaje <> Decimal.MinValue Then
        cmd.Parameters.AddWithValue("@PORCENTAJE", porcentaje)
      Else
        cmd.Parameters.AddWithValue("@PORCENTAJE", DBNull.Value)
      End If
      cmd.Parameters.AddWithValue("@TIPO_AFIP", tipo_afip)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  ''' <summary>
  ''' Removes only the row with the matching key. A key with no row affects nothing and raises
  ''' nothing.
  ''' </summary>
  Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As Byte)
    Dim sSQL As String
    sSQL = "DELETE FROM LI_TIPOS_PORCENTAJE_IVA WHERE TIPO = @TIPO"
    Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
      cmd.Parameters.AddWithValue("@TIPO", tipo)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  Public Shared Function SELECT_PORCENTAJE(ByVal tipo As LI_TiposPorcentajeIVAENUM) As Decimal
    ' SIN_IVA returns 0 without touching the database. Any other tipo needs a row with a non-NULL
    ' PORCENTAJE, because the result of Read is not checked before dr(0) is converted.
    If tipo <> LI_TiposPorcentajeIVAENUM.SIN_IVA Then
      Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
        cn.Open()
        Using cmd As New SqlClient.SqlCommand("SELECT PORCENTAJE FROM LI_TIPOS_PORCENTAJE_IVA WHERE TIPO = @TIPO", cn)
          cmd.Parameters.AddWithValue("@TIPO", CByte(tipo))
          Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
          dr.Read()
          ' The REAL value goes through CDec. Seeded rates such as 10.5 and 2.5 are exact in
          ' binary, so they come back unchanged.
          SELECT_PORCENTAJE = CDec(dr(0))
          dr.Close()
        End Using
      End Using
    Else
      SELECT_PORCENTAJE = 0
    End If
  End Function

  ''' <summary>
  ''' A missing row and a NULL description both give an empty string.
  ''' </summary>
  Public Shared Function SELECT_DESCRIPCION(ByVal tipo As LI_TiposPorcentajeIVAENUM) As String
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM LI_TIPOS_PORCENTAJE_IVA WHERE TIPO = @TIPO", cn)
        cmd.Parameters.AddWithValue("@TIPO", CByte(tipo))
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        If dr.Read Then
          If dr(0) IsNot DBNull.Value Then
            SELECT_DESCRIPCION = dr(0).ToString
          Else
            SELECT_DESCRIPCION = ""
          End If
        Else
          SELECT_DESCRIPCION = ""
        End If
        dr.Close()
      End Using
    End Using
  End Function

  Public Shared Function SELECT_TIPO_AFIP(ByVal tipo As LI_TiposPorcentajeIVAENUM) As Byte
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT TIPO_AFIP FROM LI_TIPOS_PORCENTAJE_IVA WHERE TIPO = @TIPO", cn)
        cmd.Parameters.AddWithValue("@TIPO", CByte(tipo))
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        ' No row gives 0. The seeded rows use only 1 to 6, 8 and 9 for TIPO_AFIP, so 0 never
        ' matches one of them.
        If dr.Read Then
          SELECT_TIPO_AFIP = CByte(dr(0))
        Else
          SELECT_TIPO_AFIP = 0
        End If
        dr.Close()
      End Using
    End Using
  End Function

  Public Shared Function SELECT_TIPO(ByVal tipo_afip As Byte) As LI_TiposPorcentajeIVAENUM
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      ' The ORDER BY puts TIPO 0 after every other row, and ExecuteScalar takes the first row.
      ' With the seeded data, tipo_afip 8 matches TIPO 8 (5%) and TIPO 0 (S/IVA), and the call
      ' returns 8. A tipo_afip with no row makes ExecuteScalar return Nothing, which CByte turns
      ' into 0.
      Using cmd As New SqlClient.SqlCommand("SELECT TIPO FROM LI_TIPOS_PORCENTAJE_IVA WHERE TIPO_AFIP = @TIPO_AFIP ORDER BY CASE WHEN TIPO = 0 THEN 1 ELSE 0 END", cn)
        cmd.Parameters.AddWithValue("@TIPO_AFIP", tipo_afip)
        SELECT_TIPO = CByte(cmd.ExecuteScalar)
      End Using
    End Using
  End Function

  Public Shared Function SELECT_TIPO(ByVal porcentaje_iva As Single) As LI_TiposPorcentajeIVAENUM
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      ' Compares the REAL column with a Single by exact equality and has no ORDER BY. For 0, the
      ' seeded rows TIPO 0, 4, 5 and 6 all match, and the query sets no order among them. No match
      ' gives 0 through CByte(Nothing).
      Using cmd As New SqlClient.SqlCommand("SELECT TIPO FROM LI_TIPOS_PORCENTAJE_IVA WHERE PORCENTAJE = @PORCENTAJE", cn)
        cmd.Parameters.AddWithValue("@PORCENTAJE", porcentaje_iva)
        SELECT_TIPO = CByte(cmd.ExecuteScalar)
      End Using
    End Using
  End Function

  ''' <summary>
  ''' True when at least one row has exactly this PORCENTAJE. With the seeded data, 0 matches four
  ''' rows.
  ''' </summary>
  Public Shared Function EXISTE_PORCENTAJE(ByVal porcentaje_iva As Single) As Boolean
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_TIPOS_PORCENTAJE_IVA WHERE PORCENTAJE = @PORCENTAJE", cn)
        cmd.Parameters.AddWithValue("@PORCENTAJE", porcentaje_iva)
        If CInt(cmd.ExecuteScalar) > 0 Then
          EXISTE_PORCENTAJE = True
        Else
          EXISTE_PORCENTAJE = False
        End If
      End Using
    End Using
  End Function

  ''' <summary>
  ''' True when at least one row carries tipo_afip. With the seeded data, 8 matches two rows.
  ''' </summary>
  Public Shared Function EXISTE_TIPO_AFIP(ByVal tipo_afip As Byte) As Boolean
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_TIPOS_PORCENTAJE_IVA WHERE TIPO_AFIP = @TIPO_AFIP", cn)
        cmd.Parameters.AddWithValue("@TIPO_AFIP", tipo_afip)
        If CInt(cmd.ExecuteScalar) > 0 Then
          EXISTE_TIPO_AFIP = True
        Else
          EXISTE_TIPO_AFIP = False
        End If
      End Using
    End Using
  End Function

  ''' <summary>
  ''' Works like SELECT_TIPO(Single) but takes a Decimal. When no row matches it returns Nulo
  ''' instead of 0, so a missing rate stays distinct from TIPO 0. With several matches it returns
  ''' whichever row the reader yields first.
  ''' </summary>
  Public Shared Function TIPO(ByVal porcentaje_iva As Decimal) As LI_TiposPorcentajeIVAENUM
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT TIPO FROM LI_TIPOS_PORCENTAJE_IVA WHERE PORCENTAJE = @PORCENTAJE", cn)
        cmd.Parameters.AddWithValue("@PORCENTAJE", porcentaje_iva)
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader()
        If dr.Read Then
          TIPO = CByte(dr(0))
        Else
          TIPO = LI_TiposPorcentajeIVAENUM.Nulo
        End If
        dr.Close()
      End Using
    End Using
  End Function

  ''' <summary>
  ''' Returns every column of every row, with TIPO 0 last and the other rows in no set order. The
  ''' adapter opens and closes its own connection from the connection string.
  ''' </summary>
  Public Shared Function SELECT_ALL() As DataTable
    Dim dt As New DataTable
    Using da As New SqlClient.SqlDataAdapter("SELECT * FROM LI_TIPOS_PORCENTAJE_IVA ORDER BY CASE WHEN TIPO = 0 THEN 1 ELSE 0 END", CADENA_CONEXION_SQLSERVER)
      da.Fill(dt)
    End Using
    Return dt
  End Function

  Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
    ' Everything runs in trs. The table is emptied and refilled only between DELETE_RELATIONS and
    ' CREATE_RELATIONS of oLI_TABLA_CONCEPTOS.
    oLI_TABLA_CONCEPTOS.DELETE_RELATIONS(trs)
    Dim sSQL As String
    sSQL = "DELETE FROM LI_TIPOS_PORCENTAJE_IVA"
    Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
    ' Inserts TIPO 1 to 8 and then TIPO 0. TIPO 8 and TIPO 0 both carry TIPO_AFIP 8, and TIPO 4,
    ' 5, 6 and 0 all have PORCENTAJE 0, which is why the reverse lookups order or count rather
    ' than expect one row. CDec turns the Double literals into Decimal for INSERT.
    INSERT(trs, 1, "21%", 21, 5)
    INSERT(trs, 2, "10.5%", CDec(10.5), 4)
    INSERT(trs, 3, "27%", 27, 6)
    INSERT(trs, 4, "0%", 0, 3)
    INSERT(trs, 5, "EXENTO", 0, 2)
    INSERT(trs, 6, "NO GRAVADO", 0, 1)
    INSERT(trs, 7, "2.5%", CDec(2.5), 9)
    INSERT(trs, 8, "5%", CDec(5), 8)
    INSERT(trs, 0, "S/IVA", CDec(0), 8)
    oLI_TABLA_CONCEPTOS.CREATE_RELATIONS(trs)
  End Sub

End Class
