''' <summary>
''' Payroll entries computed in memory before saving (oCG_MOVIMIENTOS_AUTOMATICOS_SJ): the same tables as the VAT ones.
''' </summary>
Public Class DataSetCG_Movimientos_automaticos_sj_grabar
    Inherits DataSetCG_Movimientos_automaticos_iva_grabar

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetCG_Movimientos_automaticos_sj_grabar"
    End Sub
End Class
