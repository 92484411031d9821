''' <summary>
''' Ties this report class to its embedded .rpt layout; every property returns a fixed value, and
''' assignments to them are ignored.
''' </summary>
Public Class cLI_Listados_movimientos_ddjj_iibb_retenciones_practicadas_misiones
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The bare file name of the layout, with no namespace prefix.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "cLI_Listados_movimientos_ddjj_iibb_retenciones_practicadas_misiones.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Adds the CP root namespace prefix that the embedded resource name carries.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "CP.cLI_Listados_movimientos_ddjj_iibb_retenciones_practicadas_misiones.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class
