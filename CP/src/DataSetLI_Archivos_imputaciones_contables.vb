''' <summary>
''' The accounting imputation of each voucher and withholding type (LI_TABLA_IMPUTACIONES_CONTABLES joined to LI_TIPOS_IMPUTACION_CONTABLE), one grid each.
''' </summary>
Partial Public Class DataSetLI_Archivos_imputaciones_contables
    Inherits DataSet

    ''' <summary>
    ''' Each table is stored in a field as it is built, so the four properties return it without a
    ''' lookup by name.
    ''' </summary>
    Private tableVENTAS As VENTASDataTable
    Private tableCOMPRAS As COMPRASDataTable
    Private tableRETENCIONES_SUFRIDAS As RETENCIONES_SUFRIDASDataTable
    Private tableRETENCIONES_PRACTICADAS As RETENCIONES_PRACTICADASDataTable

    ''' <summary>
    ''' Builds VENTAS, COMPRAS, RETENCIONES_SUFRIDAS and RETENCIONES_PRACTICADAS in that order. They
    ''' have no relation to one another, and each declares its own copy of the same four columns.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetLI_Archivos_imputaciones_contables"
        Me.tableVENTAS = New VENTASDataTable()
        Me.Tables.Add(Me.tableVENTAS)
        Me.tableCOMPRAS = New COMPRASDataTable()
        Me.Tables.Add(Me.tableCOMPRAS)
        Me.tableRETENCIONES_SUFRIDAS = New RETENCIONES_SUFRIDASDataTable()
        Me.Tables.Add(Me.tableRETENCIONES_SUFRIDAS)
        Me.tableRETENCIONES_PRACTICADAS = New RETENCIONES_PRACTICADASDataTable()
        Me.Tables.Add(Me.tableRETENCIONES_PRACTICADAS)
    End Sub

    Public ReadOnly Property VENTAS() As VENTASDataTable
        Get
            ' Returns the field set in the constructor, not a search of Tables.
            Return Me.tableVENTAS
        End Get
    End Property

    Public ReadOnly Property COMPRAS() As COMPRASDataTable
        Get
            Return Me.tableCOMPRAS
        End Get
    End Property

    Public ReadOnly Property RETENCIONES_SUFRIDAS() As RETENCIONES_SUFRIDASDataTable
        Get
            Return Me.tableRETENCIONES_SUFRIDAS
        End Get
    End Property

    Public ReadOnly Property RETENCIONES_PRACTICADAS() As RETENCIONES_PRACTICADASDataTable
        Get
            Return Me.tableRETENCIONES_PRACTICADAS
        End Get
    End Property

    Partial Public Class VENTASDataTable
        Inherits TypedTableBase(Of VENTASRow)

        Public Sub New()
            MyBase.New()
            ' No key is set on TIPO, so the same type can appear twice in VENTAS.
            Me.TableName = "VENTAS"
            ' TIPO is a Byte, so it ranges from 0 to 255. Converting 300 to Byte throws
            ' OverflowException before the setter runs.
            Me.Columns.Add("TIPO", GetType(Byte))
            Me.Columns.Add("DESCRIPCION_TIPO", GetType(String))
            ' CODIGO_IMPUTACION is free text. Nothing in this table checks it against an account
            ' list.
            Me.Columns.Add("CODIGO_IMPUTACION", GetType(String))
            Me.Columns.Add("COMENTARIOS_TIPO", GetType(String))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                ' Includes rows marked Deleted until AcceptChanges.
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As VENTASRow
            Get
                ' The index is zero-based. Out-of-range values throw from the DataRowCollection.
                Return CType(Me.Rows(index), VENTASRow)
            End Get
        End Property

        Public Function NewVENTASRow() As VENTASRow
            ' The row is detached until AddVENTASRow adds it.
            Return CType(Me.NewRow(), VENTASRow)
        End Function

        Public Sub AddVENTASRow(ByVal row As VENTASRow)
            ' Rows.Add throws ArgumentException if the row already belongs to a table.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            ' Clone and Copy call this, so a copy of VENTAS is still a VENTASDataTable.
            Return New VENTASDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' NewRow produces VENTASRow through this override, which the casts in Item and
            ' NewVENTASRow rely on.
            Return New VENTASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(VENTASRow)
        End Function
    End Class

    Partial Public Class VENTASRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property TIPO() As Byte
            Get
                ' A DBNull TIPO throws InvalidCastException, since CType cannot turn DBNull into
                ' Byte.
                Return CType(Me("TIPO"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("TIPO") = value
            End Set
        End Property

        Public Property DESCRIPCION_TIPO() As String
            Get
                ' CType on a DBNull String column throws InvalidCastException rather than
                ' returning Nothing.
                Return CType(Me("DESCRIPCION_TIPO"), String)
            End Get
            Set(ByVal value As String)
                Me("DESCRIPCION_TIPO") = value
            End Set
        End Property

        Public Property CODIGO_IMPUTACION() As String
            Get
                Return CType(Me("CODIGO_IMPUTACION"), String)
            End Get
            Set(ByVal value As String)
                Me("CODIGO_IMPUTACION") = value
            End Set
        End Property

        Public Property COMENTARIOS_TIPO() As String
            Get
                Return CType(Me("COMENTARIOS_TIPO"), String)
            End Get
            Set(ByVal value As String)
                Me("COMENTARIOS_TIPO") = value
            End Set
        End Property
    End Class

    Partial Public Class COMPRASDataTable
        Inherits TypedTableBase(Of COMPRASRow)

        Public Sub New()
            MyBase.New()
            ' Has the same columns as VENTAS but is a separate class. AddCOMPRASRow takes only a
            ' COMPRASRow, so moving a line between tables means copying its values into a row made
            ' by the target table.
            Me.TableName = "COMPRAS"
            Me.Columns.Add("TIPO", GetType(Byte))
            Me.Columns.Add("DESCRIPCION_TIPO", GetType(String))
            Me.Columns.Add("CODIGO_IMPUTACION", GetType(String))
            Me.Columns.Add("COMENTARIOS_TIPO", GetType(String))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                ' Counts rows marked Deleted until AcceptChanges removes them.
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As COMPRASRow
            Get
                Return CType(Me.Rows(index), COMPRASRow)
            End Get
        End Property

        Public Function NewCOMPRASRow() As COMPRASRow
            ' The new row holds DBNull in all four columns until set.
            Return CType(Me.NewRow(), COMPRASRow)
        End Function

        Public Sub AddCOMPRASRow(ByVal row As COMPRASRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            ' Keeps the typed class through Clone and Copy.
            Return New COMPRASDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New COMPRASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(COMPRASRow)
        End Function
    End Class

    Partial Public Class COMPRASRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property TIPO() As Byte
            Get
                ' Throws InvalidCastException while TIPO is still DBNull.
                Return CType(Me("TIPO"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("TIPO") = value
            End Set
        End Property

        Public Property DESCRIPCION_TIPO() As String
            Get
                Return CType(Me("DESCRIPCION_TIPO"), String)
            End Get
            Set(ByVal value As String)
                Me("DESCRIPCION_TIPO") = value
            End Set
        End Property

        Public Property CODIGO_IMPUTACION() As String
            Get
                ' An unset code throws on read instead of returning Nothing.
                Return CType(Me("CODIGO_IMPUTACION"), String)
            End Get
            Set(ByVal value As String)
                Me("CODIGO_IMPUTACION") = value
            End Set
        End Property

        Public Property COMENTARIOS_TIPO() As String
            Get
                Return CType(Me("COMENTARIOS_TIPO"), String)
            End Get
            Set(ByVal value As String)
                Me("COMENTARIOS_TIPO") = value
            End Set
        End Property
    End Class

    Partial Public Class RETENCIONES_SUFRIDASDataTable
        Inherits TypedTableBase(Of RETENCIONES_SUFRIDASRow)

        Public Sub New()
            MyBase.New()
            ' Has the same four columns as VENTAS and COMPRAS, with no key on TIPO.
            Me.TableName = "RETENCIONES_SUFRIDAS"
            Me.Columns.Add("TIPO", GetType(Byte))
            Me.Columns.Add("DESCRIPCION_TIPO", GetType(String))
            ' The code is stored as given. No format or length is checked here.
            Me.Columns.Add("CODIGO_IMPUTACION", GetType(String))
            Me.Columns.Add("COMENTARIOS_TIPO", GetType(String))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As RETENCIONES_SUFRIDASRow
            Get
                ' Out-of-range indexes throw from the DataRowCollection.
                Return CType(Me.Rows(index), RETENCIONES_SUFRIDASRow)
            End Get
        End Property

        Public Function NewRETENCIONES_SUFRIDASRow() As RETENCIONES_SUFRIDASRow
            Return CType(Me.NewRow(), RETENCIONES_SUFRIDASRow)
        End Function

        Public Sub AddRETENCIONES_SUFRIDASRow(ByVal row As RETENCIONES_SUFRIDASRow)
            ' Throws ArgumentException if the row already belongs to a table.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            Return New RETENCIONES_SUFRIDASDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Lets NewRow return RETENCIONES_SUFRIDASRow so that the cast in
            ' NewRETENCIONES_SUFRIDASRow holds.
            Return New RETENCIONES_SUFRIDASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(RETENCIONES_SUFRIDASRow)
        End Function
    End Class

    Partial Public Class RETENCIONES_SUFRIDASRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property TIPO() As Byte
            Get
                ' Reading TIPO before it is set throws InvalidCastException.
                Return CType(Me("TIPO"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("TIPO") = value
            End Set
        End Property

        Public Property DESCRIPCION_TIPO() As String
            Get
                Return CType(Me("DESCRIPCION_TIPO"), String)
            End Get
            Set(ByVal value As String)
                Me("DESCRIPCION_TIPO") = value
            End Set
        End Property

        Public Property CODIGO_IMPUTACION() As String
            Get
                Return CType(Me("CODIGO_IMPUTACION"), String)
            End Get
            Set(ByVal value As String)
                Me("CODIGO_IMPUTACION") = value
            End Set
        End Property

        Public Property COMENTARIOS_TIPO() As String
            Get
                ' COMENTARIOS_TIPO also throws on read while it holds DBNull.
                Return CType(Me("COMENTARIOS_TIPO"), String)
            End Get
            Set(ByVal value As String)
                Me("COMENTARIOS_TIPO") = value
            End Set
        End Property
    End Class

    Partial Public Class RETENCIONES_PRACTICADASDataTable
        Inherits TypedTableBase(Of RETENCIONES_PRACTICADASRow)

        Public Sub New()
            MyBase.New()
            ' Has the last of the four identical column layouts. Adding a column to one of these
            ' tables does not change the other three.
            Me.TableName = "RETENCIONES_PRACTICADAS"
            ' Byte again, so type numbers above 255 cannot be stored.
            Me.Columns.Add("TIPO", GetType(Byte))
            Me.Columns.Add("DESCRIPCION_TIPO", GetType(String))
            Me.Columns.Add("CODIGO_IMPUTACION", GetType(String))
            Me.Columns.Add("COMENTARIOS_TIPO", GetType(String))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                ' Rows marked Deleted are counted until AcceptChanges.
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As RETENCIONES_PRACTICADASRow
            Get
                Return CType(Me.Rows(index), RETENCIONES_PRACTICADASRow)
            End Get
        End Property

        Public Function NewRETENCIONES_PRACTICADASRow() As RETENCIONES_PRACTICADASRow
            ' The row is detached until AddRETENCIONES_PRACTICADASRow adds it.
            Return CType(Me.NewRow(), RETENCIONES_PRACTICADASRow)
        End Function

        Public Sub AddRETENCIONES_PRACTICADASRow(ByVal row As RETENCIONES_PRACTICADASRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            ' Clone and Copy return a RETENCIONES_PRACTICADASDataTable through this override.
            Return New RETENCIONES_PRACTICADASDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New RETENCIONES_PRACTICADASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            ' Arrays of rows built by the table use this element type.
            Return GetType(RETENCIONES_PRACTICADASRow)
        End Function
    End Class

    Partial Public Class RETENCIONES_PRACTICADASRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property TIPO() As Byte
            Get
                ' CType to Byte throws InvalidCastException on DBNull.
                Return CType(Me("TIPO"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("TIPO") = value
            End Set
        End Property

        Public Property DESCRIPCION_TIPO() As String
            Get
                Return CType(Me("DESCRIPCION_TIPO"), String)
            End Get
            Set(ByVal value As String)
                Me("DESCRIPCION_TIPO") = value
            End Set
        End Property

        Public Property CODIGO_IMPUTACION() As String
            Get
                ' An unset CODIGO_IMPUTACION throws InvalidCastException rather than returning
                ' Nothing.
                Return CType(Me("CODIGO_IMPUTACION"), String)
            End Get
            Set(ByVal value As String)
                Me("CODIGO_IMPUTACION") = value
            End Set
        End Property

        Public Property COMENTARIOS_TIPO() As String
            Get
                ' Reading an unset comment also throws. Callers can test
                ' IsNull("COMENTARIOS_TIPO") first.
                Return CType(Me("COMENTARIOS_TIPO"), String)
            End Get
            Set(ByVal value As String)
                Me("COMENTARIOS_TIPO") = value
            End Set
        End Property
    End Class
End Class
