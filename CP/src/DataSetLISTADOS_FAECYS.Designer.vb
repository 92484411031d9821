Option Strict Off
Option Explicit On

' Typed DataSet of the payroll listing that uses it, with the tables and columns its code reads and writes.
Partial Public Class DataSetLISTADOS_FAECYS
    Inherits Global.System.Data.DataSet

    Private tablePADRON As PADRONDataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "DataSetLISTADOS_FAECYS"
        Me.tablePADRON = New PADRONDataTable()
        MyBase.Tables.Add(Me.tablePADRON)
        Me.EndInit()
    End Sub

    Public ReadOnly Property PADRON() As PADRONDataTable
        Get
            Return Me.tablePADRON
        End Get
    End Property

    Partial Public Class PADRONDataTable
        Inherits Global.System.Data.TypedTableBase(Of PADRONRow)

        Private columnSUCURSAL As Global.System.Data.DataColumn
        Private columnLEGAJO As Global.System.Data.DataColumn
        Private columnNOMBRE As Global.System.Data.DataColumn
        Private columnAPELLIDO As Global.System.Data.DataColumn
        Private columnINGRESO As Global.System.Data.DataColumn
        Private columnCUIL As Global.System.Data.DataColumn
        Private columnCATEGORIA As Global.System.Data.DataColumn
        Private columnREMUNERACION As Global.System.Data.DataColumn
        Private columnMEDIA_JORNADA As Global.System.Data.DataColumn
        Private columnLICENCIA As Global.System.Data.DataColumn
        Private columnAFILIADO As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "PADRON"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public ReadOnly Property SUCURSALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSUCURSAL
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

        Public ReadOnly Property APELLIDOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAPELLIDO
            End Get
        End Property

        Public ReadOnly Property INGRESOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnINGRESO
            End Get
        End Property

        Public ReadOnly Property CUILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUIL
            End Get
        End Property

        Public ReadOnly Property CATEGORIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCATEGORIA
            End Get
        End Property

        Public ReadOnly Property REMUNERACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION
            End Get
        End Property

        Public ReadOnly Property MEDIA_JORNADAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMEDIA_JORNADA
            End Get
        End Property

        Public ReadOnly Property LICENCIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLICENCIA
            End Get
        End Property

        Public ReadOnly Property AFILIADOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAFILIADO
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As PADRONRow
            Get
                Return CType(Me.Rows(index), PADRONRow)
            End Get
        End Property

        Public Event PADRONRowChanging As PADRONRowChangeEventHandler
        Public Event PADRONRowChanged As PADRONRowChangeEventHandler
        Public Event PADRONRowDeleting As PADRONRowChangeEventHandler
        Public Event PADRONRowDeleted As PADRONRowChangeEventHandler

        Public Overloads Sub AddPADRONRow(ByVal row As PADRONRow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnSUCURSAL = New Global.System.Data.DataColumn("SUCURSAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUCURSAL)
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnAPELLIDO = New Global.System.Data.DataColumn("APELLIDO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAPELLIDO)
            Me.columnINGRESO = New Global.System.Data.DataColumn("INGRESO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnINGRESO)
            Me.columnCUIL = New Global.System.Data.DataColumn("CUIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUIL)
            Me.columnCATEGORIA = New Global.System.Data.DataColumn("CATEGORIA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCATEGORIA)
            Me.columnREMUNERACION = New Global.System.Data.DataColumn("REMUNERACION", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION)
            Me.columnMEDIA_JORNADA = New Global.System.Data.DataColumn("MEDIA JORNADA", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMEDIA_JORNADA)
            Me.columnLICENCIA = New Global.System.Data.DataColumn("LICENCIA", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLICENCIA)
            Me.columnAFILIADO = New Global.System.Data.DataColumn("AFILIADO", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAFILIADO)
        End Sub

        Friend Sub InitVars()
            Me.columnSUCURSAL = MyBase.Columns("SUCURSAL")
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnAPELLIDO = MyBase.Columns("APELLIDO")
            Me.columnINGRESO = MyBase.Columns("INGRESO")
            Me.columnCUIL = MyBase.Columns("CUIL")
            Me.columnCATEGORIA = MyBase.Columns("CATEGORIA")
            Me.columnREMUNERACION = MyBase.Columns("REMUNERACION")
            Me.columnMEDIA_JORNADA = MyBase.Columns("MEDIA JORNADA")
            Me.columnLICENCIA = MyBase.Columns("LICENCIA")
            Me.columnAFILIADO = MyBase.Columns("AFILIADO")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PADRONDataTable = CType(MyBase.Clone, PADRONDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PADRONDataTable()
        End Function

        Public Function NewPADRONRow() As PADRONRow
            Return CType(Me.NewRow, PADRONRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PADRONRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PADRONRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent PADRONRowChanged(Me, New PADRONRowChangeEvent(CType(e.Row, PADRONRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent PADRONRowChanging(Me, New PADRONRowChangeEvent(CType(e.Row, PADRONRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent PADRONRowDeleted(Me, New PADRONRowChangeEvent(CType(e.Row, PADRONRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent PADRONRowDeleting(Me, New PADRONRowChangeEvent(CType(e.Row, PADRONRow), e.Action))
        End Sub

    End Class

    Partial Public Class PADRONRow
        Inherits Global.System.Data.DataRow

        Private tablePADRON As PADRONDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePADRON = CType(Me.Table, PADRONDataTable)
        End Sub

        Public Property SUCURSAL() As String
            Get
                Try
                    Return CType(Me(Me.tablePADRON.SUCURSALColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'SUCURSAL' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.SUCURSALColumn) = value
            End Set
        End Property

        Public Property LEGAJO() As Long
            Get
                Try
                    Return CType(Me(Me.tablePADRON.LEGAJOColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'LEGAJO' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Try
                    Return CType(Me(Me.tablePADRON.NOMBREColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NOMBRE' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.NOMBREColumn) = value
            End Set
        End Property

        Public Property APELLIDO() As String
            Get
                Try
                    Return CType(Me(Me.tablePADRON.APELLIDOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'APELLIDO' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.APELLIDOColumn) = value
            End Set
        End Property

        Public Property INGRESO() As Date
            Get
                Try
                    Return CType(Me(Me.tablePADRON.INGRESOColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'INGRESO' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.INGRESOColumn) = value
            End Set
        End Property

        Public Property CUIL() As String
            Get
                Try
                    Return CType(Me(Me.tablePADRON.CUILColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CUIL' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.CUILColumn) = value
            End Set
        End Property

        Public Property CATEGORIA() As Integer
            Get
                Try
                    Return CType(Me(Me.tablePADRON.CATEGORIAColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CATEGORIA' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.CATEGORIAColumn) = value
            End Set
        End Property

        Public Property REMUNERACION() As Decimal
            Get
                Try
                    Return CType(Me(Me.tablePADRON.REMUNERACIONColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACIONColumn) = value
            End Set
        End Property

        Public Property MEDIA_JORNADA() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablePADRON.MEDIA_JORNADAColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'MEDIA_JORNADA' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.MEDIA_JORNADAColumn) = value
            End Set
        End Property

        Public Property LICENCIA() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablePADRON.LICENCIAColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'LICENCIA' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.LICENCIAColumn) = value
            End Set
        End Property

        Public Property AFILIADO() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablePADRON.AFILIADOColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'AFILIADO' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.AFILIADOColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub PADRONRowChangeEventHandler(ByVal sender As Object, ByVal e As PADRONRowChangeEvent)

    Public Class PADRONRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As PADRONRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As PADRONRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PADRONRow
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
