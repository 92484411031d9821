Option Strict Off
Option Explicit On

' Typed DataSet of the payroll listing that uses it, with the tables and columns its code reads and writes.
Partial Public Class DataSetListadosExportarExcel
    Inherits Global.System.Data.DataSet

    Private tableEXCEL As EXCELDataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "DataSetListadosExportarExcel"
        Me.tableEXCEL = New EXCELDataTable()
        MyBase.Tables.Add(Me.tableEXCEL)
        Me.EndInit()
    End Sub

    Public ReadOnly Property EXCEL() As EXCELDataTable
        Get
            Return Me.tableEXCEL
        End Get
    End Property

    Partial Public Class EXCELDataTable
        Inherits Global.System.Data.TypedTableBase(Of EXCELRow)

        Private columnCAMPO As Global.System.Data.DataColumn
        Private columnLEYENDA As Global.System.Data.DataColumn
        Private columnALINEADO As Global.System.Data.DataColumn
        Private columnTOTALIZA As Global.System.Data.DataColumn
        Private columnFORMATO As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "EXCEL"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public ReadOnly Property CAMPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCAMPO
            End Get
        End Property

        Public ReadOnly Property LEYENDAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLEYENDA
            End Get
        End Property

        Public ReadOnly Property ALINEADOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnALINEADO
            End Get
        End Property

        Public ReadOnly Property TOTALIZAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALIZA
            End Get
        End Property

        Public ReadOnly Property FORMATOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFORMATO
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As EXCELRow
            Get
                Return CType(Me.Rows(index), EXCELRow)
            End Get
        End Property

        Public Event EXCELRowChanging As EXCELRowChangeEventHandler
        Public Event EXCELRowChanged As EXCELRowChangeEventHandler
        Public Event EXCELRowDeleting As EXCELRowChangeEventHandler
        Public Event EXCELRowDeleted As EXCELRowChangeEventHandler

        Public Overloads Sub AddEXCELRow(ByVal row As EXCELRow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnCAMPO = New Global.System.Data.DataColumn("CAMPO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCAMPO)
            Me.columnLEYENDA = New Global.System.Data.DataColumn("LEYENDA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEYENDA)
            Me.columnALINEADO = New Global.System.Data.DataColumn("ALINEADO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnALINEADO)
            Me.columnTOTALIZA = New Global.System.Data.DataColumn("TOTALIZA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALIZA)
            Me.columnFORMATO = New Global.System.Data.DataColumn("FORMATO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFORMATO)
        End Sub

        Friend Sub InitVars()
            Me.columnCAMPO = MyBase.Columns("CAMPO")
            Me.columnLEYENDA = MyBase.Columns("LEYENDA")
            Me.columnALINEADO = MyBase.Columns("ALINEADO")
            Me.columnTOTALIZA = MyBase.Columns("TOTALIZA")
            Me.columnFORMATO = MyBase.Columns("FORMATO")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As EXCELDataTable = CType(MyBase.Clone, EXCELDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New EXCELDataTable()
        End Function

        Public Function NewEXCELRow() As EXCELRow
            Return CType(Me.NewRow, EXCELRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New EXCELRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(EXCELRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent EXCELRowChanged(Me, New EXCELRowChangeEvent(CType(e.Row, EXCELRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent EXCELRowChanging(Me, New EXCELRowChangeEvent(CType(e.Row, EXCELRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent EXCELRowDeleted(Me, New EXCELRowChangeEvent(CType(e.Row, EXCELRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent EXCELRowDeleting(Me, New EXCELRowChangeEvent(CType(e.Row, EXCELRow), e.Action))
        End Sub

    End Class

    Partial Public Class EXCELRow
        Inherits Global.System.Data.DataRow

        Private tableEXCEL As EXCELDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableEXCEL = CType(Me.Table, EXCELDataTable)
        End Sub

        Public Property CAMPO() As String
            Get
                Try
                    Return CType(Me(Me.tableEXCEL.CAMPOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CAMPO' de la tabla 'EXCEL' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEXCEL.CAMPOColumn) = value
            End Set
        End Property

        Public Property LEYENDA() As String
            Get
                Try
                    Return CType(Me(Me.tableEXCEL.LEYENDAColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'LEYENDA' de la tabla 'EXCEL' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEXCEL.LEYENDAColumn) = value
            End Set
        End Property

        Public Property ALINEADO() As String
            Get
                Try
                    Return CType(Me(Me.tableEXCEL.ALINEADOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ALINEADO' de la tabla 'EXCEL' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEXCEL.ALINEADOColumn) = value
            End Set
        End Property

        Public Property TOTALIZA() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableEXCEL.TOTALIZAColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TOTALIZA' de la tabla 'EXCEL' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEXCEL.TOTALIZAColumn) = value
            End Set
        End Property

        Public Property FORMATO() As String
            Get
                Try
                    Return CType(Me(Me.tableEXCEL.FORMATOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'FORMATO' de la tabla 'EXCEL' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEXCEL.FORMATOColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub EXCELRowChangeEventHandler(ByVal sender As Object, ByVal e As EXCELRowChangeEvent)

    Public Class EXCELRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As EXCELRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As EXCELRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As EXCELRow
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
