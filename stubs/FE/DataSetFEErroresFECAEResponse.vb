''' <summary>
''' Typed DataSet of the FE stand-in: the table of errors, events and observations of an AFIP answer (TIPO "ERRORES",
''' "EVENTOS" or "OBSERVACIONES", CODIGO, DESCRIPCION).
''' </summary>
Public Class DataSetFEErroresFECAEResponse
    Inherits DataSet

    Public Class ERRORESDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("ERRORES")
            Columns.Add("TIPO", GetType(String))
            Columns.Add("CODIGO", GetType(Integer))
            Columns.Add("DESCRIPCION", GetType(String))
        End Sub

        Public Function NewERRORESRow() As ERRORESRow
            Return CType(NewRow(), ERRORESRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ERRORESRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(ERRORESRow)
        End Function
    End Class

    Public Class ERRORESRow
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public Property TIPO As String
            Get
                ' A null TIPO makes CStr throw InvalidCastException here. A Visual
                ' Studio-generated typed row throws StrongTypingException instead.
                Return CStr(Me("TIPO"))
            End Get
            Set(ByVal value As String)
                Me("TIPO") = value
            End Set
        End Property

        Public Property CODIGO As Integer
            Get
                Return CInt(Me("CODIGO"))
            End Get
            Set(ByVal value As Integer)
                Me("CODIGO") = value
            End Set
        End Property

        Public Property DESCRIPCION As String
            Get
                Return CStr(Me("DESCRIPCION"))
            End Get
            Set(ByVal value As String)
                Me("DESCRIPCION") = value
            End Set
        End Property
    End Class

End Class
