''' <summary>
''' Creates and fills the lookup table SJ_TIPOS_FORMATO_RECIBOS, which lists printable receipt
''' layouts. CREATE runs the DDL and then INICIALIZA, which deletes all rows and inserts seven rows
''' with literal keys. Every command uses the caller's transaction.
''' </summary>
Public Class oSJ_TIPOS_FORMATO_RECIBO
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        Dim cmd As String = "CREATE TABLE SJ_TIPOS_FORMATO_RECIBOS (TIPO SMALLINT NOT NULL, DESCRIPCION NVARCHAR(160), CONSTRAINT PK_SJ_TIPOS_FORMATO_RECIBOS PRIMARY KEY CLUSTERED (TIPO))"
        Using c As New SqlClient.SqlCommand(cmd, trs.Connection, trs)
            c.ExecuteNonQuery()
        End Using
        INICIALIZA(trs)
    End Sub
    ''' <summary>
    ''' Unlike the other seeders, tipo here is a plain Short rather than an enum. AddWithValue
    ''' therefore infers SmallInt, which matches the TIPO column.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As Short, ByVal descripcion As String)
        Using c As New SqlClient.SqlCommand("INSERT INTO SJ_TIPOS_FORMATO_RECIBOS (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
            c.Parameters.AddWithValue("@TIPO", tipo)
            c.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            c.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
        Using c As New SqlClient.SqlCommand("DELETE FROM SJ_TIPOS_FORMATO_RECIBOS", trs.Connection, trs)
            c.ExecuteNonQuery()
        End Using
        ' The keys run from 1 to 7 as literals. A new layout needs an unused number, because the
        ' primary key rejects a repeat.
        INSERT(trs, 1, "ARIAL NARROW 8 EN A4")
        INSERT(trs, 2, "ARIAL NARROW 8 EN OFICIO")
        INSERT(trs, 3, "ARIAL NARROW 7 EN OFICIO")
        INSERT(trs, 4, "A4 NARROW 6 HORIZONTAL")
        INSERT(trs, 5, "A4 CALIBRI 9 HORIZONTAL")
        INSERT(trs, 6, "ARIAL NARROW 8 EN A4 C/LOGO")
        INSERT(trs, 7, "CALIBRI HORIZONTAL DOCENTES CON LOGO")

    End Sub
End Class
