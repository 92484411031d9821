' Opens the period dialog preset with the stored year and month, skipping either one while it
' holds Int16.MinValue, and returns the pick as MM/YYYY, or an empty string on cancel.
Imports GalteMex
Module mLI_Buscar_periodo

    Public Function LI_buscar_periodo() As String

        With frmLI_Buscar_periodo

            If oConfiguracionLocalCUIT.LI_ANIO <> Int16.MinValue Then
                .PARAMETRO_ANIO = oConfiguracionLocalCUIT.LI_ANIO
            End If
            If oConfiguracionLocalCUIT.LI_MES <> Int16.MinValue Then
                .PARAMETRO_MES = oConfiguracionLocalCUIT.LI_MES
            End If

            .ShowDialog()

            If .CANCELADO = False Then
                ' Month 3 becomes 03.
                LI_buscar_periodo = Format(.PARAMETRO_MES, "00") & "/" & Format(.PARAMETRO_ANIO, "0000")
            Else
                LI_buscar_periodo = ""
            End If
            .Dispose()

        End With
    End Function

End Module
