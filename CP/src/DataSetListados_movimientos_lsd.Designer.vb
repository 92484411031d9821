Option Strict Off
Option Explicit On

' Typed DataSet of the payroll listing that uses it, with the tables and columns its code reads and writes.
Partial Public Class DataSetListados_movimientos_lsd
    Inherits Global.System.Data.DataSet

    Private tableTABLA_CONCEPTOS As TABLA_CONCEPTOSDataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "DataSetListados_movimientos_lsd"
        Me.tableTABLA_CONCEPTOS = New TABLA_CONCEPTOSDataTable()
        MyBase.Tables.Add(Me.tableTABLA_CONCEPTOS)
        Me.EndInit()
    End Sub

    Public ReadOnly Property TABLA_CONCEPTOS() As TABLA_CONCEPTOSDataTable
        Get
            Return Me.tableTABLA_CONCEPTOS
        End Get
    End Property

    Partial Public Class TABLA_CONCEPTOSDataTable
        Inherits Global.System.Data.TypedTableBase(Of TABLA_CONCEPTOSRow)

        Private columnCODIGO As Global.System.Data.DataColumn
        Private columnDESCRIPCION As Global.System.Data.DataColumn
        Private columnCODIGO_LSD As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "TABLA_CONCEPTOS"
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

        Public ReadOnly Property CODIGO_LSDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_LSD
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As TABLA_CONCEPTOSRow
            Get
                Return CType(Me.Rows(index), TABLA_CONCEPTOSRow)
            End Get
        End Property

        Public Event TABLA_CONCEPTOSRowChanging As TABLA_CONCEPTOSRowChangeEventHandler
        Public Event TABLA_CONCEPTOSRowChanged As TABLA_CONCEPTOSRowChangeEventHandler
        Public Event TABLA_CONCEPTOSRowDeleting As TABLA_CONCEPTOSRowChangeEventHandler
        Public Event TABLA_CONCEPTOSRowDeleted As TABLA_CONCEPTOSRowChangeEventHandler

        Public Overloads Sub AddTABLA_CONCEPTOSRow(ByVal row As TABLA_CONCEPTOSRow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnCODIGO = New Global.System.Data.DataColumn("CODIGO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO)
            Me.columnDESCRIPCION = New Global.System.Data.DataColumn("DESCRIPCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION)
            Me.columnCODIGO_LSD = New Global.System.Data.DataColumn("CODIGO_LSD", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_LSD)
        End Sub

        Friend Sub InitVars()
            Me.columnCODIGO = MyBase.Columns("CODIGO")
            Me.columnDESCRIPCION = MyBase.Columns("DESCRIPCION")
            Me.columnCODIGO_LSD = MyBase.Columns("CODIGO_LSD")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TABLA_CONCEPTOSDataTable = CType(MyBase.Clone, TABLA_CONCEPTOSDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TABLA_CONCEPTOSDataTable()
        End Function

        Public Function NewTABLA_CONCEPTOSRow() As TABLA_CONCEPTOSRow
            Return CType(Me.NewRow, TABLA_CONCEPTOSRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TABLA_CONCEPTOSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TABLA_CONCEPTOSRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TABLA_CONCEPTOSRowChanged(Me, New TABLA_CONCEPTOSRowChangeEvent(CType(e.Row, TABLA_CONCEPTOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TABLA_CONCEPTOSRowChanging(Me, New TABLA_CONCEPTOSRowChangeEvent(CType(e.Row, TABLA_CONCEPTOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TABLA_CONCEPTOSRowDeleted(Me, New TABLA_CONCEPTOSRowChangeEvent(CType(e.Row, TABLA_CONCEPTOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TABLA_CONCEPTOSRowDeleting(Me, New TABLA_CONCEPTOSRowChangeEvent(CType(e.Row, TABLA_CONCEPTOSRow), e.Action))
        End Sub

    End Class

    Partial Public Class TABLA_CONCEPTOSRow
        Inherits Global.System.Data.DataRow

        Private tableTABLA_CONCEPTOS As TABLA_CONCEPTOSDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTABLA_CONCEPTOS = CType(Me.Table, TABLA_CONCEPTOSDataTable)
        End Sub

        Public Property CODIGO() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTABLA_CONCEPTOS.CODIGOColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO' de la tabla 'TABLA_CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTABLA_CONCEPTOS.CODIGOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Try
                    Return CType(Me(Me.tableTABLA_CONCEPTOS.DESCRIPCIONColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DESCRIPCION' de la tabla 'TABLA_CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTABLA_CONCEPTOS.DESCRIPCIONColumn) = value
            End Set
        End Property

        Public Property CODIGO_LSD() As String
            Get
                Try
                    Return CType(Me(Me.tableTABLA_CONCEPTOS.CODIGO_LSDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_LSD' de la tabla 'TABLA_CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTABLA_CONCEPTOS.CODIGO_LSDColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub TABLA_CONCEPTOSRowChangeEventHandler(ByVal sender As Object, ByVal e As TABLA_CONCEPTOSRowChangeEvent)

    Public Class TABLA_CONCEPTOSRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As TABLA_CONCEPTOSRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As TABLA_CONCEPTOSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As TABLA_CONCEPTOSRow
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
