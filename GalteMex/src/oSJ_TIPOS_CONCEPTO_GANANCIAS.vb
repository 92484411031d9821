''' <summary>
''' Creates and fills the lookup table of income-tax concept types, one row per
''' SJ_TiposConceptoGananciaENUM member it lists, each with its Spanish description. CREATE runs the
''' DDL on the caller's transaction and then calls INICIALIZA to seed the rows. INICIALIZA deletes
''' every row and inserts the fixed set again through INSERT, so calling it on an existing table
''' returns the table to exactly this list. Every command uses trs.Connection, so trs must be open
''' and not yet committed.
''' </summary>
Public Class oSJ_TIPOS_CONCEPTO_GANANCIAS
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' DESCRIPCION is widened to 128 characters because the longest seeded description here is
        ' close to 90. TIPO is TINYINT, so enum values outside 0 to 255 would be rejected.
        Dim cmd As String = "CREATE TABLE SJ_TIPOS_CONCEPTO_GANANCIAS (TIPO TINYINT NOT NULL, DESCRIPCION NVARCHAR(128), CONSTRAINT PK_SJ_TIPOS_CONCEPTO_GANANCIAS PRIMARY KEY CLUSTERED (TIPO))"
        Using c As New SqlClient.SqlCommand(cmd, trs.Connection, trs)
            c.ExecuteNonQuery()
        End Using
        INICIALIZA(trs)
    End Sub
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As mSJ_TIPOS.SJ_TiposConceptoGananciaENUM, ByVal descripcion As String)
        Using c As New SqlClient.SqlCommand("INSERT INTO SJ_TIPOS_CONCEPTO_GANANCIAS (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
            ' The enum is passed as the parameter value, so its numeric value is what lands in
            ' TIPO and not its name.
            c.Parameters.AddWithValue("@TIPO", tipo)
            c.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            c.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
        ' The DELETE and the inserts after it share the transaction. Until the caller commits,
        ' other sessions do not see the table empty.
        Using c As New SqlClient.SqlCommand("DELETE FROM SJ_TIPOS_CONCEPTO_GANANCIAS", trs.Connection, trs)
            c.ExecuteNonQuery()
        End Using
        ' Each INSERT is a separate command. If any one fails, the exception leaves the DELETE and
        ' the earlier rows pending in trs, and the caller must roll back.
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.RemuneracionBruta, "REMUNERACION BRUTA")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.RemuneracionBrutaNoHabitual, "REMUNERACION NO HABITUAL")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.SAC, "SAC")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.SACNoRemunerativo, "SAC NO REMUNERATIVO")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.HorasExtrasGravadas, "HORAS EXTRAS GRAVADAS")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.MovilidadViaticosGravado, "GASTOS DE MOVILIDAD Y VIATICOS GRAVADOS")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.MaterialDidacticoGravado, "MATERIALES DIDACTICOS GRAVADOS")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.RemuneracionExentaExcluidasHorasExtras, "REMUNERACIONES EXENTAS EXCEPTO HS EXTRAS")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.HorasExtrasExentas, "REMUNERACIONES EXENTAS HORAS EXTRAS")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.MovilidadViaticosExento, "GASTOS DE MOVILIDAD Y VIATICOS EXENTOS")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.MaterialDidacticoExento, "MATERIALES DIDACTICOS EXENTOS")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.RetencionJubilatoria, "RETENCION JUBILACION")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.RetencionObraSocial, "RETENCION OBRA SOCIAL")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.RetencionSindical, "RETENCION SINDICAL")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.RetencionObligatoriaOtros, "RETENCION OTROS OBLIGATORIO")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.RetencionGananciasEjercicio, "RETENCIÓN GANANCIAS DEL EJERCICIO")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.RetencionGananciasEjercicioAnterior, "RETENCIÓN GANANCIAS DE AJUSTE DEL EJERCICIO ANTERIOR")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.DevolucionRetencionGananciasNoComputableRTGA, "DEVOLUCION GANANCIAS DECRETO 1242/2013 (NO COMPUTABLA EN ANTICIPOS - RTGA)")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.DevolucionRetencionGananciasNoComputableRTGAEjercicioAnterior, "DEVOLUCION GANANCIAS DECRETO 1242/2013 EJ. ANTERIOR (NO COMPUTABLA EN ANTICIPOS - RTGA)")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.IncrementoDeduccionEspecial, "INCREMENTO DEDUCCION ESPECIAL (NO COMPUTABLE EN ANTICIPOS - RTGA)")
    End Sub
End Class
