''' <summary>
''' Creates and seeds the LI_TIPOS_CARGA lookup table, which maps each LI_TiposCargaENUM value to a
''' description, and reads descriptions back. CREATE builds the table and then calls INICIALIZA,
''' which clears it and reinserts five fixed rows through INSERT, all on the caller's transaction.
''' SELECT_DESCRIPCION opens its own connection and runs outside any transaction.
''' </summary>
Public Class oLI_TIPOS_CARGA

    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        Dim sSql As String = "CREATE TABLE LI_TIPOS_CARGA " &
                             "(TIPO TINYINT NOT NULL, " &
                             "DESCRIPCION NVARCHAR(60), " &
                             "CONSTRAINT PK_LI_TIPOS_CARGA PRIMARY KEY CLUSTERED (TIPO))"
        Using cmd As New SqlClient.SqlCommand(sSql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' Seeding runs in the same transaction as the CREATE, so if the caller rolls back, the
        ' table and its rows are undone together.
        INICIALIZA(trs)

    End Sub

    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As LI_TiposCargaENUM, ByVal descripcion As String)
        Using cmd As New SqlClient.SqlCommand("INSERT INTO LI_TIPOS_CARGA (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.ExecuteNonQuery()
        End Using

    End Sub
    Public Shared Function SELECT_DESCRIPCION(ByVal tipo As LI_TiposCargaENUM) As String
        Dim returnValue As String
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM LI_TIPOS_CARGA WHERE TIPO = @TIPO", cnn)
                ' The enum is cast to Byte to match the TINYINT column.
                cmd.Parameters.AddWithValue("@TIPO", CByte(tipo))
                Dim rd As SqlClient.SqlDataReader = cmd.ExecuteReader
                rd.Read()
                returnValue = rd(0).ToString()
                rd.Close()
            End Using
        End Using

        Return returnValue
    End Function

    Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
        ' Deleting first makes INICIALIZA repeatable. Calling it on an already seeded table leaves
        ' exactly the five rows below instead of failing on the TIPO primary key.
        Using cmd As New SqlClient.SqlCommand("DELETE FROM LI_TIPOS_CARGA", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        INSERT(trs, LI_TiposCargaENUM.Nulo, "NO ESTABLECIDO")
        INSERT(trs, LI_TiposCargaENUM.ManualUsuario, "MANUAL")
        INSERT(trs, LI_TiposCargaENUM.ImportadoRegimenInformatio, "IMPORTADO ARCHIVO RG3685")
        INSERT(trs, LI_TiposCargaENUM.ImportadoMisComprobantes, "MIS COMPROBANTES")
        INSERT(trs, LI_TiposCargaENUM.ImportadoLibroIva, "LIBRO IVA DIGITAL")

    End Sub

End Class
