''' <summary>
''' Names fixed uppercase concept labels as string constants, so code that stores or compares these
''' concepts uses one spelling throughout. Each constant is a plain literal, and comparisons against
''' it are by exact text, so changing any value changes which stored or typed labels still match.
''' </summary>
Public Module Module2_F572
    Public Const CONCEPTO_F572_PERSONAL_DOMESTICO As String = "PERSONAL DOMESTICO"
    Public Const CONCEPTO_F572_CUOTAS_MEDICAS As String = "CUOTAS MEDICAS"
    Public Const CONCEPTO_F572_SEPELIO As String = "SEPELIO"
    Public Const CONCEPTO_F572_SEGURO_VIDA As String = "SEGURO DE VIDA"

    Public Const CONCEPTO_F572_DONACIONES As String = "DONACIONES"
    Public Const CONCEPTO_F572_INTERESES_HIPOTECARIOS As String = "INTERESES HIPOTECARIOS"
    Public Const CONCEPTO_F572_GASTOS_MEDICOS As String = "GASTOS MEDICOS"
    Public Const CONCEPTO_F572_PLAN_RETIRO_PRIVADO As String = "PLAN DE RETIRO PRIVADO"
    Public Const CONCEPTO_F572_CUOTAPARTES_FONDOS_INVERSION As String = "CUOTAPARTES FONDOS INVERSION"
    Public Const CONCEPTO_F572_AMORTIZACION_RODADOS As String = "AMORTIZACION RODADOS"
    Public Const CONCEPTO_F572_APORTES_CAPITAL_SOCIAL As String = "APORTES CAPITAL SOCIAL"
    Public Const CONCEPTO_F572_APORTES_CAJA_PREVISION As String = "APORTES CAJA PREVISION"
    Public Const CONCEPTO_F572_ALQUILER_VIVIENDA As String = "ALQUILER VIVIENDA"
    ''' <summary>
    ''' The text is longer than the constant's name suggests, and matching uses this full value.
    ''' </summary>
    Public Const CONCEPTO_F572_VIATICOS As String = "VIATICOS PAGADOS POR EMPLEADOR"
    Public Const CONCEPTO_F572_INDUMENTARIA_TRABAJO As String = "INDUMENTARIA TRABAJO"

End Module
