''' <summary>
''' Ties a Crystal Reports ReportClass to the embedded
''' crLI_Listados_movimientos_compras_facturas_por_tipo_credito_fiscal_iva_resumido.rpt, short name
''' in ResourceName and CP.-prefixed in FullResourceName, which must match where the .rpt is
''' embedded. All three property setters do nothing, so the resource names and NewGenerator's True
''' stay exactly as the getters return them.
''' </summary>
Public Class crLI_Listados_movimientos_compras_facturas_por_tipo_credito_fiscal_iva_resumido
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "crLI_Listados_movimientos_compras_facturas_por_tipo_credito_fiscal_iva_resumido.rpt"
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
            Return "CP.crLI_Listados_movimientos_compras_facturas_por_tipo_credito_fiscal_iva_resumido.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class
