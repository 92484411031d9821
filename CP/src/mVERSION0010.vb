''' <summary>
''' Upgrades the database to version 10 by making a new sequential REGISTRO column the clustered
''' primary key of LI_TABLA_PERSONAS. The column is added with default 0, numbered row by row, and
''' only then keyed. All of it runs in the caller's transaction, which also records the new version.
''' </summary>
Module mVERSION0010

    Public Sub VERSION0010(ByVal trs As SqlClient.SqlTransaction)

        Dim nVersion As Integer = 10
        Dim dFechaEmision As New Date(2018, 10, 16)

        ':::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::
        ': LI_TABLA_PERSONAS ::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::
        ' CREA CAMPO NUMERO - LO COMPLETA CON NUMERADORES PARA LUEGO PONER EL INDICE UNICO ::::::::::::::
        ':::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::

        Using cmd As New SqlClient.SqlCommand("ALTER TABLE LI_TABLA_PERSONAS ADD REGISTRO INT NOT NULL DEFAULT 0", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        Using da As New SqlClient.SqlDataAdapter("SELECT * FROM LI_TABLA_PERSONAS", trs.Connection)
            ' SqlClient rejects a command on a connection with a pending local transaction unless
            ' the command is enlisted in it.
            da.SelectCommand.Transaction = trs
            Dim dt As New DataTable
            da.Fill(dt)

            For I As Integer = 0 To dt.Rows.Count - 1
                Using cmd As New SqlClient.SqlCommand("UPDATE LI_TABLA_PERSONAS SET REGISTRO = @REGISTRO WHERE TIPO_DOCUMENTO = @TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", trs.Connection, trs)
                    cmd.Parameters.AddWithValue("@TIPO_DOCUMENTO", dt.Rows(I).Item("TIPO_DOCUMENTO"))
                    cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", dt.Rows(I).Item("NUMERO_DOCUMENTO"))
                    ' Numbers follow Fill order, so three rows get 1, 2 and 3. Each document type
                    ' and number pair must match one row, or numbers repeat and the new key fails.
                    cmd.Parameters.AddWithValue("@REGISTRO", I + 1)
                    cmd.ExecuteNonQuery()
                End Using
            Next

        End Using
        ' A table has one primary key, so the old one is dropped before REGISTRO takes its place.
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE LI_TABLA_PERSONAS DROP CONSTRAINT PK_LI_TABLA_PERSONAS", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE LI_TABLA_PERSONAS ADD CONSTRAINT PK_LI_TABLA_PERSONAS PRIMARY KEY CLUSTERED (REGISTRO)", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' UPDATEO LA VERSION DE LA BASE
        GalteMex.oVERSION.UPDATE_VERSION(trs, nVersion)


    End Sub

End Module
