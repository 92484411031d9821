''' <summary>
''' Creates and fills the lookup table of social-security declaration concept types, writing each
''' listed SJ_TiposConceptoSicossENUM member with a Spanish description. CREATE issues the DDL and
''' then calls INICIALIZA. INICIALIZA removes all rows and inserts 31 fixed rows through INSERT.
''' Every step uses the caller's transaction, so the caller decides whether the new table and its
''' rows are kept. Running INICIALIZA alone resets an existing table's contents to this list.
''' </summary>
Public Class oSJ_TIPOS_CONCEPTO_SICOSS
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' TIPO is SMALLINT here, so enum values from -32768 to 32767 fit. DESCRIPCION allows 60
        ' characters, and the longest seeded text has about 46.
        Dim cmd As String = "CREATE TABLE SJ_TIPOS_CONCEPTO_SICOSS (TIPO SMALLINT NOT NULL, DESCRIPCION NVARCHAR(60), CONSTRAINT PK_SJ_TIPOS_CONCEPTO_SICOSS PRIMARY KEY CLUSTERED (TIPO))"
        Using c As New SqlClient.SqlCommand(cmd, trs.Connection, trs)
            c.ExecuteNonQuery()
        End Using
        INICIALIZA(trs)
    End Sub
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As mSJ_TIPOS.SJ_TiposConceptoSicossENUM, ByVal descripcion As String)
        Using c As New SqlClient.SqlCommand("INSERT INTO SJ_TIPOS_CONCEPTO_SICOSS (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
            ' AddWithValue receives the enum member, so the number stored is the member's
            ' underlying value.
            c.Parameters.AddWithValue("@TIPO", tipo)
            c.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            c.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
        ' Clearing before inserting keeps the primary key on TIPO from rejecting rows left over
        ' from an earlier run.
        Using c As New SqlClient.SqlCommand("DELETE FROM SJ_TIPOS_CONCEPTO_SICOSS", trs.Connection, trs)
            c.ExecuteNonQuery()
        End Using
        ' The rows go in this order, one command each. If two enum members shared a value, the
        ' second INSERT would break the primary key and throw. That would leave the deletion and
        ' the earlier inserts open in trs.
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.Otros, "OTROS")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.Noremunerativo, "NO REMUNERATIVO")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.AporteVoluntarioSeguridadSocial, "APORTE VOLUNTARIO SEGURIDAD SOCIAL")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.ExedenteSeguridadSocial, "EXCEDENTE SEGURIDAD SOCIAL")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.AsignacionFamiliarPagada, "ASIGNACION FAMILIAR PAGADA")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.ExedenteAporteObraSocial, "EXCEDENTE APORTE OBRA SOCIAL")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.ContribucionAdicionalObraSocial, "CONTRIBUCION ADICIONAL OBRA SOCIAL")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.AporteAdicionalObraSocial, "APORTE ADIC. OB. SOC. (art. 8* - Dcto. 492/95)")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.Sueldos, "SUELDOS (Resolución 1288/02)")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.SAC, "SAC (Resolución 1288/02)")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.HorasExtras, "HORAS EXTRAS (Resolución 1288/02)")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.ZonaDesfavorable, "ZONA DESFAVORABLE (Resolución 1288/02)")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.Vacaciones, "VACACIONES (Resolución 1288/02)")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.ARTImporteFijoFFEyCoberturaTrabajador, "ART (Importe fijo)")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.ARTPorcentajeSobreMasaSalarial, "ART (Porcentaje sobre masa salarial)")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.Adicionales, "ADICIONALES (Resolución 1288/02)")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.Premios, "PREMIOS (Resolución 1288/02)")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.PorcentajeAdicionalSeguridadSocial, "PORCENTAJE ADICIONAL SEGURIDAD SOCIAL")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.Maternidad, "MATERNIDAD")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.SeguroColectivoVidaObligatorio, "SEGURO COLECTIVO DE VIDA OBLIGATORIO")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.Indemnizacion, "INDEMNIZACION (no imponible)")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.OtrosNoImponibles, "OTROS NO IMPONIBLES (no imponible)")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.DetraccionLey27430, "DETRACCION LEY 27.430")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.BaseCalculoDiferencialAporteOS, "BASE CALC. DIF. APORTE OS")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.BaseCalculoDiferencialContribucionesOS, "BASE CALC. DIF. CONT. OS")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.BaseCalculoDiferencialLRT, "BASE CALCULO DIF. LRT")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.BaseCalculoDiferencialAporteSS, "BASE CALCULO DIF. AP. SEG. SOC.")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.BaseCalculoDiferencialContribucionSS, "BASE CALCULO DIF. CONT. SEG. SOC.")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.RetencionSSNoInformadaRegimenesEspeciales, "RET.SS NO IFNORMADA (YERBATERAS Y SIMILARES)")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.IncrementoSalarial, "INCREMENTO SALARIAL")
        INSERT(trs, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.BaseAdicionalAportesyContribucionesOS, "BASE ADIC AP. Y CONT. OBRA SOCIAL")
    End Sub
End Class
