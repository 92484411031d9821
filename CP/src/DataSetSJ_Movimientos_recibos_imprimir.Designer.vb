Option Strict Off
Option Explicit On

' Typed DataSet of the payroll listing that uses it, with the tables and columns its code reads and writes.
Partial Public Class DataSetSJ_Movimientos_recibos_imprimir
    Inherits Global.System.Data.DataSet

    Private tableRECIBOS As RECIBOSDataTable
    Private tableREGISTROS As REGISTROSDataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "DataSetSJ_Movimientos_recibos_imprimir"
        Me.tableRECIBOS = New RECIBOSDataTable()
        MyBase.Tables.Add(Me.tableRECIBOS)
        Me.tableREGISTROS = New REGISTROSDataTable()
        MyBase.Tables.Add(Me.tableREGISTROS)
        Me.EndInit()
    End Sub

    Public ReadOnly Property RECIBOS() As RECIBOSDataTable
        Get
            Return Me.tableRECIBOS
        End Get
    End Property

    Public ReadOnly Property REGISTROS() As REGISTROSDataTable
        Get
            Return Me.tableREGISTROS
        End Get
    End Property

    Partial Public Class RECIBOSDataTable
        Inherits Global.System.Data.TypedTableBase(Of RECIBOSRow)

        Private columnREGISTRO_CUIT As Global.System.Data.DataColumn
        Private columnANIO As Global.System.Data.DataColumn
        Private columnMES As Global.System.Data.DataColumn
        Private columnLIQUIDACION As Global.System.Data.DataColumn
        Private columnLEGAJO As Global.System.Data.DataColumn
        Private columnNOMBRE As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "RECIBOS"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public ReadOnly Property REGISTRO_CUITColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREGISTRO_CUIT
            End Get
        End Property

        Public ReadOnly Property ANIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnANIO
            End Get
        End Property

        Public ReadOnly Property MESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMES
            End Get
        End Property

        Public ReadOnly Property LIQUIDACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLIQUIDACION
            End Get
        End Property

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

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As RECIBOSRow
            Get
                Return CType(Me.Rows(index), RECIBOSRow)
            End Get
        End Property

        Public Event RECIBOSRowChanging As RECIBOSRowChangeEventHandler
        Public Event RECIBOSRowChanged As RECIBOSRowChangeEventHandler
        Public Event RECIBOSRowDeleting As RECIBOSRowChangeEventHandler
        Public Event RECIBOSRowDeleted As RECIBOSRowChangeEventHandler

        Public Overloads Sub AddRECIBOSRow(ByVal row As RECIBOSRow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnREGISTRO_CUIT = New Global.System.Data.DataColumn("REGISTRO_CUIT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREGISTRO_CUIT)
            Me.columnANIO = New Global.System.Data.DataColumn("ANIO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANIO)
            Me.columnMES = New Global.System.Data.DataColumn("MES", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMES)
            Me.columnLIQUIDACION = New Global.System.Data.DataColumn("LIQUIDACION", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLIQUIDACION)
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
        End Sub

        Friend Sub InitVars()
            Me.columnREGISTRO_CUIT = MyBase.Columns("REGISTRO_CUIT")
            Me.columnANIO = MyBase.Columns("ANIO")
            Me.columnMES = MyBase.Columns("MES")
            Me.columnLIQUIDACION = MyBase.Columns("LIQUIDACION")
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RECIBOSDataTable = CType(MyBase.Clone, RECIBOSDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RECIBOSDataTable()
        End Function

        Public Function NewRECIBOSRow() As RECIBOSRow
            Return CType(Me.NewRow, RECIBOSRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RECIBOSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RECIBOSRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent RECIBOSRowChanged(Me, New RECIBOSRowChangeEvent(CType(e.Row, RECIBOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent RECIBOSRowChanging(Me, New RECIBOSRowChangeEvent(CType(e.Row, RECIBOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent RECIBOSRowDeleted(Me, New RECIBOSRowChangeEvent(CType(e.Row, RECIBOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent RECIBOSRowDeleting(Me, New RECIBOSRowChangeEvent(CType(e.Row, RECIBOSRow), e.Action))
        End Sub

    End Class

    Partial Public Class RECIBOSRow
        Inherits Global.System.Data.DataRow

        Private tableRECIBOS As RECIBOSDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRECIBOS = CType(Me.Table, RECIBOSDataTable)
        End Sub

        Public Property REGISTRO_CUIT() As Integer
            Get
                Try
                    Return CType(Me(Me.tableRECIBOS.REGISTRO_CUITColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REGISTRO_CUIT' de la tabla 'RECIBOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBOS.REGISTRO_CUITColumn) = value
            End Set
        End Property

        Public Property ANIO() As Integer
            Get
                Try
                    Return CType(Me(Me.tableRECIBOS.ANIOColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ANIO' de la tabla 'RECIBOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBOS.ANIOColumn) = value
            End Set
        End Property

        Public Property MES() As Integer
            Get
                Try
                    Return CType(Me(Me.tableRECIBOS.MESColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'MES' de la tabla 'RECIBOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBOS.MESColumn) = value
            End Set
        End Property

        Public Property LIQUIDACION() As Integer
            Get
                Try
                    Return CType(Me(Me.tableRECIBOS.LIQUIDACIONColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'LIQUIDACION' de la tabla 'RECIBOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBOS.LIQUIDACIONColumn) = value
            End Set
        End Property

        Public Property LEGAJO() As Long
            Get
                Try
                    Return CType(Me(Me.tableRECIBOS.LEGAJOColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'LEGAJO' de la tabla 'RECIBOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBOS.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Try
                    Return CType(Me(Me.tableRECIBOS.NOMBREColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NOMBRE' de la tabla 'RECIBOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBOS.NOMBREColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub RECIBOSRowChangeEventHandler(ByVal sender As Object, ByVal e As RECIBOSRowChangeEvent)

    Public Class RECIBOSRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As RECIBOSRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As RECIBOSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As RECIBOSRow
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

    Partial Public Class REGISTROSDataTable
        Inherits Global.System.Data.TypedTableBase(Of REGISTROSRow)

        Private columnREGISTRO_CUIT As Global.System.Data.DataColumn
        Private columnANIO As Global.System.Data.DataColumn
        Private columnMES As Global.System.Data.DataColumn
        Private columnLIQUIDACION As Global.System.Data.DataColumn
        Private columnLEGAJO As Global.System.Data.DataColumn
        Private columnCOPIA As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "REGISTROS"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public ReadOnly Property REGISTRO_CUITColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREGISTRO_CUIT
            End Get
        End Property

        Public ReadOnly Property ANIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnANIO
            End Get
        End Property

        Public ReadOnly Property MESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMES
            End Get
        End Property

        Public ReadOnly Property LIQUIDACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLIQUIDACION
            End Get
        End Property

        Public ReadOnly Property LEGAJOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLEGAJO
            End Get
        End Property

        Public ReadOnly Property COPIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOPIA
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As REGISTROSRow
            Get
                Return CType(Me.Rows(index), REGISTROSRow)
            End Get
        End Property

        Public Event REGISTROSRowChanging As REGISTROSRowChangeEventHandler
        Public Event REGISTROSRowChanged As REGISTROSRowChangeEventHandler
        Public Event REGISTROSRowDeleting As REGISTROSRowChangeEventHandler
        Public Event REGISTROSRowDeleted As REGISTROSRowChangeEventHandler

        Public Overloads Sub AddREGISTROSRow(ByVal row As REGISTROSRow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnREGISTRO_CUIT = New Global.System.Data.DataColumn("REGISTRO_CUIT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREGISTRO_CUIT)
            Me.columnANIO = New Global.System.Data.DataColumn("ANIO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANIO)
            Me.columnMES = New Global.System.Data.DataColumn("MES", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMES)
            Me.columnLIQUIDACION = New Global.System.Data.DataColumn("LIQUIDACION", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLIQUIDACION)
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnCOPIA = New Global.System.Data.DataColumn("COPIA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOPIA)
        End Sub

        Friend Sub InitVars()
            Me.columnREGISTRO_CUIT = MyBase.Columns("REGISTRO_CUIT")
            Me.columnANIO = MyBase.Columns("ANIO")
            Me.columnMES = MyBase.Columns("MES")
            Me.columnLIQUIDACION = MyBase.Columns("LIQUIDACION")
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnCOPIA = MyBase.Columns("COPIA")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As REGISTROSDataTable = CType(MyBase.Clone, REGISTROSDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New REGISTROSDataTable()
        End Function

        Public Function NewREGISTROSRow() As REGISTROSRow
            Return CType(Me.NewRow, REGISTROSRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New REGISTROSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(REGISTROSRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent REGISTROSRowChanged(Me, New REGISTROSRowChangeEvent(CType(e.Row, REGISTROSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent REGISTROSRowChanging(Me, New REGISTROSRowChangeEvent(CType(e.Row, REGISTROSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent REGISTROSRowDeleted(Me, New REGISTROSRowChangeEvent(CType(e.Row, REGISTROSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent REGISTROSRowDeleting(Me, New REGISTROSRowChangeEvent(CType(e.Row, REGISTROSRow), e.Action))
        End Sub

    End Class

    Partial Public Class REGISTROSRow
        Inherits Global.System.Data.DataRow

        Private tableREGISTROS As REGISTROSDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableREGISTROS = CType(Me.Table, REGISTROSDataTable)
        End Sub

        Public Property REGISTRO_CUIT() As Integer
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS.REGISTRO_CUITColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REGISTRO_CUIT' de la tabla 'REGISTROS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS.REGISTRO_CUITColumn) = value
            End Set
        End Property

        Public Property ANIO() As Integer
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS.ANIOColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ANIO' de la tabla 'REGISTROS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS.ANIOColumn) = value
            End Set
        End Property

        Public Property MES() As Integer
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS.MESColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'MES' de la tabla 'REGISTROS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS.MESColumn) = value
            End Set
        End Property

        Public Property LIQUIDACION() As Integer
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS.LIQUIDACIONColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'LIQUIDACION' de la tabla 'REGISTROS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS.LIQUIDACIONColumn) = value
            End Set
        End Property

        Public Property LEGAJO() As Long
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS.LEGAJOColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'LEGAJO' de la tabla 'REGISTROS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS.LEGAJOColumn) = value
            End Set
        End Property

        Public Property COPIA() As Integer
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS.COPIAColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'COPIA' de la tabla 'REGISTROS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS.COPIAColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub REGISTROSRowChangeEventHandler(ByVal sender As Object, ByVal e As REGISTROSRowChangeEvent)

    Public Class REGISTROSRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As REGISTROSRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As REGISTROSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As REGISTROSRow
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
