''' <summary>
''' Items and taxes of the purchase invoice being edited in frmMovimientos_compras_facturas_grabar (rows of LI_COMPRAS_FACTURAS_ITEMS and _IMPUESTOS plus the descriptions shown in the grids).
''' </summary>
Partial Public Class DataSetLI_Movimientos_compras_facturas
    Inherits DataSet

    ''' <summary>
    ''' Created once in the constructor and returned by ITEMS; holds the invoice lines keyed by
    ''' RENGLON.
    ''' </summary>
    Private tableITEMS As ITEMSDataTable
    ''' <summary>
    ''' Holds the taxes, keyed by their own RENGLON. The two keys are separate and no DataRelation
    ''' links the tables, so RENGLON 1 here does not refer to RENGLON 1 in ITEMS.
    ''' </summary>
    Private tableCOMPRAS_FACTURAS_IMPUESTOS As COMPRAS_FACTURAS_IMPUESTOSDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetLI_Movimientos_compras_facturas"
        Me.tableITEMS = New ITEMSDataTable()
        ' Tables(0) is ITEMS and Tables(1) is COMPRAS_FACTURAS_IMPUESTOS for code that reaches
        ' them by index.
        Me.Tables.Add(Me.tableITEMS)
        Me.tableCOMPRAS_FACTURAS_IMPUESTOS = New COMPRAS_FACTURAS_IMPUESTOSDataTable()
        Me.Tables.Add(Me.tableCOMPRAS_FACTURAS_IMPUESTOS)
    End Sub

    Public ReadOnly Property ITEMS() As ITEMSDataTable
        Get
            Return Me.tableITEMS
        End Get
    End Property

    Public ReadOnly Property COMPRAS_FACTURAS_IMPUESTOS() As COMPRAS_FACTURAS_IMPUESTOSDataTable
        Get
            Return Me.tableCOMPRAS_FACTURAS_IMPUESTOS
        End Get
    End Property

    Partial Public Class ITEMSDataTable
        Inherits TypedTableBase(Of ITEMSRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "ITEMS"
            Me.Columns.Add("RENGLON", GetType(Short))
            Me.Columns.Add("CODIGO", GetType(String))
            Me.Columns.Add("DESCRIPCION", GetType(String))
            ' The type code and its description are stored side by side. Nothing here keeps
            ' DESCRIPCION_TIPO_PORCENTAJE_IVA or PORCENTAJE_IVA in step with TIPO_PORCENTAJE_IVA,
            ' so whoever changes one must set the others.
            Me.Columns.Add("TIPO_PORCENTAJE_IVA", GetType(Byte))
            Me.Columns.Add("DESCRIPCION_TIPO_PORCENTAJE_IVA", GetType(String))
            Me.Columns.Add("PORCENTAJE_IVA", GetType(Single))
            ' The amount columns are independent Decimal cells. IMPORTE_IVA_COMPUTABLE and
            ' IMPORTE_TOTAL are not computed from the others here, so code that edits an amount
            ' must update them too.
            Me.Columns.Add("IMPORTE_GRAVADO", GetType(Decimal))
            Me.Columns.Add("IMPORTE_NO_GRAVADO", GetType(Decimal))
            Me.Columns.Add("IMPORTE_EXENTO", GetType(Decimal))
            Me.Columns.Add("IMPORTE_IVA", GetType(Decimal))
            Me.Columns.Add("IMPORTE_IVA_COMPUTABLE", GetType(Decimal))
            Me.Columns.Add("IMPORTE_TOTAL", GetType(Decimal))
            Me.Columns.Add("TIPO_CREDITO_FISCAL_IVA", GetType(Byte))
            ' The key makes RENGLON unique and non-null. Adding a second row with RENGLON 2 throws
            ' ConstraintException, and adding one with RENGLON unset throws
            ' NoNullAllowedException. FindByRENGLON searches this key.
            Me.PrimaryKey = New DataColumn() {Me.Columns("RENGLON")}
        End Sub

        ''' <summary>
        ''' Rows.Count includes rows marked Deleted, so a line deleted after AcceptChanges still
        ''' counts and can still be reached through Item.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Index is a position, not a RENGLON: Item(0) is the first row in the collection, which
        ''' need not be RENGLON 1 after deletions or out-of-order adds.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As ITEMSRow
            Get
                Return CType(Me.Rows(index), ITEMSRow)
            End Get
        End Property

        ''' <summary>
        ''' Returns a detached ITEMSRow with every cell DBNull. Set RENGLON to an unused value
        ''' before AddITEMSRow, or the key rejects the row.
        ''' </summary>
        Public Function NewITEMSRow() As ITEMSRow
            Return CType(Me.NewRow(), ITEMSRow)
        End Function

        ''' <summary>
        ''' The key is checked here, so a duplicate or missing RENGLON fails at this call rather
        ''' than when the row was built.
        ''' </summary>
        Public Sub AddITEMSRow(ByVal row As ITEMSRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Looks up through the primary key and returns Nothing when no row has that RENGLON.
        ''' FindByRENGLON(3) gives the row whose RENGLON is 3, wherever it sits in the collection.
        ''' </summary>
        Public Function FindByRENGLON(ByVal RENGLON As Short) As ITEMSRow
            Return CType(Me.Rows.Find(New Object() {RENGLON}), ITEMSRow)
        End Function

        ''' <summary>
        ''' Clone and Copy create their table through this override, so the copy is an
        ''' ITEMSDataTable with the typed accessors.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New ITEMSDataTable()
        End Function

        ''' <summary>
        ''' Makes NewRow and loaded rows ITEMSRow; the cast in NewITEMSRow depends on it.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ITEMSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(ITEMSRow)
        End Function
    End Class

    Partial Public Class ITEMSRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property RENGLON() As Short
            Get
                ' Throws InvalidCastException on a DBNull cell, which every column of a new row
                ' holds until it is set.
                Return CType(Me("RENGLON"), Short)
            End Get
            Set(ByVal value As Short)
                Me("RENGLON") = value
            End Set
        End Property

        Public Property CODIGO() As String
            Get
                ' Converting DBNull to String throws instead of returning Nothing or an empty
                ' string, so an unset code or description cannot be read.
                Return CType(Me("CODIGO"), String)
            End Get
            Set(ByVal value As String)
                Me("CODIGO") = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Return CType(Me("DESCRIPCION"), String)
            End Get
            Set(ByVal value As String)
                Me("DESCRIPCION") = value
            End Set
        End Property

        Public Property TIPO_PORCENTAJE_IVA() As Byte
            Get
                Return CType(Me("TIPO_PORCENTAJE_IVA"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("TIPO_PORCENTAJE_IVA") = value
            End Set
        End Property

        Public Property DESCRIPCION_TIPO_PORCENTAJE_IVA() As String
            Get
                Return CType(Me("DESCRIPCION_TIPO_PORCENTAJE_IVA"), String)
            End Get
            Set(ByVal value As String)
                Me("DESCRIPCION_TIPO_PORCENTAJE_IVA") = value
            End Set
        End Property

        ''' <summary>
        ''' PORCENTAJE_IVA is Single, unlike the Decimal amounts. Not every decimal rate is exact in
        ''' it, and using it with a Decimal amount needs a conversion.
        ''' </summary>
        Public Property PORCENTAJE_IVA() As Single
            Get
                Return CType(Me("PORCENTAJE_IVA"), Single)
            End Get
            Set(ByVal value As Single)
                Me("PORCENTAJE_IVA") = value
            End Set
        End Property

        Public Property IMPORTE_GRAVADO() As Decimal
            Get
                Return CType(Me("IMPORTE_GRAVADO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_GRAVADO") = value
            End Set
        End Property

        Public Property IMPORTE_NO_GRAVADO() As Decimal
            Get
                Return CType(Me("IMPORTE_NO_GRAVADO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_NO_GRAVADO") = value
            End Set
        End Property

        Public Property IMPORTE_EXENTO() As Decimal
            Get
                Return CType(Me("IMPORTE_EXENTO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_EXENTO") = value
            End Set
        End Property

        Public Property IMPORTE_IVA() As Decimal
            Get
                Return CType(Me("IMPORTE_IVA"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_IVA") = value
            End Set
        End Property

        Public Property IMPORTE_IVA_COMPUTABLE() As Decimal
            Get
                Return CType(Me("IMPORTE_IVA_COMPUTABLE"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_IVA_COMPUTABLE") = value
            End Set
        End Property

        Public Property IMPORTE_TOTAL() As Decimal
            Get
                Return CType(Me("IMPORTE_TOTAL"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_TOTAL") = value
            End Set
        End Property

        ''' <summary>
        ''' Stored as a Byte code, so a value outside 0 to 255 fails when converted to Byte before
        ''' the setter runs.
        ''' </summary>
        Public Property TIPO_CREDITO_FISCAL_IVA() As Byte
            Get
                Return CType(Me("TIPO_CREDITO_FISCAL_IVA"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("TIPO_CREDITO_FISCAL_IVA") = value
            End Set
        End Property
    End Class

    Partial Public Class COMPRAS_FACTURAS_IMPUESTOSDataTable
        Inherits TypedTableBase(Of COMPRAS_FACTURAS_IMPUESTOSRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "COMPRAS_FACTURAS_IMPUESTOS"
            Me.Columns.Add("RENGLON", GetType(Short))
            Me.Columns.Add("TIPO", GetType(Byte))
            Me.Columns.Add("DESCRIPCION", GetType(String))
            Me.Columns.Add("IMPORTE", GetType(Decimal))
            ' The two jurisdiction columns have different types and neither is required, so a tax
            ' row may leave both as DBNull.
            Me.Columns.Add("TIPO_JURISDICCION_IIBB", GetType(Short))
            Me.Columns.Add("JURISDICCION_MUNICIPAL", GetType(String))
            ' Same key rule as ITEMS: RENGLON must be set and unique within the taxes table before
            ' AddCOMPRAS_FACTURAS_IMPUESTOSRow.
            Me.PrimaryKey = New DataColumn() {Me.Columns("RENGLON")}
        End Sub

        ''' <summary>
        ''' Also counts rows marked Deleted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As COMPRAS_FACTURAS_IMPUESTOSRow
            Get
                Return CType(Me.Rows(index), COMPRAS_FACTURAS_IMPUESTOSRow)
            End Get
        End Property

        Public Function NewCOMPRAS_FACTURAS_IMPUESTOSRow() As COMPRAS_FACTURAS_IMPUESTOSRow
            Return CType(Me.NewRow(), COMPRAS_FACTURAS_IMPUESTOSRow)
        End Function

        Public Sub AddCOMPRAS_FACTURAS_IMPUESTOSRow(ByVal row As COMPRAS_FACTURAS_IMPUESTOSRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Returns Nothing when no tax row has that RENGLON, so check the result before use.
        ''' </summary>
        Public Function FindByRENGLON(ByVal RENGLON As Short) As COMPRAS_FACTURAS_IMPUESTOSRow
            Return CType(Me.Rows.Find(New Object() {RENGLON}), COMPRAS_FACTURAS_IMPUESTOSRow)
        End Function

        ''' <summary>
        ''' Copies made by Clone or Copy stay COMPRAS_FACTURAS_IMPUESTOSDataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New COMPRAS_FACTURAS_IMPUESTOSDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New COMPRAS_FACTURAS_IMPUESTOSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(COMPRAS_FACTURAS_IMPUESTOSRow)
        End Function
    End Class

    Partial Public Class COMPRAS_FACTURAS_IMPUESTOSRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property RENGLON() As Short
            Get
                Return CType(Me("RENGLON"), Short)
            End Get
            Set(ByVal value As Short)
                Me("RENGLON") = value
            End Set
        End Property

        Public Property TIPO() As Byte
            Get
                ' Throws on DBNull, like the other typed getters here.
                Return CType(Me("TIPO"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("TIPO") = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Return CType(Me("DESCRIPCION"), String)
            End Get
            Set(ByVal value As String)
                Me("DESCRIPCION") = value
            End Set
        End Property

        Public Property IMPORTE() As Decimal
            Get
                Return CType(Me("IMPORTE"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE") = value
            End Set
        End Property

        ''' <summary>
        ''' Typed as Object rather than Short, so the cell can be read and written as DBNull.Value
        ''' without a failing cast. A set value comes back as a boxed Short, and a value that cannot
        ''' convert to Short throws ArgumentException on set.
        ''' </summary>
        Public Property TIPO_JURISDICCION_IIBB() As Object
            Get
                Return Me("TIPO_JURISDICCION_IIBB")
            End Get
            Set(ByVal value As Object)
                Me("TIPO_JURISDICCION_IIBB") = value
            End Set
        End Property

        Public Property JURISDICCION_MUNICIPAL() As String
            Get
                ' Unlike TIPO_JURISDICCION_IIBB, this getter throws when the cell is DBNull. Check
                ' IsNull("JURISDICCION_MUNICIPAL") first on rows that have no municipal
                ' jurisdiction.
                Return CType(Me("JURISDICCION_MUNICIPAL"), String)
            End Get
            Set(ByVal value As String)
                Me("JURISDICCION_MUNICIPAL") = value
            End Set
        End Property
    End Class
End Class
