Option Strict Off
Option Explicit On

' Typed DataSet of the payroll listing that uses it, with the tables and columns its code reads and writes.
Partial Public Class DataSetSJ_Archivos_imputaciones_contables
    Inherits Global.System.Data.DataSet

    Private tableIMPUTACIONES As IMPUTACIONESDataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "DataSetSJ_Archivos_imputaciones_contables"
        Me.tableIMPUTACIONES = New IMPUTACIONESDataTable()
        MyBase.Tables.Add(Me.tableIMPUTACIONES)
        Me.EndInit()
    End Sub

    Public ReadOnly Property IMPUTACIONES() As IMPUTACIONESDataTable
        Get
            Return Me.tableIMPUTACIONES
        End Get
    End Property

    Partial Public Class IMPUTACIONESDataTable
        Inherits Global.System.Data.TypedTableBase(Of IMPUTACIONESRow)

        Private columnCODIGO_CONCEPTO As Global.System.Data.DataColumn
        Private columnDESCRIPCION_CONCEPTO As Global.System.Data.DataColumn
        Private columnDESCRIPCION_TIPO_CONCEPTO As Global.System.Data.DataColumn
        Private columnCODIGO_IMPUTACION As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "IMPUTACIONES"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public ReadOnly Property CODIGO_CONCEPTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_CONCEPTO
            End Get
        End Property

        Public ReadOnly Property DESCRIPCION_CONCEPTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_CONCEPTO
            End Get
        End Property

        Public ReadOnly Property DESCRIPCION_TIPO_CONCEPTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_TIPO_CONCEPTO
            End Get
        End Property

        Public ReadOnly Property CODIGO_IMPUTACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_IMPUTACION
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As IMPUTACIONESRow
            Get
                Return CType(Me.Rows(index), IMPUTACIONESRow)
            End Get
        End Property

        Public Event IMPUTACIONESRowChanging As IMPUTACIONESRowChangeEventHandler
        Public Event IMPUTACIONESRowChanged As IMPUTACIONESRowChangeEventHandler
        Public Event IMPUTACIONESRowDeleting As IMPUTACIONESRowChangeEventHandler
        Public Event IMPUTACIONESRowDeleted As IMPUTACIONESRowChangeEventHandler

        Public Overloads Sub AddIMPUTACIONESRow(ByVal row As IMPUTACIONESRow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnCODIGO_CONCEPTO = New Global.System.Data.DataColumn("CODIGO_CONCEPTO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_CONCEPTO)
            Me.columnDESCRIPCION_CONCEPTO = New Global.System.Data.DataColumn("DESCRIPCION_CONCEPTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_CONCEPTO)
            Me.columnDESCRIPCION_TIPO_CONCEPTO = New Global.System.Data.DataColumn("DESCRIPCION_TIPO_CONCEPTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_TIPO_CONCEPTO)
            Me.columnCODIGO_IMPUTACION = New Global.System.Data.DataColumn("CODIGO_IMPUTACION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_IMPUTACION)
        End Sub

        Friend Sub InitVars()
            Me.columnCODIGO_CONCEPTO = MyBase.Columns("CODIGO_CONCEPTO")
            Me.columnDESCRIPCION_CONCEPTO = MyBase.Columns("DESCRIPCION_CONCEPTO")
            Me.columnDESCRIPCION_TIPO_CONCEPTO = MyBase.Columns("DESCRIPCION_TIPO_CONCEPTO")
            Me.columnCODIGO_IMPUTACION = MyBase.Columns("CODIGO_IMPUTACION")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As IMPUTACIONESDataTable = CType(MyBase.Clone, IMPUTACIONESDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New IMPUTACIONESDataTable()
        End Function

        Public Function NewIMPUTACIONESRow() As IMPUTACIONESRow
            Return CType(Me.NewRow, IMPUTACIONESRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New IMPUTACIONESRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(IMPUTACIONESRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent IMPUTACIONESRowChanged(Me, New IMPUTACIONESRowChangeEvent(CType(e.Row, IMPUTACIONESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent IMPUTACIONESRowChanging(Me, New IMPUTACIONESRowChangeEvent(CType(e.Row, IMPUTACIONESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent IMPUTACIONESRowDeleted(Me, New IMPUTACIONESRowChangeEvent(CType(e.Row, IMPUTACIONESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent IMPUTACIONESRowDeleting(Me, New IMPUTACIONESRowChangeEvent(CType(e.Row, IMPUTACIONESRow), e.Action))
        End Sub

    End Class

    Partial Public Class IMPUTACIONESRow
        Inherits Global.System.Data.DataRow

        Private tableIMPUTACIONES As IMPUTACIONESDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableIMPUTACIONES = CType(Me.Table, IMPUTACIONESDataTable)
        End Sub

        Public Property CODIGO_CONCEPTO() As Integer
            Get
                Try
                    Return CType(Me(Me.tableIMPUTACIONES.CODIGO_CONCEPTOColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_CONCEPTO' de la tabla 'IMPUTACIONES' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIMPUTACIONES.CODIGO_CONCEPTOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_CONCEPTO() As String
            Get
                Try
                    Return CType(Me(Me.tableIMPUTACIONES.DESCRIPCION_CONCEPTOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DESCRIPCION_CONCEPTO' de la tabla 'IMPUTACIONES' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIMPUTACIONES.DESCRIPCION_CONCEPTOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_TIPO_CONCEPTO() As String
            Get
                Try
                    Return CType(Me(Me.tableIMPUTACIONES.DESCRIPCION_TIPO_CONCEPTOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DESCRIPCION_TIPO_CONCEPTO' de la tabla 'IMPUTACIONES' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIMPUTACIONES.DESCRIPCION_TIPO_CONCEPTOColumn) = value
            End Set
        End Property

        Public Property CODIGO_IMPUTACION() As String
            Get
                Try
                    Return CType(Me(Me.tableIMPUTACIONES.CODIGO_IMPUTACIONColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_IMPUTACION' de la tabla 'IMPUTACIONES' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIMPUTACIONES.CODIGO_IMPUTACIONColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub IMPUTACIONESRowChangeEventHandler(ByVal sender As Object, ByVal e As IMPUTACIONESRowChangeEvent)

    Public Class IMPUTACIONESRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As IMPUTACIONESRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As IMPUTACIONESRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As IMPUTACIONESRow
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
