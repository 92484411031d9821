''' <summary>
''' Upgrade to version 24 that adds a nullable NVARCHAR(10) SJ_NUMERO_CONVENIO_BANCO column to
''' TABLA_CUITS, leaving existing rows NULL, and records the version.
''' </summary>
Module mVERSION0024

    Public Sub VERSION0024(ByVal trs As SqlClient.SqlTransaction)

        Dim nVersion As Integer
        nVersion = 24

        ' FECHA EMISION 
        Dim dFechaEmision As New Date(2019, 2, 15)

        Using cmd As New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS ADD SJ_NUMERO_CONVENIO_BANCO NVARCHAR(10)", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' IDENTIFICAR VERSION ACTUALIZADA ::
        GalteMex.oVERSION.UPDATE_VERSION(trs, nVersion, dFechaEmision)

    End Sub

End Module
