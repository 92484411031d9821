Option Strict Off
Option Explicit On

' Typed DataSet of the payroll listing that uses it, with the tables and columns its code reads and writes.
Partial Public Class DataSetSJ_Listados_archivos_conceptos
    Inherits Global.System.Data.DataSet

    Private tableTIPOS As TIPOSDataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "DataSetSJ_Listados_archivos_conceptos"
        Me.tableTIPOS = New TIPOSDataTable()
        MyBase.Tables.Add(Me.tableTIPOS)
        Me.EndInit()
    End Sub

    Public ReadOnly Property TIPOS() As TIPOSDataTable
        Get
            Return Me.tableTIPOS
        End Get
    End Property

    Partial Public Class TIPOSDataTable
        Inherits Global.System.Data.TypedTableBase(Of TIPOSRow)

        Private columnTIPO As Global.System.Data.DataColumn
        Private columnDESCRIPCION As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "TIPOS"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public ReadOnly Property TIPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO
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

        Default Public ReadOnly Property Item(ByVal index As Integer) As TIPOSRow
            Get
                Return CType(Me.Rows(index), TIPOSRow)
            End Get
        End Property

        Public Event TIPOSRowChanging As TIPOSRowChangeEventHandler
        Public Event TIPOSRowChanged As TIPOSRowChangeEventHandler
        Public Event TIPOSRowDeleting As TIPOSRowChangeEventHandler
        Public Event TIPOSRowDeleted As TIPOSRowChangeEventHandler

        Public Overloads Sub AddTIPOSRow(ByVal row As TIPOSRow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnTIPO = New Global.System.Data.DataColumn("TIPO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO)
            Me.columnDESCRIPCION = New Global.System.Data.DataColumn("DESCRIPCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION)
        End Sub

        Friend Sub InitVars()
            Me.columnTIPO = MyBase.Columns("TIPO")
            Me.columnDESCRIPCION = MyBase.Columns("DESCRIPCION")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TIPOSDataTable = CType(MyBase.Clone, TIPOSDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TIPOSDataTable()
        End Function

        Public Function NewTIPOSRow() As TIPOSRow
            Return CType(Me.NewRow, TIPOSRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TIPOSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TIPOSRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TIPOSRowChanged(Me, New TIPOSRowChangeEvent(CType(e.Row, TIPOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TIPOSRowChanging(Me, New TIPOSRowChangeEvent(CType(e.Row, TIPOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TIPOSRowDeleted(Me, New TIPOSRowChangeEvent(CType(e.Row, TIPOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TIPOSRowDeleting(Me, New TIPOSRowChangeEvent(CType(e.Row, TIPOSRow), e.Action))
        End Sub

    End Class

    Partial Public Class TIPOSRow
        Inherits Global.System.Data.DataRow

        Private tableTIPOS As TIPOSDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTIPOS = CType(Me.Table, TIPOSDataTable)
        End Sub

        Public Property TIPO() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTIPOS.TIPOColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TIPO' de la tabla 'TIPOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTIPOS.TIPOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Try
                    Return CType(Me(Me.tableTIPOS.DESCRIPCIONColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DESCRIPCION' de la tabla 'TIPOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTIPOS.DESCRIPCIONColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub TIPOSRowChangeEventHandler(ByVal sender As Object, ByVal e As TIPOSRowChangeEvent)

    Public Class TIPOSRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As TIPOSRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As TIPOSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As TIPOSRow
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
