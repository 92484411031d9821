Module mVERSION0032

    Public Sub VERSION0032(ByVal trs As SqlClient.SqlTransaction)

        Dim nVersion As Integer
        nVersion = 32

        ' FECHA EMISION 
        Dim dFechaEmision As New Date(2019, 3, 31)

        ' INICIALIZAR TABLA DE TIPOS AUTOMATICOS DE ASIENTOS CONTABLES ::

        CG_TIPOS_ASIENTO_AUTOMATICO(trs)

        ' AGREGAR CAMPO DE TIPO_AUTOMATICO DE ASIENTO ::

        CG_ASIENTOS(trs)

        ' IDENTIFICAR VERSION ACTUALIZADA ::

        GalteMex.oVERSION.UPDATE_VERSION(trs, nVersion, dFechaEmision)

    End Sub

    ''' <summary>
    ''' Seeds the types before existing entries are shifted to match them.
    ''' </summary>
    Private Sub CG_TIPOS_ASIENTO_AUTOMATICO(ByVal trs As SqlClient.SqlTransaction)
        GalteMex.oCG_TIPOS_ASIENTO_AUTOMATICO.INICIALIZA(trs)
    End Sub

    Private Sub CG_ASIENTOS(ByVal trs As SqlClient.SqlTransaction)
        ' Every code moves up by one, so 0 becomes 1. This step cannot be repeated, because a
        ' second run shifts the codes again.
        Using cmd As New SqlClient.SqlCommand("UPDATE CG_ASIENTOS SET TIPO_AUTOMATICO = TIPO_AUTOMATICO + 1", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Module
