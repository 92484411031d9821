Imports GalteMex

''' <summary>
''' Un concepto de liquidación visto desde los reportes: lee sus valores en el recibo cargado por
''' mRecibo.LoadRecibo (dtRecibosConceptos, por CODIGO). Un concepto que no está en el recibo vale 0.
''' </summary>
Public Class ClassConceptoReporte

    Public Codigo As Integer

    Public Sub New(ByVal pCodigo As Integer)
        Codigo = pCodigo
    End Sub

    Private Function Renglon() As DataRow
        Return dtRecibosConceptos.Rows.Find(Codigo)
    End Function

    Private Function Valor(ByVal campo As String) As Decimal
        Dim dr As DataRow = Renglon()
        If dr Is Nothing OrElse IsDBNull(dr(campo)) Then Return 0
        Return CDec(dr(campo))
    End Function

    Public ReadOnly Property Monto() As Decimal
        Get
            Return Valor("MONTO")
        End Get
    End Property

    Public ReadOnly Property Importe() As Decimal
        Get
            Return Valor("IMPORTE")
        End Get
    End Property

    Public ReadOnly Property Porcentaje() As Decimal
        Get
            Return Valor("PORCENTAJE")
        End Get
    End Property

    Public ReadOnly Property Precio() As Decimal
        Get
            Return Valor("PRECIO")
        End Get
    End Property

    Public ReadOnly Property Cantidad() As Decimal
        Get
            Return Valor("CANTIDAD")
        End Get
    End Property

    Public ReadOnly Property Tipo() As mSJ_TIPOS.SJ_TiposConceptoENUM
        Get
            Return CType(CByte(Valor("TIPO")), mSJ_TIPOS.SJ_TiposConceptoENUM)
        End Get
    End Property

    ''' <summary>
    ''' Cuenta contable del concepto (SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS); DBNull si no tiene.
    ''' </summary>
    Public ReadOnly Property codigo_cuenta() As Object
        Get
            Dim dr As DataRow = Renglon()
            If dr Is Nothing Then Return DBNull.Value
            Return dr("CODIGO_CUENTA")
        End Get
    End Property

End Class
