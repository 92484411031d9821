' Opens the type picker modally, starting from a given type. It returns the chosen type, or 0 on
' cancel, and also stores the result in TIPO_AUTOMATICO.
Imports GalteMex

Public Class oBuscar_tipo_asiento_automatico

    Public Shared TIPO_AUTOMATICO As mCG_TIPOS.CG_TiposAsientoAutomaticoENUM

#Region "Buscar"

    Public Shared Function Buscar(ByVal tipo_automatico_inicial As mCG_TIPOS.CG_TiposAsientoAutomaticoENUM) As mCG_TIPOS.CG_TiposAsientoAutomaticoENUM

        Dim form As frmBuscar_tipos_asiento_automatico
        ' Uses the form's default instance.
        form = frmBuscar_tipos_asiento_automatico
        form.PARAMETRO_TIPO = tipo_automatico_inicial
        form.ShowDialog()

        If Not form.CANCELADO Then
            TIPO_AUTOMATICO = form.PARAMETRO_TIPO
        Else
            TIPO_AUTOMATICO = 0
        End If

        ' The dialog only hides itself, so it is disposed here after its fields are read.
        form.Dispose()
        form = Nothing
        Return TIPO_AUTOMATICO
    End Function

#End Region

End Class
