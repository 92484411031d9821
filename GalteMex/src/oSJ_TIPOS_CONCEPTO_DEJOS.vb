''' <summary>
''' Creates and fills a lookup table that pairs each SJ_TiposDejosENUM value with a short Spanish
''' description. CREATE builds the table and then calls INICIALIZA, which empties it and inserts a
''' fixed list one row at a time through INSERT. Every command runs on the caller's transaction and
''' its connection. The table and its seed rows therefore commit or roll back together, and that
''' choice is left to the caller.
''' </summary>
Public Class oSJ_TIPOS_CONCEPTO_DEJOS
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' TIPO is TINYINT, so each enum value stored here must lie between 0 and 255. DESCRIPCION
        ' allows 30 characters, and the longest seeded text has 24.
        Dim cmd As String = "CREATE TABLE SJ_TIPOS_CONCEPTO_DEJOS (TIPO TINYINT NOT NULL, DESCRIPCION NVARCHAR(30), CONSTRAINT PK_SJ_TIPOS_CONCEPTO_DEJOS PRIMARY KEY CLUSTERED (TIPO))"
        Using c As New SqlClient.SqlCommand(cmd, trs.Connection, trs)
            c.ExecuteNonQuery()
        End Using
        INICIALIZA(trs)
    End Sub
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As mSJ_TIPOS.SJ_TiposDejosENUM, ByVal descripcion As String)
        Using c As New SqlClient.SqlCommand("INSERT INTO SJ_TIPOS_CONCEPTO_DEJOS (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
            c.Parameters.AddWithValue("@TIPO", tipo)
            c.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            c.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
        ' Emptying the table first lets INICIALIZA be run again without a primary key clash on
        ' TIPO. It also removes any row that was added outside this list.
        Using c As New SqlClient.SqlCommand("DELETE FROM SJ_TIPOS_CONCEPTO_DEJOS", trs.Connection, trs)
            c.ExecuteNonQuery()
        End Using
        INSERT(trs, mSJ_TIPOS.SJ_TiposDejosENUM.Remunerativo, "REMUNERATIVO")
        INSERT(trs, mSJ_TIPOS.SJ_TiposDejosENUM.Noremunerativo, "NO REMUNERATIVO")
        INSERT(trs, mSJ_TIPOS.SJ_TiposDejosENUM.SAC, "SAC")
        INSERT(trs, mSJ_TIPOS.SJ_TiposDejosENUM.AporteAdherenteObraSocial, "APORTE ADH. OBRA SOCIAL")
        INSERT(trs, mSJ_TIPOS.SJ_TiposDejosENUM.AporteAdherenteServicioFunebre, "APORTE ADH. SER. FUNEBRE")
        INSERT(trs, mSJ_TIPOS.SJ_TiposDejosENUM.AporteJubilatorio, "APORTE JUBILATORIO")
        INSERT(trs, mSJ_TIPOS.SJ_TiposDejosENUM.AporteObraSocial, "APORTE OBRA SOCIAL")
        INSERT(trs, mSJ_TIPOS.SJ_TiposDejosENUM.AporteServicioFunebre, "APORTE SER. FUNEBRE")
        INSERT(trs, mSJ_TIPOS.SJ_TiposDejosENUM.OtrasRetenciones, "OTRAS RETENCIONES")
        INSERT(trs, mSJ_TIPOS.SJ_TiposDejosENUM.ContribucionJubilatoria, "CONTRIBUCION JUBILATORIA")
        INSERT(trs, mSJ_TIPOS.SJ_TiposDejosENUM.ContribucionObraSocial, "CONTRIBUCION OBRA SOCIAL")
    End Sub
End Class
