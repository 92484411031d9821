''' <summary>
''' Crystal Reports class for the embedded layout
''' crSJ_Listado_movimientos_conceptos_periodo_no_agrupado.rpt. Every property below returns a
''' constant, and its setter discards any value assigned to it.
''' </summary>
Public Class crSJ_Listado_movimientos_conceptos_periodo_no_agrupado
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "crSJ_Listado_movimientos_conceptos_periodo_no_agrupado.rpt"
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

    Public Overrides Property FullResourceName() As String
        Get
            ' This is the CP root namespace plus the file name. The engine loads the layout by
            ' this name, so it has to match the manifest name of the embedded .rpt; renaming the
            ' file means changing both names.
            Return "CP.crSJ_Listado_movimientos_conceptos_periodo_no_agrupado.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class
