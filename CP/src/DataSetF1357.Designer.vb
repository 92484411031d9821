Option Strict Off
Option Explicit On

' Typed DataSet of the payroll listing that uses it, with the tables and columns its code reads and writes.
Partial Public Class DataSetF1357
    Inherits Global.System.Data.DataSet

    Private tablePARAMETRO_LEGAJOS As PARAMETRO_LEGAJOSDataTable
    Private tableF1357_LEGAJO As F1357_LEGAJODataTable
    Private tableF1357_LIQUIDACION As F1357_LIQUIDACIONDataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "DataSetF1357"
        Me.tablePARAMETRO_LEGAJOS = New PARAMETRO_LEGAJOSDataTable()
        MyBase.Tables.Add(Me.tablePARAMETRO_LEGAJOS)
        Me.tableF1357_LEGAJO = New F1357_LEGAJODataTable()
        MyBase.Tables.Add(Me.tableF1357_LEGAJO)
        Me.tableF1357_LIQUIDACION = New F1357_LIQUIDACIONDataTable()
        MyBase.Tables.Add(Me.tableF1357_LIQUIDACION)
        Me.EndInit()
    End Sub

    Public ReadOnly Property PARAMETRO_LEGAJOS() As PARAMETRO_LEGAJOSDataTable
        Get
            Return Me.tablePARAMETRO_LEGAJOS
        End Get
    End Property

    Public ReadOnly Property F1357_LEGAJO() As F1357_LEGAJODataTable
        Get
            Return Me.tableF1357_LEGAJO
        End Get
    End Property

    Public ReadOnly Property F1357_LIQUIDACION() As F1357_LIQUIDACIONDataTable
        Get
            Return Me.tableF1357_LIQUIDACION
        End Get
    End Property

    Partial Public Class PARAMETRO_LEGAJOSDataTable
        Inherits Global.System.Data.TypedTableBase(Of PARAMETRO_LEGAJOSRow)

        Private columnLEGAJO As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "PARAMETRO_LEGAJOS"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public ReadOnly Property LEGAJOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLEGAJO
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As PARAMETRO_LEGAJOSRow
            Get
                Return CType(Me.Rows(index), PARAMETRO_LEGAJOSRow)
            End Get
        End Property

        Public Event PARAMETRO_LEGAJOSRowChanging As PARAMETRO_LEGAJOSRowChangeEventHandler
        Public Event PARAMETRO_LEGAJOSRowChanged As PARAMETRO_LEGAJOSRowChangeEventHandler
        Public Event PARAMETRO_LEGAJOSRowDeleting As PARAMETRO_LEGAJOSRowChangeEventHandler
        Public Event PARAMETRO_LEGAJOSRowDeleted As PARAMETRO_LEGAJOSRowChangeEventHandler

        Public Overloads Sub AddPARAMETRO_LEGAJOSRow(ByVal row As PARAMETRO_LEGAJOSRow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
        End Sub

        Friend Sub InitVars()
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PARAMETRO_LEGAJOSDataTable = CType(MyBase.Clone, PARAMETRO_LEGAJOSDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PARAMETRO_LEGAJOSDataTable()
        End Function

        Public Function NewPARAMETRO_LEGAJOSRow() As PARAMETRO_LEGAJOSRow
            Return CType(Me.NewRow, PARAMETRO_LEGAJOSRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PARAMETRO_LEGAJOSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PARAMETRO_LEGAJOSRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent PARAMETRO_LEGAJOSRowChanged(Me, New PARAMETRO_LEGAJOSRowChangeEvent(CType(e.Row, PARAMETRO_LEGAJOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent PARAMETRO_LEGAJOSRowChanging(Me, New PARAMETRO_LEGAJOSRowChangeEvent(CType(e.Row, PARAMETRO_LEGAJOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent PARAMETRO_LEGAJOSRowDeleted(Me, New PARAMETRO_LEGAJOSRowChangeEvent(CType(e.Row, PARAMETRO_LEGAJOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent PARAMETRO_LEGAJOSRowDeleting(Me, New PARAMETRO_LEGAJOSRowChangeEvent(CType(e.Row, PARAMETRO_LEGAJOSRow), e.Action))
        End Sub

    End Class

    Partial Public Class PARAMETRO_LEGAJOSRow
        Inherits Global.System.Data.DataRow

        Private tablePARAMETRO_LEGAJOS As PARAMETRO_LEGAJOSDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePARAMETRO_LEGAJOS = CType(Me.Table, PARAMETRO_LEGAJOSDataTable)
        End Sub

        Public Property LEGAJO() As Long
            Get
                Try
                    Return CType(Me(Me.tablePARAMETRO_LEGAJOS.LEGAJOColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'LEGAJO' de la tabla 'PARAMETRO_LEGAJOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePARAMETRO_LEGAJOS.LEGAJOColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub PARAMETRO_LEGAJOSRowChangeEventHandler(ByVal sender As Object, ByVal e As PARAMETRO_LEGAJOSRowChangeEvent)

    Public Class PARAMETRO_LEGAJOSRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As PARAMETRO_LEGAJOSRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As PARAMETRO_LEGAJOSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PARAMETRO_LEGAJOSRow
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

    Partial Public Class F1357_LEGAJODataTable
        Inherits Global.System.Data.TypedTableBase(Of F1357_LEGAJORow)

        Private columnLEGAJO As Global.System.Data.DataColumn
        Private columnNOMBRE As Global.System.Data.DataColumn
        Private columnCUIL As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "F1357_LEGAJO"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public ReadOnly Property LEGAJOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLEGAJO
            End Get
        End Property

        Public ReadOnly Property NOMBREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOMBRE
            End Get
        End Property

        Public ReadOnly Property CUILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUIL
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As F1357_LEGAJORow
            Get
                Return CType(Me.Rows(index), F1357_LEGAJORow)
            End Get
        End Property

        Public Event F1357_LEGAJORowChanging As F1357_LEGAJORowChangeEventHandler
        Public Event F1357_LEGAJORowChanged As F1357_LEGAJORowChangeEventHandler
        Public Event F1357_LEGAJORowDeleting As F1357_LEGAJORowChangeEventHandler
        Public Event F1357_LEGAJORowDeleted As F1357_LEGAJORowChangeEventHandler

        Public Overloads Sub AddF1357_LEGAJORow(ByVal row As F1357_LEGAJORow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnCUIL = New Global.System.Data.DataColumn("CUIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUIL)
        End Sub

        Friend Sub InitVars()
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnCUIL = MyBase.Columns("CUIL")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As F1357_LEGAJODataTable = CType(MyBase.Clone, F1357_LEGAJODataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New F1357_LEGAJODataTable()
        End Function

        Public Function NewF1357_LEGAJORow() As F1357_LEGAJORow
            Return CType(Me.NewRow, F1357_LEGAJORow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New F1357_LEGAJORow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(F1357_LEGAJORow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent F1357_LEGAJORowChanged(Me, New F1357_LEGAJORowChangeEvent(CType(e.Row, F1357_LEGAJORow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent F1357_LEGAJORowChanging(Me, New F1357_LEGAJORowChangeEvent(CType(e.Row, F1357_LEGAJORow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent F1357_LEGAJORowDeleted(Me, New F1357_LEGAJORowChangeEvent(CType(e.Row, F1357_LEGAJORow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent F1357_LEGAJORowDeleting(Me, New F1357_LEGAJORowChangeEvent(CType(e.Row, F1357_LEGAJORow), e.Action))
        End Sub

    End Class

    Partial Public Class F1357_LEGAJORow
        Inherits Global.System.Data.DataRow

        Private tableF1357_LEGAJO As F1357_LEGAJODataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableF1357_LEGAJO = CType(Me.Table, F1357_LEGAJODataTable)
        End Sub

        Public Property LEGAJO() As Long
            Get
                Try
                    Return CType(Me(Me.tableF1357_LEGAJO.LEGAJOColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'LEGAJO' de la tabla 'F1357_LEGAJO' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableF1357_LEGAJO.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Try
                    Return CType(Me(Me.tableF1357_LEGAJO.NOMBREColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NOMBRE' de la tabla 'F1357_LEGAJO' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableF1357_LEGAJO.NOMBREColumn) = value
            End Set
        End Property

        Public Property CUIL() As String
            Get
                Try
                    Return CType(Me(Me.tableF1357_LEGAJO.CUILColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CUIL' de la tabla 'F1357_LEGAJO' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableF1357_LEGAJO.CUILColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub F1357_LEGAJORowChangeEventHandler(ByVal sender As Object, ByVal e As F1357_LEGAJORowChangeEvent)

    Public Class F1357_LEGAJORowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As F1357_LEGAJORow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As F1357_LEGAJORow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As F1357_LEGAJORow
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

    Partial Public Class F1357_LIQUIDACIONDataTable
        Inherits Global.System.Data.TypedTableBase(Of F1357_LIQUIDACIONRow)

        Private columnRENGLON As Global.System.Data.DataColumn
        Private columnLEGAJO As Global.System.Data.DataColumn
        Private columnNUMERO_GRUPO As Global.System.Data.DataColumn
        Private columnGRUPO As Global.System.Data.DataColumn
        Private columnNUMERO_SUBGRUPO As Global.System.Data.DataColumn
        Private columnSUBGRUPO As Global.System.Data.DataColumn
        Private columnCONCEPTO As Global.System.Data.DataColumn
        Private columnSIMBOLO As Global.System.Data.DataColumn
        Private columnVALOR As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "F1357_LIQUIDACION"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public ReadOnly Property RENGLONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRENGLON
            End Get
        End Property

        Public ReadOnly Property LEGAJOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLEGAJO
            End Get
        End Property

        Public ReadOnly Property NUMERO_GRUPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMERO_GRUPO
            End Get
        End Property

        Public ReadOnly Property GRUPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGRUPO
            End Get
        End Property

        Public ReadOnly Property NUMERO_SUBGRUPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMERO_SUBGRUPO
            End Get
        End Property

        Public ReadOnly Property SUBGRUPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSUBGRUPO
            End Get
        End Property

        Public ReadOnly Property CONCEPTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONCEPTO
            End Get
        End Property

        Public ReadOnly Property SIMBOLOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSIMBOLO
            End Get
        End Property

        Public ReadOnly Property VALORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVALOR
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As F1357_LIQUIDACIONRow
            Get
                Return CType(Me.Rows(index), F1357_LIQUIDACIONRow)
            End Get
        End Property

        Public Event F1357_LIQUIDACIONRowChanging As F1357_LIQUIDACIONRowChangeEventHandler
        Public Event F1357_LIQUIDACIONRowChanged As F1357_LIQUIDACIONRowChangeEventHandler
        Public Event F1357_LIQUIDACIONRowDeleting As F1357_LIQUIDACIONRowChangeEventHandler
        Public Event F1357_LIQUIDACIONRowDeleted As F1357_LIQUIDACIONRowChangeEventHandler

        Public Overloads Sub AddF1357_LIQUIDACIONRow(ByVal row As F1357_LIQUIDACIONRow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnRENGLON = New Global.System.Data.DataColumn("RENGLON", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRENGLON)
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnNUMERO_GRUPO = New Global.System.Data.DataColumn("NUMERO_GRUPO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMERO_GRUPO)
            Me.columnGRUPO = New Global.System.Data.DataColumn("GRUPO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGRUPO)
            Me.columnNUMERO_SUBGRUPO = New Global.System.Data.DataColumn("NUMERO_SUBGRUPO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMERO_SUBGRUPO)
            Me.columnSUBGRUPO = New Global.System.Data.DataColumn("SUBGRUPO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUBGRUPO)
            Me.columnCONCEPTO = New Global.System.Data.DataColumn("CONCEPTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONCEPTO)
            Me.columnSIMBOLO = New Global.System.Data.DataColumn("SIMBOLO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSIMBOLO)
            Me.columnVALOR = New Global.System.Data.DataColumn("VALOR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALOR)
        End Sub

        Friend Sub InitVars()
            Me.columnRENGLON = MyBase.Columns("RENGLON")
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNUMERO_GRUPO = MyBase.Columns("NUMERO_GRUPO")
            Me.columnGRUPO = MyBase.Columns("GRUPO")
            Me.columnNUMERO_SUBGRUPO = MyBase.Columns("NUMERO_SUBGRUPO")
            Me.columnSUBGRUPO = MyBase.Columns("SUBGRUPO")
            Me.columnCONCEPTO = MyBase.Columns("CONCEPTO")
            Me.columnSIMBOLO = MyBase.Columns("SIMBOLO")
            Me.columnVALOR = MyBase.Columns("VALOR")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As F1357_LIQUIDACIONDataTable = CType(MyBase.Clone, F1357_LIQUIDACIONDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New F1357_LIQUIDACIONDataTable()
        End Function

        Public Function NewF1357_LIQUIDACIONRow() As F1357_LIQUIDACIONRow
            Return CType(Me.NewRow, F1357_LIQUIDACIONRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New F1357_LIQUIDACIONRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(F1357_LIQUIDACIONRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent F1357_LIQUIDACIONRowChanged(Me, New F1357_LIQUIDACIONRowChangeEvent(CType(e.Row, F1357_LIQUIDACIONRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent F1357_LIQUIDACIONRowChanging(Me, New F1357_LIQUIDACIONRowChangeEvent(CType(e.Row, F1357_LIQUIDACIONRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent F1357_LIQUIDACIONRowDeleted(Me, New F1357_LIQUIDACIONRowChangeEvent(CType(e.Row, F1357_LIQUIDACIONRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent F1357_LIQUIDACIONRowDeleting(Me, New F1357_LIQUIDACIONRowChangeEvent(CType(e.Row, F1357_LIQUIDACIONRow), e.Action))
        End Sub

    End Class

    Partial Public Class F1357_LIQUIDACIONRow
        Inherits Global.System.Data.DataRow

        Private tableF1357_LIQUIDACION As F1357_LIQUIDACIONDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableF1357_LIQUIDACION = CType(Me.Table, F1357_LIQUIDACIONDataTable)
        End Sub

        Public Property RENGLON() As Integer
            Get
                Try
                    Return CType(Me(Me.tableF1357_LIQUIDACION.RENGLONColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'RENGLON' de la tabla 'F1357_LIQUIDACION' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableF1357_LIQUIDACION.RENGLONColumn) = value
            End Set
        End Property

        Public Property LEGAJO() As Long
            Get
                Try
                    Return CType(Me(Me.tableF1357_LIQUIDACION.LEGAJOColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'LEGAJO' de la tabla 'F1357_LIQUIDACION' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableF1357_LIQUIDACION.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NUMERO_GRUPO() As String
            Get
                Try
                    Return CType(Me(Me.tableF1357_LIQUIDACION.NUMERO_GRUPOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NUMERO_GRUPO' de la tabla 'F1357_LIQUIDACION' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableF1357_LIQUIDACION.NUMERO_GRUPOColumn) = value
            End Set
        End Property

        Public Property GRUPO() As String
            Get
                Try
                    Return CType(Me(Me.tableF1357_LIQUIDACION.GRUPOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'GRUPO' de la tabla 'F1357_LIQUIDACION' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableF1357_LIQUIDACION.GRUPOColumn) = value
            End Set
        End Property

        Public Property NUMERO_SUBGRUPO() As String
            Get
                Try
                    Return CType(Me(Me.tableF1357_LIQUIDACION.NUMERO_SUBGRUPOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NUMERO_SUBGRUPO' de la tabla 'F1357_LIQUIDACION' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableF1357_LIQUIDACION.NUMERO_SUBGRUPOColumn) = value
            End Set
        End Property

        Public Property SUBGRUPO() As String
            Get
                Try
                    Return CType(Me(Me.tableF1357_LIQUIDACION.SUBGRUPOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'SUBGRUPO' de la tabla 'F1357_LIQUIDACION' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableF1357_LIQUIDACION.SUBGRUPOColumn) = value
            End Set
        End Property

        Public Property CONCEPTO() As String
            Get
                Try
                    Return CType(Me(Me.tableF1357_LIQUIDACION.CONCEPTOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CONCEPTO' de la tabla 'F1357_LIQUIDACION' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableF1357_LIQUIDACION.CONCEPTOColumn) = value
            End Set
        End Property

        Public Property SIMBOLO() As String
            Get
                Try
                    Return CType(Me(Me.tableF1357_LIQUIDACION.SIMBOLOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'SIMBOLO' de la tabla 'F1357_LIQUIDACION' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableF1357_LIQUIDACION.SIMBOLOColumn) = value
            End Set
        End Property

        Public Property VALOR() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableF1357_LIQUIDACION.VALORColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'VALOR' de la tabla 'F1357_LIQUIDACION' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableF1357_LIQUIDACION.VALORColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub F1357_LIQUIDACIONRowChangeEventHandler(ByVal sender As Object, ByVal e As F1357_LIQUIDACIONRowChangeEvent)

    Public Class F1357_LIQUIDACIONRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As F1357_LIQUIDACIONRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As F1357_LIQUIDACIONRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As F1357_LIQUIDACIONRow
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
