''' <summary>
''' Builds and fills TIPOS_MES, a lookup from month numbers 1 to 12 to Spanish month names, and
''' reads a name back by number. CREATE creates the table and then calls INICIALIZA in the same
''' transaction. INICIALIZA can also be run alone to restore the twelve rows.
''' </summary>
Public Class oTIPOS_MES
   Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
      Dim SQL As String = "CREATE TABLE TIPOS_MES (TIPO TINYINT NOT NULL, DESCRIPCION NVARCHAR(12), CONSTRAINT PK_TIPOS_MES PRIMARY KEY CLUSTERED (TIPO))"
      Using M_COMANDO As New SqlClient.SqlCommand(SQL, trs.Connection, trs)
         M_COMANDO.ExecuteNonQuery()
      End Using
      Call INICIALIZA(trs)
   End Sub

   Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As Byte, ByVal descripcion As String)
      Using M_COMANDO As New SqlClient.SqlCommand("INSERT INTO TIPOS_MES (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
         M_COMANDO.Parameters.AddWithValue("@TIPO", tipo)
         M_COMANDO.Parameters.AddWithValue("@DESCRIPCION", descripcion)
         M_COMANDO.ExecuteNonQuery()
      End Using
   End Sub
   ''' <summary>
   ''' Read is not checked, so the number must exist; any value outside 1 to 12 makes Item(0) raise.
   ''' </summary>
   Public Shared Function SELECT_DESCRIPCION(ByVal tipo As Short) As String
      Using M_CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         M_CONEXION.Open()
         Using M_COMANDO As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM TIPOS_MES WHERE TIPO = " & tipo, M_CONEXION)
            Dim M_DATAREADER As SqlClient.SqlDataReader = M_COMANDO.ExecuteReader
            M_DATAREADER.Read()
            SELECT_DESCRIPCION = M_DATAREADER.Item(0).ToString
            M_DATAREADER.Close()
         End Using
      End Using
   End Function

   ''' <summary>
   ''' Deletes all rows first, so a rerun does not hit duplicate keys. Any change to the
   ''' descriptions is replaced by the twelve fixed names.
   ''' </summary>
   Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
      Using M_COMANDO As New SqlClient.SqlCommand("DELETE FROM TIPOS_MES", trs.Connection, trs)
         M_COMANDO.ExecuteNonQuery()
      End Using
      Call INSERT(trs, 1, "Enero")
      Call INSERT(trs, 2, "Febrero")
      Call INSERT(trs, 3, "Marzo")
      Call INSERT(trs, 4, "Abril")
      Call INSERT(trs, 5, "Mayo")
      Call INSERT(trs, 6, "Junio")
      Call INSERT(trs, 7, "Julio")
      Call INSERT(trs, 8, "Agosto")
      Call INSERT(trs, 9, "Septiembre")
      Call INSERT(trs, 10, "Octubre")
      Call INSERT(trs, 11, "Noviembre")
      Call INSERT(trs, 12, "Diciembre")
   End Sub
End Class
