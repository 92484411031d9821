''' <summary>
''' Typed DataSet of a sales invoice's items, taxes and associated vouchers, as oLI_VENTAS_FACTURAS.INSERT/UPDATE take them (columns of LI_VENTAS_FACTURAS_ITEMS, _IMPUESTOS and _COMPROBANTES_ASOCIADOS).
''' </summary>
Partial Public Class DataSetLI_VENTAS_FACTURAS
    Inherits DataSet

    ''' <summary>
    ''' The three fields are set once in the constructor, and the properties return these same
    ''' instances, the ones held in Tables.
    ''' </summary>
    Private tableVENTAS_FACTURAS_ITEMS As VENTAS_FACTURAS_ITEMSDataTable
    Private tableVENTAS_FACTURAS_IMPUESTOS As VENTAS_FACTURAS_IMPUESTOSDataTable
    Private tableVENTAS_FACTURAS_COMPROBANTES_ASOCIADOS As VENTAS_FACTURAS_COMPROBANTES_ASOCIADOSDataTable

    Public Sub New()
        MyBase.New()
        ' This name is the root element when the DataSet is written as XML.
        Me.DataSetName = "DataSetLI_VENTAS_FACTURAS"
        Me.tableVENTAS_FACTURAS_ITEMS = New VENTAS_FACTURAS_ITEMSDataTable()
        ' Tables are added as items, then taxes, then associated vouchers, so Tables(0), Tables(1)
        ' and Tables(2) follow that order. Their names differ, as Tables.Add requires.
        Me.Tables.Add(Me.tableVENTAS_FACTURAS_ITEMS)
        Me.tableVENTAS_FACTURAS_IMPUESTOS = New VENTAS_FACTURAS_IMPUESTOSDataTable()
        Me.Tables.Add(Me.tableVENTAS_FACTURAS_IMPUESTOS)
        Me.tableVENTAS_FACTURAS_COMPROBANTES_ASOCIADOS = New VENTAS_FACTURAS_COMPROBANTES_ASOCIADOSDataTable()
        Me.Tables.Add(Me.tableVENTAS_FACTURAS_COMPROBANTES_ASOCIADOS)
    End Sub

    Public ReadOnly Property VENTAS_FACTURAS_ITEMS() As VENTAS_FACTURAS_ITEMSDataTable
        Get
            Return Me.tableVENTAS_FACTURAS_ITEMS
        End Get
    End Property

    ''' <summary>
    ''' No relation is defined between the three tables, so nothing links a tax or voucher row to an
    ''' item row.
    ''' </summary>
    Public ReadOnly Property VENTAS_FACTURAS_IMPUESTOS() As VENTAS_FACTURAS_IMPUESTOSDataTable
        Get
            Return Me.tableVENTAS_FACTURAS_IMPUESTOS
        End Get
    End Property

    Public ReadOnly Property VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS() As VENTAS_FACTURAS_COMPROBANTES_ASOCIADOSDataTable
        Get
            Return Me.tableVENTAS_FACTURAS_COMPROBANTES_ASOCIADOS
        End Get
    End Property

    Partial Public Class VENTAS_FACTURAS_ITEMSDataTable
        Inherits TypedTableBase(Of VENTAS_FACTURAS_ITEMSRow)

        ''' <summary>
        ''' The sales item table has no key, default or non-null rule, so each new row starts all
        ''' DBNull and RENGLON values may repeat.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "VENTAS_FACTURAS_ITEMS"
            ' The thirteen columns sit in ItemArray at indexes 0 to 12 in this order, and each
            ' name must match the string its row property uses.
            Me.Columns.Add("RENGLON", GetType(Short))
            Me.Columns.Add("CODIGO", GetType(String))
            Me.Columns.Add("DESCRIPCION", GetType(String))
            Me.Columns.Add("TIPO_PORCENTAJE_IVA", GetType(Byte))
            Me.Columns.Add("PORCENTAJE_IVA", GetType(Single))
            Me.Columns.Add("IMPORTE_GRAVADO", GetType(Decimal))
            Me.Columns.Add("IMPORTE_EXENTO", GetType(Decimal))
            Me.Columns.Add("IMPORTE_NO_GRAVADO", GetType(Decimal))
            ' Unlike the purchase items there is no IMPORTE_IVA_COMPUTABLE column, and the three
            ' columns after IMPORTE_TOTAL exist only here.
            Me.Columns.Add("IMPORTE_IVA", GetType(Decimal))
            Me.Columns.Add("IMPORTE_TOTAL", GetType(Decimal))
            ' REGISTRO_ACTIVIDAD is Integer, while the two codes after it are Byte, limited to 0
            ' to 255.
            Me.Columns.Add("REGISTRO_ACTIVIDAD", GetType(Integer))
            Me.Columns.Add("TIPO_DEBITO_FISCAL_IVA", GetType(Byte))
            Me.Columns.Add("TIPO_TRATAMIENTO_FISCAL_CM", GetType(Byte))
        End Sub

        ''' <summary>
        ''' Rows marked Deleted stay in Rows until changes are accepted, so they are still counted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The index is zero-based, so with two rows 0 and 1 are valid and 2 throws
        ''' IndexOutOfRangeException. The cast holds because NewRowFromBuilder builds each row as
        ''' VENTAS_FACTURAS_ITEMSRow.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As VENTAS_FACTURAS_ITEMSRow
            Get
                Return CType(Me.Rows(index), VENTAS_FACTURAS_ITEMSRow)
            End Get
        End Property

        ''' <summary>
        ''' The row is detached and all DBNull until AddVENTAS_FACTURAS_ITEMSRow places it in Rows.
        ''' </summary>
        Public Function NewVENTAS_FACTURAS_ITEMSRow() As VENTAS_FACTURAS_ITEMSRow
            Return CType(Me.NewRow(), VENTAS_FACTURAS_ITEMSRow)
        End Function

        ''' <summary>
        ''' Rows.Add throws for a row that already belongs to a table, including this one, so a row
        ''' is added once.
        ''' </summary>
        Public Sub AddVENTAS_FACTURAS_ITEMSRow(ByVal row As VENTAS_FACTURAS_ITEMSRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Clone and Copy build their new table through this, so copies keep the typed class.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New VENTAS_FACTURAS_ITEMSDataTable()
        End Function

        ''' <summary>
        ''' Every row the base table creates comes from here, which keeps the casts in Item and
        ''' NewVENTAS_FACTURAS_ITEMSRow valid.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New VENTAS_FACTURAS_ITEMSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(VENTAS_FACTURAS_ITEMSRow)
        End Function
    End Class

    Partial Public Class VENTAS_FACTURAS_ITEMSRow
        Inherits DataRow

        ''' <summary>
        ''' The constructor is Friend, so outside this assembly rows come only through
        ''' NewVENTAS_FACTURAS_ITEMSRow or NewRow.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property RENGLON() As Short
            Get
                ' A column never set holds DBNull, and CType throws InvalidCastException on it, so
                ' each column must be set before its property is read.
                Return CType(Me("RENGLON"), Short)
            End Get
            Set(ByVal value As Short)
                Me("RENGLON") = value
            End Set
        End Property

        Public Property CODIGO() As String
            Get
                ' The String conversion throws on DBNull as well, and it does not return an empty
                ' string or Nothing.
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

        Public Property PORCENTAJE_IVA() As Single
            Get
                ' The Single rate keeps about seven significant digits. Mixed with a Decimal
                ' amount in Visual Basic the expression becomes Single, so converting the rate to
                ' Decimal first keeps Decimal precision.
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

        Public Property IMPORTE_EXENTO() As Decimal
            Get
                Return CType(Me("IMPORTE_EXENTO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_EXENTO") = value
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

        Public Property IMPORTE_IVA() As Decimal
            Get
                Return CType(Me("IMPORTE_IVA"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_IVA") = value
            End Set
        End Property

        Public Property IMPORTE_TOTAL() As Decimal
            Get
                ' No code here sums the amounts. With IMPORTE_GRAVADO 100 and IMPORTE_IVA 21 set,
                ' IMPORTE_TOTAL stays DBNull until it is assigned.
                Return CType(Me("IMPORTE_TOTAL"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                ' Setting a value on an unchanged row in the table turns its RowState to Modified.
                Me("IMPORTE_TOTAL") = value
            End Set
        End Property

        Public Property REGISTRO_ACTIVIDAD() As Integer
            Get
                Return CType(Me("REGISTRO_ACTIVIDAD"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("REGISTRO_ACTIVIDAD") = value
            End Set
        End Property

        Public Property TIPO_DEBITO_FISCAL_IVA() As Byte
            Get
                Return CType(Me("TIPO_DEBITO_FISCAL_IVA"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("TIPO_DEBITO_FISCAL_IVA") = value
            End Set
        End Property

        Public Property TIPO_TRATAMIENTO_FISCAL_CM() As Byte
            Get
                Return CType(Me("TIPO_TRATAMIENTO_FISCAL_CM"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("TIPO_TRATAMIENTO_FISCAL_CM") = value
            End Set
        End Property
    End Class

    Partial Public Class VENTAS_FACTURAS_IMPUESTOSDataTable
        Inherits TypedTableBase(Of VENTAS_FACTURAS_IMPUESTOSRow)

        ''' <summary>
        ''' This table has eight columns, two more than the purchase tax table: BASE_IMPONIBLE and
        ''' ALICUOTA. No key or non-null rule applies.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "VENTAS_FACTURAS_IMPUESTOS"
            Me.Columns.Add("RENGLON", GetType(Short))
            Me.Columns.Add("TIPO", GetType(Byte))
            Me.Columns.Add("DESCRIPCION", GetType(String))
            ' TIPO_JURISDICCION_IIBB is Short, so it reaches 32767, while TIPO above is Byte,
            ' limited to 255.
            Me.Columns.Add("TIPO_JURISDICCION_IIBB", GetType(Short))
            Me.Columns.Add("JURISDICCION_MUNICIPAL", GetType(String))
            Me.Columns.Add("BASE_IMPONIBLE", GetType(Decimal))
            ' ALICUOTA is Single beside the Decimal base and amount, and nothing derives IMPORTE
            ' from them. A base of 1000 and an ALICUOTA of 3 leave IMPORTE as DBNull until it is
            ' set.
            Me.Columns.Add("ALICUOTA", GetType(Single))
            Me.Columns.Add("IMPORTE", GetType(Decimal))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The index is zero-based into Rows, and the cast holds because this table builds only
        ''' VENTAS_FACTURAS_IMPUESTOSRow rows.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As VENTAS_FACTURAS_IMPUESTOSRow
            Get
                Return CType(Me.Rows(index), VENTAS_FACTURAS_IMPUESTOSRow)
            End Get
        End Property

        ''' <summary>
        ''' Returns a detached, all-DBNull row that joins Rows only through
        ''' AddVENTAS_FACTURAS_IMPUESTOSRow.
        ''' </summary>
        Public Function NewVENTAS_FACTURAS_IMPUESTOSRow() As VENTAS_FACTURAS_IMPUESTOSRow
            Return CType(Me.NewRow(), VENTAS_FACTURAS_IMPUESTOSRow)
        End Function

        Public Sub AddVENTAS_FACTURAS_IMPUESTOSRow(ByVal row As VENTAS_FACTURAS_IMPUESTOSRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            Return New VENTAS_FACTURAS_IMPUESTOSDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New VENTAS_FACTURAS_IMPUESTOSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(VENTAS_FACTURAS_IMPUESTOSRow)
        End Function
    End Class

    Partial Public Class VENTAS_FACTURAS_IMPUESTOSRow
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

        Public Property TIPO_JURISDICCION_IIBB() As Short
            Get
                Return CType(Me("TIPO_JURISDICCION_IIBB"), Short)
            End Get
            Set(ByVal value As Short)
                Me("TIPO_JURISDICCION_IIBB") = value
            End Set
        End Property

        Public Property JURISDICCION_MUNICIPAL() As String
            Get
                ' Reading a municipal jurisdiction that was never set throws, so a row read
                ' through this property needs the column set even when no municipality applies.
                Return CType(Me("JURISDICCION_MUNICIPAL"), String)
            End Get
            Set(ByVal value As String)
                Me("JURISDICCION_MUNICIPAL") = value
            End Set
        End Property

        Public Property BASE_IMPONIBLE() As Decimal
            Get
                Return CType(Me("BASE_IMPONIBLE"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("BASE_IMPONIBLE") = value
            End Set
        End Property

        Public Property ALICUOTA() As Single
            Get
                Return CType(Me("ALICUOTA"), Single)
            End Get
            Set(ByVal value As Single)
                ' The value stored is the Single given, so a rate read back may differ from a
                ' decimal rate in its last digits.
                Me("ALICUOTA") = value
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
    End Class

    Partial Public Class VENTAS_FACTURAS_COMPROBANTES_ASOCIADOSDataTable
        Inherits TypedTableBase(Of VENTAS_FACTURAS_COMPROBANTES_ASOCIADOSRow)

        ''' <summary>
        ''' This table has no RENGLON, key or non-null rule, so identical voucher rows are accepted
        ''' and rows are told apart only by position.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS"
            ' TIPO here is Short, wider than the Byte TIPO of the tax table.
            Me.Columns.Add("TIPO", GetType(Short))
            ' NUMERO1 is Short, so it holds at most 32767, while NUMERO2 is Integer, up to
            ' 2147483647.
            Me.Columns.Add("NUMERO1", GetType(Short))
            Me.Columns.Add("NUMERO2", GetType(Integer))
            ' CUIT is a String column, so the value is kept exactly as assigned, with no numeric
            ' check or formatting.
            Me.Columns.Add("CUIT", GetType(String))
            ' FECHA is a DateTime column, so it keeps any time of day given along with the date.
            Me.Columns.Add("FECHA", GetType(Date))
        End Sub

        ''' <summary>
        ''' This count includes deleted but unaccepted rows too, like the other tables.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As VENTAS_FACTURAS_COMPROBANTES_ASOCIADOSRow
            Get
                Return CType(Me.Rows(index), VENTAS_FACTURAS_COMPROBANTES_ASOCIADOSRow)
            End Get
        End Property

        ''' <summary>
        ''' A new voucher row is detached and all DBNull until
        ''' AddVENTAS_FACTURAS_COMPROBANTES_ASOCIADOSRow adds it.
        ''' </summary>
        Public Function NewVENTAS_FACTURAS_COMPROBANTES_ASOCIADOSRow() As VENTAS_FACTURAS_COMPROBANTES_ASOCIADOSRow
            Return CType(Me.NewRow(), VENTAS_FACTURAS_COMPROBANTES_ASOCIADOSRow)
        End Function

        ''' <summary>
        ''' Rows.Add rejects a row that already belongs to a table, so a row is added once.
        ''' </summary>
        Public Sub AddVENTAS_FACTURAS_COMPROBANTES_ASOCIADOSRow(ByVal row As VENTAS_FACTURAS_COMPROBANTES_ASOCIADOSRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Clone and Copy create the new voucher table through this, so copies keep the typed
        ''' class.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New VENTAS_FACTURAS_COMPROBANTES_ASOCIADOSDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New VENTAS_FACTURAS_COMPROBANTES_ASOCIADOSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(VENTAS_FACTURAS_COMPROBANTES_ASOCIADOSRow)
        End Function
    End Class

    Partial Public Class VENTAS_FACTURAS_COMPROBANTES_ASOCIADOSRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property TIPO() As Short
            Get
                Return CType(Me("TIPO"), Short)
            End Get
            Set(ByVal value As Short)
                Me("TIPO") = value
            End Set
        End Property

        Public Property NUMERO1() As Short
            Get
                ' A number above 32767 cannot reach this column, because converting it to Short
                ' throws OverflowException before the setter runs.
                Return CType(Me("NUMERO1"), Short)
            End Get
            Set(ByVal value As Short)
                Me("NUMERO1") = value
            End Set
        End Property

        Public Property NUMERO2() As Integer
            Get
                Return CType(Me("NUMERO2"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NUMERO2") = value
            End Set
        End Property

        Public Property CUIT() As String
            Get
                Return CType(Me("CUIT"), String)
            End Get
            Set(ByVal value As String)
                Me("CUIT") = value
            End Set
        End Property

        Public Property FECHA() As Date
            Get
                ' An unset FECHA holds DBNull and this cast throws, the same rule every getter
                ' here keeps.
                Return CType(Me("FECHA"), Date)
            End Get
            Set(ByVal value As Date)
                Me("FECHA") = value
            End Set
        End Property
    End Class
End Class
