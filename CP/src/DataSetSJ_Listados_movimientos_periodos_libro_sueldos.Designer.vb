Option Strict Off
Option Explicit On

' Typed DataSet of the payroll listing that uses it, with the tables and columns its code reads and writes.
Partial Public Class DataSetSJ_Listados_movimientos_periodos_libro_sueldos
    Inherits Global.System.Data.DataSet

    Private tableAREAS As AREASDataTable
    Private tableCATEGORIAS As CATEGORIASDataTable
    Private tableSITUACIONES_REVISTA As SITUACIONES_REVISTADataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "DataSetSJ_Listados_movimientos_periodos_libro_sueldos"
        Me.tableAREAS = New AREASDataTable()
        MyBase.Tables.Add(Me.tableAREAS)
        Me.tableCATEGORIAS = New CATEGORIASDataTable()
        MyBase.Tables.Add(Me.tableCATEGORIAS)
        Me.tableSITUACIONES_REVISTA = New SITUACIONES_REVISTADataTable()
        MyBase.Tables.Add(Me.tableSITUACIONES_REVISTA)
        Me.EndInit()
    End Sub

    Public ReadOnly Property AREAS() As AREASDataTable
        Get
            Return Me.tableAREAS
        End Get
    End Property

    Public ReadOnly Property CATEGORIAS() As CATEGORIASDataTable
        Get
            Return Me.tableCATEGORIAS
        End Get
    End Property

    Public ReadOnly Property SITUACIONES_REVISTA() As SITUACIONES_REVISTADataTable
        Get
            Return Me.tableSITUACIONES_REVISTA
        End Get
    End Property

    Partial Public Class AREASDataTable
        Inherits Global.System.Data.TypedTableBase(Of AREASRow)

        Private columnCODIGO As Global.System.Data.DataColumn
        Private columnDESCRIPCION As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "AREAS"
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

        Default Public ReadOnly Property Item(ByVal index As Integer) As AREASRow
            Get
                Return CType(Me.Rows(index), AREASRow)
            End Get
        End Property

        Public Event AREASRowChanging As AREASRowChangeEventHandler
        Public Event AREASRowChanged As AREASRowChangeEventHandler
        Public Event AREASRowDeleting As AREASRowChangeEventHandler
        Public Event AREASRowDeleted As AREASRowChangeEventHandler

        Public Overloads Sub AddAREASRow(ByVal row As AREASRow)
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
            Dim cln As AREASDataTable = CType(MyBase.Clone, AREASDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AREASDataTable()
        End Function

        Public Function NewAREASRow() As AREASRow
            Return CType(Me.NewRow, AREASRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AREASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AREASRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent AREASRowChanged(Me, New AREASRowChangeEvent(CType(e.Row, AREASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AREASRowChanging(Me, New AREASRowChangeEvent(CType(e.Row, AREASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AREASRowDeleted(Me, New AREASRowChangeEvent(CType(e.Row, AREASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AREASRowDeleting(Me, New AREASRowChangeEvent(CType(e.Row, AREASRow), e.Action))
        End Sub

    End Class

    Partial Public Class AREASRow
        Inherits Global.System.Data.DataRow

        Private tableAREAS As AREASDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAREAS = CType(Me.Table, AREASDataTable)
        End Sub

        Public Property CODIGO() As Integer
            Get
                Try
                    Return CType(Me(Me.tableAREAS.CODIGOColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO' de la tabla 'AREAS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAREAS.CODIGOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Try
                    Return CType(Me(Me.tableAREAS.DESCRIPCIONColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DESCRIPCION' de la tabla 'AREAS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAREAS.DESCRIPCIONColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub AREASRowChangeEventHandler(ByVal sender As Object, ByVal e As AREASRowChangeEvent)

    Public Class AREASRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As AREASRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As AREASRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As AREASRow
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

    Partial Public Class CATEGORIASDataTable
        Inherits Global.System.Data.TypedTableBase(Of CATEGORIASRow)

        Private columnCODIGO As Global.System.Data.DataColumn
        Private columnDESCRIPCION As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "CATEGORIAS"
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

        Default Public ReadOnly Property Item(ByVal index As Integer) As CATEGORIASRow
            Get
                Return CType(Me.Rows(index), CATEGORIASRow)
            End Get
        End Property

        Public Event CATEGORIASRowChanging As CATEGORIASRowChangeEventHandler
        Public Event CATEGORIASRowChanged As CATEGORIASRowChangeEventHandler
        Public Event CATEGORIASRowDeleting As CATEGORIASRowChangeEventHandler
        Public Event CATEGORIASRowDeleted As CATEGORIASRowChangeEventHandler

        Public Overloads Sub AddCATEGORIASRow(ByVal row As CATEGORIASRow)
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
            Dim cln As CATEGORIASDataTable = CType(MyBase.Clone, CATEGORIASDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CATEGORIASDataTable()
        End Function

        Public Function NewCATEGORIASRow() As CATEGORIASRow
            Return CType(Me.NewRow, CATEGORIASRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CATEGORIASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CATEGORIASRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent CATEGORIASRowChanged(Me, New CATEGORIASRowChangeEvent(CType(e.Row, CATEGORIASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent CATEGORIASRowChanging(Me, New CATEGORIASRowChangeEvent(CType(e.Row, CATEGORIASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent CATEGORIASRowDeleted(Me, New CATEGORIASRowChangeEvent(CType(e.Row, CATEGORIASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent CATEGORIASRowDeleting(Me, New CATEGORIASRowChangeEvent(CType(e.Row, CATEGORIASRow), e.Action))
        End Sub

    End Class

    Partial Public Class CATEGORIASRow
        Inherits Global.System.Data.DataRow

        Private tableCATEGORIAS As CATEGORIASDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCATEGORIAS = CType(Me.Table, CATEGORIASDataTable)
        End Sub

        Public Property CODIGO() As Integer
            Get
                Try
                    Return CType(Me(Me.tableCATEGORIAS.CODIGOColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO' de la tabla 'CATEGORIAS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCATEGORIAS.CODIGOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Try
                    Return CType(Me(Me.tableCATEGORIAS.DESCRIPCIONColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DESCRIPCION' de la tabla 'CATEGORIAS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCATEGORIAS.DESCRIPCIONColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub CATEGORIASRowChangeEventHandler(ByVal sender As Object, ByVal e As CATEGORIASRowChangeEvent)

    Public Class CATEGORIASRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As CATEGORIASRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As CATEGORIASRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As CATEGORIASRow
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

    Partial Public Class SITUACIONES_REVISTADataTable
        Inherits Global.System.Data.TypedTableBase(Of SITUACIONES_REVISTARow)

        Private columnCODIGO As Global.System.Data.DataColumn
        Private columnDESCRIPCION As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "SITUACIONES_REVISTA"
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

        Default Public ReadOnly Property Item(ByVal index As Integer) As SITUACIONES_REVISTARow
            Get
                Return CType(Me.Rows(index), SITUACIONES_REVISTARow)
            End Get
        End Property

        Public Event SITUACIONES_REVISTARowChanging As SITUACIONES_REVISTARowChangeEventHandler
        Public Event SITUACIONES_REVISTARowChanged As SITUACIONES_REVISTARowChangeEventHandler
        Public Event SITUACIONES_REVISTARowDeleting As SITUACIONES_REVISTARowChangeEventHandler
        Public Event SITUACIONES_REVISTARowDeleted As SITUACIONES_REVISTARowChangeEventHandler

        Public Overloads Sub AddSITUACIONES_REVISTARow(ByVal row As SITUACIONES_REVISTARow)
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
            Dim cln As SITUACIONES_REVISTADataTable = CType(MyBase.Clone, SITUACIONES_REVISTADataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SITUACIONES_REVISTADataTable()
        End Function

        Public Function NewSITUACIONES_REVISTARow() As SITUACIONES_REVISTARow
            Return CType(Me.NewRow, SITUACIONES_REVISTARow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SITUACIONES_REVISTARow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SITUACIONES_REVISTARow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent SITUACIONES_REVISTARowChanged(Me, New SITUACIONES_REVISTARowChangeEvent(CType(e.Row, SITUACIONES_REVISTARow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent SITUACIONES_REVISTARowChanging(Me, New SITUACIONES_REVISTARowChangeEvent(CType(e.Row, SITUACIONES_REVISTARow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent SITUACIONES_REVISTARowDeleted(Me, New SITUACIONES_REVISTARowChangeEvent(CType(e.Row, SITUACIONES_REVISTARow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent SITUACIONES_REVISTARowDeleting(Me, New SITUACIONES_REVISTARowChangeEvent(CType(e.Row, SITUACIONES_REVISTARow), e.Action))
        End Sub

    End Class

    Partial Public Class SITUACIONES_REVISTARow
        Inherits Global.System.Data.DataRow

        Private tableSITUACIONES_REVISTA As SITUACIONES_REVISTADataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSITUACIONES_REVISTA = CType(Me.Table, SITUACIONES_REVISTADataTable)
        End Sub

        Public Property CODIGO() As Integer
            Get
                Try
                    Return CType(Me(Me.tableSITUACIONES_REVISTA.CODIGOColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO' de la tabla 'SITUACIONES_REVISTA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSITUACIONES_REVISTA.CODIGOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Try
                    Return CType(Me(Me.tableSITUACIONES_REVISTA.DESCRIPCIONColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DESCRIPCION' de la tabla 'SITUACIONES_REVISTA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSITUACIONES_REVISTA.DESCRIPCIONColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub SITUACIONES_REVISTARowChangeEventHandler(ByVal sender As Object, ByVal e As SITUACIONES_REVISTARowChangeEvent)

    Public Class SITUACIONES_REVISTARowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As SITUACIONES_REVISTARow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As SITUACIONES_REVISTARow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As SITUACIONES_REVISTARow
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
