Option Strict Off
Option Explicit On

' Typed DataSet of the payroll listing that uses it, with the tables and columns its code reads and writes.
Partial Public Class DataSetSJ_Listados_movimientos_ddjj_uocra
    Inherits Global.System.Data.DataSet

    Private tableDDJJ_UOCRA As DDJJ_UOCRADataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "DataSetSJ_Listados_movimientos_ddjj_uocra"
        Me.tableDDJJ_UOCRA = New DDJJ_UOCRADataTable()
        MyBase.Tables.Add(Me.tableDDJJ_UOCRA)
        Me.EndInit()
    End Sub

    Public ReadOnly Property DDJJ_UOCRA() As DDJJ_UOCRADataTable
        Get
            Return Me.tableDDJJ_UOCRA
        End Get
    End Property

    Partial Public Class DDJJ_UOCRADataTable
        Inherits Global.System.Data.TypedTableBase(Of DDJJ_UOCRARow)

        Private columnRENGLON As Global.System.Data.DataColumn
        Private columnLEGAJO As Global.System.Data.DataColumn
        Private columnNOMBRE As Global.System.Data.DataColumn
        Private columnCUIL As Global.System.Data.DataColumn
        Private columnUOCRA_AFILIADO As Global.System.Data.DataColumn
        Private columnBRUTO_SINDICAL As Global.System.Data.DataColumn
        Private columnBRUTO_FCL As Global.System.Data.DataColumn
        Private columnFECHA_INGRESO As Global.System.Data.DataColumn
        Private columnFECHA_EGRESO As Global.System.Data.DataColumn
        Private columnCP As Global.System.Data.DataColumn
        Private columnUOCRA_CONVENIO As Global.System.Data.DataColumn
        Private columnUOCRA_CATEGORIA As Global.System.Data.DataColumn
        Private columnUOCRA_ADMIN_PUBLICA As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "DDJJ_UOCRA"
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

        Public ReadOnly Property UOCRA_AFILIADOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUOCRA_AFILIADO
            End Get
        End Property

        Public ReadOnly Property BRUTO_SINDICALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBRUTO_SINDICAL
            End Get
        End Property

        Public ReadOnly Property BRUTO_FCLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBRUTO_FCL
            End Get
        End Property

        Public ReadOnly Property FECHA_INGRESOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHA_INGRESO
            End Get
        End Property

        Public ReadOnly Property FECHA_EGRESOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHA_EGRESO
            End Get
        End Property

        Public ReadOnly Property CPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCP
            End Get
        End Property

        Public ReadOnly Property UOCRA_CONVENIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUOCRA_CONVENIO
            End Get
        End Property

        Public ReadOnly Property UOCRA_CATEGORIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUOCRA_CATEGORIA
            End Get
        End Property

        Public ReadOnly Property UOCRA_ADMIN_PUBLICAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUOCRA_ADMIN_PUBLICA
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As DDJJ_UOCRARow
            Get
                Return CType(Me.Rows(index), DDJJ_UOCRARow)
            End Get
        End Property

        Public Event DDJJ_UOCRARowChanging As DDJJ_UOCRARowChangeEventHandler
        Public Event DDJJ_UOCRARowChanged As DDJJ_UOCRARowChangeEventHandler
        Public Event DDJJ_UOCRARowDeleting As DDJJ_UOCRARowChangeEventHandler
        Public Event DDJJ_UOCRARowDeleted As DDJJ_UOCRARowChangeEventHandler

        Public Overloads Sub AddDDJJ_UOCRARow(ByVal row As DDJJ_UOCRARow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnRENGLON = New Global.System.Data.DataColumn("RENGLON", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRENGLON)
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnCUIL = New Global.System.Data.DataColumn("CUIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUIL)
            Me.columnUOCRA_AFILIADO = New Global.System.Data.DataColumn("UOCRA_AFILIADO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUOCRA_AFILIADO)
            Me.columnBRUTO_SINDICAL = New Global.System.Data.DataColumn("BRUTO_SINDICAL", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBRUTO_SINDICAL)
            Me.columnBRUTO_FCL = New Global.System.Data.DataColumn("BRUTO_FCL", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBRUTO_FCL)
            Me.columnFECHA_INGRESO = New Global.System.Data.DataColumn("FECHA_INGRESO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFECHA_INGRESO)
            Me.columnFECHA_EGRESO = New Global.System.Data.DataColumn("FECHA_EGRESO", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFECHA_EGRESO)
            Me.columnCP = New Global.System.Data.DataColumn("CP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCP)
            Me.columnUOCRA_CONVENIO = New Global.System.Data.DataColumn("UOCRA_CONVENIO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUOCRA_CONVENIO)
            Me.columnUOCRA_CATEGORIA = New Global.System.Data.DataColumn("UOCRA_CATEGORIA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUOCRA_CATEGORIA)
            Me.columnUOCRA_ADMIN_PUBLICA = New Global.System.Data.DataColumn("UOCRA_ADMIN_PUBLICA", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUOCRA_ADMIN_PUBLICA)
        End Sub

        Friend Sub InitVars()
            Me.columnRENGLON = MyBase.Columns("RENGLON")
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnCUIL = MyBase.Columns("CUIL")
            Me.columnUOCRA_AFILIADO = MyBase.Columns("UOCRA_AFILIADO")
            Me.columnBRUTO_SINDICAL = MyBase.Columns("BRUTO_SINDICAL")
            Me.columnBRUTO_FCL = MyBase.Columns("BRUTO_FCL")
            Me.columnFECHA_INGRESO = MyBase.Columns("FECHA_INGRESO")
            Me.columnFECHA_EGRESO = MyBase.Columns("FECHA_EGRESO")
            Me.columnCP = MyBase.Columns("CP")
            Me.columnUOCRA_CONVENIO = MyBase.Columns("UOCRA_CONVENIO")
            Me.columnUOCRA_CATEGORIA = MyBase.Columns("UOCRA_CATEGORIA")
            Me.columnUOCRA_ADMIN_PUBLICA = MyBase.Columns("UOCRA_ADMIN_PUBLICA")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DDJJ_UOCRADataTable = CType(MyBase.Clone, DDJJ_UOCRADataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DDJJ_UOCRADataTable()
        End Function

        Public Function NewDDJJ_UOCRARow() As DDJJ_UOCRARow
            Return CType(Me.NewRow, DDJJ_UOCRARow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DDJJ_UOCRARow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DDJJ_UOCRARow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent DDJJ_UOCRARowChanged(Me, New DDJJ_UOCRARowChangeEvent(CType(e.Row, DDJJ_UOCRARow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DDJJ_UOCRARowChanging(Me, New DDJJ_UOCRARowChangeEvent(CType(e.Row, DDJJ_UOCRARow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent DDJJ_UOCRARowDeleted(Me, New DDJJ_UOCRARowChangeEvent(CType(e.Row, DDJJ_UOCRARow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent DDJJ_UOCRARowDeleting(Me, New DDJJ_UOCRARowChangeEvent(CType(e.Row, DDJJ_UOCRARow), e.Action))
        End Sub

    End Class

    Partial Public Class DDJJ_UOCRARow
        Inherits Global.System.Data.DataRow

        Private tableDDJJ_UOCRA As DDJJ_UOCRADataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDDJJ_UOCRA = CType(Me.Table, DDJJ_UOCRADataTable)
        End Sub

        Public Property RENGLON() As Integer
            Get
                Try
                    Return CType(Me(Me.tableDDJJ_UOCRA.RENGLONColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'RENGLON' de la tabla 'DDJJ_UOCRA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDDJJ_UOCRA.RENGLONColumn) = value
            End Set
        End Property

        Public Property LEGAJO() As Long
            Get
                Try
                    Return CType(Me(Me.tableDDJJ_UOCRA.LEGAJOColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'LEGAJO' de la tabla 'DDJJ_UOCRA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDDJJ_UOCRA.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Try
                    Return CType(Me(Me.tableDDJJ_UOCRA.NOMBREColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NOMBRE' de la tabla 'DDJJ_UOCRA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDDJJ_UOCRA.NOMBREColumn) = value
            End Set
        End Property

        Public Property CUIL() As String
            Get
                Try
                    Return CType(Me(Me.tableDDJJ_UOCRA.CUILColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CUIL' de la tabla 'DDJJ_UOCRA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDDJJ_UOCRA.CUILColumn) = value
            End Set
        End Property

        Public Property UOCRA_AFILIADO() As String
            Get
                Try
                    Return CType(Me(Me.tableDDJJ_UOCRA.UOCRA_AFILIADOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'UOCRA_AFILIADO' de la tabla 'DDJJ_UOCRA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDDJJ_UOCRA.UOCRA_AFILIADOColumn) = value
            End Set
        End Property

        Public Property BRUTO_SINDICAL() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableDDJJ_UOCRA.BRUTO_SINDICALColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'BRUTO_SINDICAL' de la tabla 'DDJJ_UOCRA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDDJJ_UOCRA.BRUTO_SINDICALColumn) = value
            End Set
        End Property

        Public Property BRUTO_FCL() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableDDJJ_UOCRA.BRUTO_FCLColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'BRUTO_FCL' de la tabla 'DDJJ_UOCRA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDDJJ_UOCRA.BRUTO_FCLColumn) = value
            End Set
        End Property

        Public Property FECHA_INGRESO() As Date
            Get
                Try
                    Return CType(Me(Me.tableDDJJ_UOCRA.FECHA_INGRESOColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'FECHA_INGRESO' de la tabla 'DDJJ_UOCRA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDDJJ_UOCRA.FECHA_INGRESOColumn) = value
            End Set
        End Property

        Public Property FECHA_EGRESO() As Object
            Get
                Try
                    Return CType(Me(Me.tableDDJJ_UOCRA.FECHA_EGRESOColumn), Object)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'FECHA_EGRESO' de la tabla 'DDJJ_UOCRA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDDJJ_UOCRA.FECHA_EGRESOColumn) = value
            End Set
        End Property

        Public Property CP() As String
            Get
                Try
                    Return CType(Me(Me.tableDDJJ_UOCRA.CPColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CP' de la tabla 'DDJJ_UOCRA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDDJJ_UOCRA.CPColumn) = value
            End Set
        End Property

        Public Property UOCRA_CONVENIO() As Integer
            Get
                Try
                    Return CType(Me(Me.tableDDJJ_UOCRA.UOCRA_CONVENIOColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'UOCRA_CONVENIO' de la tabla 'DDJJ_UOCRA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDDJJ_UOCRA.UOCRA_CONVENIOColumn) = value
            End Set
        End Property

        Public Property UOCRA_CATEGORIA() As Integer
            Get
                Try
                    Return CType(Me(Me.tableDDJJ_UOCRA.UOCRA_CATEGORIAColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'UOCRA_CATEGORIA' de la tabla 'DDJJ_UOCRA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDDJJ_UOCRA.UOCRA_CATEGORIAColumn) = value
            End Set
        End Property

        Public Property UOCRA_ADMIN_PUBLICA() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableDDJJ_UOCRA.UOCRA_ADMIN_PUBLICAColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'UOCRA_ADMIN_PUBLICA' de la tabla 'DDJJ_UOCRA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDDJJ_UOCRA.UOCRA_ADMIN_PUBLICAColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub DDJJ_UOCRARowChangeEventHandler(ByVal sender As Object, ByVal e As DDJJ_UOCRARowChangeEvent)

    Public Class DDJJ_UOCRARowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As DDJJ_UOCRARow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As DDJJ_UOCRARow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As DDJJ_UOCRARow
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
