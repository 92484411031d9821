Option Strict Off
Option Explicit On

' Typed DataSet of the payroll listing that uses it, with the tables and columns its code reads and writes.
Partial Public Class DataSetSJ_Listados_numeracion_hojas
    Inherits Global.System.Data.DataSet

    Private tableHOJAS As HOJASDataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "DataSetSJ_Listados_numeracion_hojas"
        Me.tableHOJAS = New HOJASDataTable()
        MyBase.Tables.Add(Me.tableHOJAS)
        Me.EndInit()
    End Sub

    Public ReadOnly Property HOJAS() As HOJASDataTable
        Get
            Return Me.tableHOJAS
        End Get
    End Property

    Partial Public Class HOJASDataTable
        Inherits Global.System.Data.TypedTableBase(Of HOJASRow)

        Private columnPAGINA As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "HOJAS"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public ReadOnly Property PAGINAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPAGINA
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As HOJASRow
            Get
                Return CType(Me.Rows(index), HOJASRow)
            End Get
        End Property

        Public Event HOJASRowChanging As HOJASRowChangeEventHandler
        Public Event HOJASRowChanged As HOJASRowChangeEventHandler
        Public Event HOJASRowDeleting As HOJASRowChangeEventHandler
        Public Event HOJASRowDeleted As HOJASRowChangeEventHandler

        Public Overloads Sub AddHOJASRow(ByVal row As HOJASRow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnPAGINA = New Global.System.Data.DataColumn("PAGINA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPAGINA)
        End Sub

        Friend Sub InitVars()
            Me.columnPAGINA = MyBase.Columns("PAGINA")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As HOJASDataTable = CType(MyBase.Clone, HOJASDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New HOJASDataTable()
        End Function

        Public Function NewHOJASRow() As HOJASRow
            Return CType(Me.NewRow, HOJASRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New HOJASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(HOJASRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent HOJASRowChanged(Me, New HOJASRowChangeEvent(CType(e.Row, HOJASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent HOJASRowChanging(Me, New HOJASRowChangeEvent(CType(e.Row, HOJASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent HOJASRowDeleted(Me, New HOJASRowChangeEvent(CType(e.Row, HOJASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent HOJASRowDeleting(Me, New HOJASRowChangeEvent(CType(e.Row, HOJASRow), e.Action))
        End Sub

    End Class

    Partial Public Class HOJASRow
        Inherits Global.System.Data.DataRow

        Private tableHOJAS As HOJASDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableHOJAS = CType(Me.Table, HOJASDataTable)
        End Sub

        Public Property PAGINA() As Integer
            Get
                Try
                    Return CType(Me(Me.tableHOJAS.PAGINAColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PAGINA' de la tabla 'HOJAS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableHOJAS.PAGINAColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub HOJASRowChangeEventHandler(ByVal sender As Object, ByVal e As HOJASRowChangeEvent)

    Public Class HOJASRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As HOJASRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As HOJASRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As HOJASRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

End Class
