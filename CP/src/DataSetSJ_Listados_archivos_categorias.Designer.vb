Option Strict Off
Option Explicit On

' Typed DataSet of the payroll listing that uses it, with the tables and columns its code reads and writes.
Partial Public Class DataSetSJ_Listados_archivos_categorias
    Inherits Global.System.Data.DataSet

    Private tableCONVENIOS As CONVENIOSDataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "DataSetSJ_Listados_archivos_categorias"
        Me.tableCONVENIOS = New CONVENIOSDataTable()
        MyBase.Tables.Add(Me.tableCONVENIOS)
        Me.EndInit()
    End Sub

    Public ReadOnly Property CONVENIOS() As CONVENIOSDataTable
        Get
            Return Me.tableCONVENIOS
        End Get
    End Property

    Partial Public Class CONVENIOSDataTable
        Inherits Global.System.Data.TypedTableBase(Of CONVENIOSRow)

        Private columnCODIGO As Global.System.Data.DataColumn
        Private columnDESCRIPCION As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "CONVENIOS"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public ReadOnly Property CODIGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO
            End Get
        End Property

        Public ReadOnly Property DESCRIPCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As CONVENIOSRow
            Get
                Return CType(Me.Rows(index), CONVENIOSRow)
            End Get
        End Property

        Public Event CONVENIOSRowChanging As CONVENIOSRowChangeEventHandler
        Public Event CONVENIOSRowChanged As CONVENIOSRowChangeEventHandler
        Public Event CONVENIOSRowDeleting As CONVENIOSRowChangeEventHandler
        Public Event CONVENIOSRowDeleted As CONVENIOSRowChangeEventHandler

        Public Overloads Sub AddCONVENIOSRow(ByVal row As CONVENIOSRow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnCODIGO = New Global.System.Data.DataColumn("CODIGO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO)
            Me.columnDESCRIPCION = New Global.System.Data.DataColumn("DESCRIPCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION)
        End Sub

        Friend Sub InitVars()
            Me.columnCODIGO = MyBase.Columns("CODIGO")
            Me.columnDESCRIPCION = MyBase.Columns("DESCRIPCION")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CONVENIOSDataTable = CType(MyBase.Clone, CONVENIOSDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CONVENIOSDataTable()
        End Function

        Public Function NewCONVENIOSRow() As CONVENIOSRow
            Return CType(Me.NewRow, CONVENIOSRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CONVENIOSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CONVENIOSRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent CONVENIOSRowChanged(Me, New CONVENIOSRowChangeEvent(CType(e.Row, CONVENIOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent CONVENIOSRowChanging(Me, New CONVENIOSRowChangeEvent(CType(e.Row, CONVENIOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent CONVENIOSRowDeleted(Me, New CONVENIOSRowChangeEvent(CType(e.Row, CONVENIOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent CONVENIOSRowDeleting(Me, New CONVENIOSRowChangeEvent(CType(e.Row, CONVENIOSRow), e.Action))
        End Sub

    End Class

    Partial Public Class CONVENIOSRow
        Inherits Global.System.Data.DataRow

        Private tableCONVENIOS As CONVENIOSDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCONVENIOS = CType(Me.Table, CONVENIOSDataTable)
        End Sub

        Public Property CODIGO() As Integer
            Get
                Try
                    Return CType(Me(Me.tableCONVENIOS.CODIGOColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO' de la tabla 'CONVENIOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONVENIOS.CODIGOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Try
                    Return CType(Me(Me.tableCONVENIOS.DESCRIPCIONColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DESCRIPCION' de la tabla 'CONVENIOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONVENIOS.DESCRIPCIONColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub CONVENIOSRowChangeEventHandler(ByVal sender As Object, ByVal e As CONVENIOSRowChangeEvent)

    Public Class CONVENIOSRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As CONVENIOSRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As CONVENIOSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As CONVENIOSRow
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
