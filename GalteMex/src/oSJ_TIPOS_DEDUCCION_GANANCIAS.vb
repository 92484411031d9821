''' <summary>
''' Creates and fills the lookup table of income-tax deduction types, one row per listed
''' TiposSJDeduccionesGanancias member. CREATE builds the table and then calls INICIALIZA.
''' INICIALIZA wipes the rows and inserts seven fixed entries through INSERT. All steps share the
''' caller's transaction, so a failure anywhere can be rolled back as one unit.
''' </summary>
Public Class oSJ_TIPOS_DEDUCCION_GANANCIAS
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' TIPO is SMALLINT, so each enum value must lie between -32768 and 32767.
        Dim cmd As String = "CREATE TABLE SJ_TIPOS_DEDUCCION_GANANCIAS (TIPO SMALLINT NOT NULL, DESCRIPCION NVARCHAR(60), CONSTRAINT PK_SJ_TIPOS_DEDUCCION_GANANCIAS PRIMARY KEY CLUSTERED (TIPO))"
        Using c As New SqlClient.SqlCommand(cmd, trs.Connection, trs)
            c.ExecuteNonQuery()
        End Using
        INICIALIZA(trs)
    End Sub
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As mSJ_TIPOS.TiposSJDeduccionesGanancias, ByVal descripcion As String)
        Using c As New SqlClient.SqlCommand("INSERT INTO SJ_TIPOS_DEDUCCION_GANANCIAS (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
            ' The enum member goes in as the value, so its numeric value becomes the key.
            c.Parameters.AddWithValue("@TIPO", tipo)
            c.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            c.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
        ' Deleting first keeps the primary key on TIPO from rejecting rows inserted by an earlier
        ' run.
        Using c As New SqlClient.SqlCommand("DELETE FROM SJ_TIPOS_DEDUCCION_GANANCIAS", trs.Connection, trs)
            c.ExecuteNonQuery()
        End Using
        INSERT(trs, mSJ_TIPOS.TiposSJDeduccionesGanancias.PersonalDomestico, "PERSONAL DOMESTICO")
        INSERT(trs, mSJ_TIPOS.TiposSJDeduccionesGanancias.CuotasMedicas, "CUOTAS MEDICAS")
        INSERT(trs, mSJ_TIPOS.TiposSJDeduccionesGanancias.Sepelio, "SEPELIO")
        INSERT(trs, mSJ_TIPOS.TiposSJDeduccionesGanancias.SeguroVida, "SEGURO DE VIDA")
        INSERT(trs, mSJ_TIPOS.TiposSJDeduccionesGanancias.Donaciones, "DONACIONES")
        INSERT(trs, mSJ_TIPOS.TiposSJDeduccionesGanancias.InteresesHipotecarios, "INTERESES HIPOTECARIOS")
        INSERT(trs, mSJ_TIPOS.TiposSJDeduccionesGanancias.GastosMedicos, "GASTOS MEDICOS")
    End Sub
End Class
