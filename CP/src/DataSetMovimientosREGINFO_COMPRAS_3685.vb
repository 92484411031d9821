''' <summary>
''' The vouchers and VAT rates read from an RG 3685 (CITI) purchases file pair, with the error each row was found to have.
''' </summary>
Partial Public Class DataSetMovimientosREGINFO_COMPRAS_3685
    Inherits DataSet

    ''' <summary>
    ''' Holds the voucher table. The constructor creates it first and adds it to Tables ahead of the
    ''' rate table, so it sits at Tables(0).
    ''' </summary>
    Private tableREGINFO_CV_COMPRAS_CBTE As REGINFO_CV_COMPRAS_CBTEDataTable
    ''' <summary>
    ''' Holds the rate table, which is added second and sits at Tables(1).
    ''' </summary>
    Private tableREGINFO_CV_COMPRAS_ALICUOTAS As REGINFO_CV_COMPRAS_ALICUOTASDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetMovimientosREGINFO_COMPRAS_3685"
        Me.tableREGINFO_CV_COMPRAS_CBTE = New REGINFO_CV_COMPRAS_CBTEDataTable()
        Me.Tables.Add(Me.tableREGINFO_CV_COMPRAS_CBTE)
        ' Both tables live in the same DataSet, but no DataRelation or foreign-key constraint
        ' joins them. A rate row whose voucher is missing is still accepted.
        Me.tableREGINFO_CV_COMPRAS_ALICUOTAS = New REGINFO_CV_COMPRAS_ALICUOTASDataTable()
        Me.Tables.Add(Me.tableREGINFO_CV_COMPRAS_ALICUOTAS)
    End Sub

    Public ReadOnly Property REGINFO_CV_COMPRAS_CBTE() As REGINFO_CV_COMPRAS_CBTEDataTable
        Get
            Return Me.tableREGINFO_CV_COMPRAS_CBTE
        End Get
    End Property

    Public ReadOnly Property REGINFO_CV_COMPRAS_ALICUOTAS() As REGINFO_CV_COMPRAS_ALICUOTASDataTable
        Get
            Return Me.tableREGINFO_CV_COMPRAS_ALICUOTAS
        End Get
    End Property

    Partial Public Class REGINFO_CV_COMPRAS_CBTEDataTable
        Inherits TypedTableBase(Of REGINFO_CV_COMPRAS_CBTERow)

        ''' <summary>
        ''' Twenty-nine columns: RENGLON is ordinal 0, FECHA 1, TIPO_COMPROBANTE 2 and so on, down
        ''' to DESCRIPCION_ERROR at 28. Non-key columns allow DBNull and have no defaults, so each
        ''' must be set before its getter is used.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "REGINFO_CV_COMPRAS_CBTE"
            Me.Columns.Add("RENGLON", GetType(Integer))
            Me.Columns.Add("FECHA", GetType(Date))
            Me.Columns.Add("TIPO_COMPROBANTE", GetType(Short))
            Me.Columns.Add("LETRA", GetType(String))
            Me.Columns.Add("PUNTO_VENTA", GetType(Integer))
            Me.Columns.Add("NUMERO", GetType(Integer))
            Me.Columns.Add("DESPACHO_IMPORTACION", GetType(String))
            Me.Columns.Add("CODIGO_DOCUMENTO", GetType(Short))
            Me.Columns.Add("NUMERO_DOCUMENTO", GetType(String))
            Me.Columns.Add("NOMBRE", GetType(String))
            Me.Columns.Add("IMPORTE_TOTAL", GetType(Decimal))
            Me.Columns.Add("IMPORTE_CONCEPTOS_NO_GRAVADOS", GetType(Decimal))
            Me.Columns.Add("IMPORTE_EXENTO", GetType(Decimal))
            Me.Columns.Add("PERCEPCION_IVA", GetType(Decimal))
            Me.Columns.Add("PERCEPCION_IMPUESTO_NACIONAL", GetType(Decimal))
            Me.Columns.Add("PERCEPCION_INGRESOS_BRUTOS", GetType(Decimal))
            Me.Columns.Add("PERCEPCION_IMPUESTO_MUNICIPAL", GetType(Decimal))
            Me.Columns.Add("IMPUESTOS_INTERNOS", GetType(Decimal))
            Me.Columns.Add("CODIGO_MONEDA", GetType(String))
            Me.Columns.Add("TIPO_CAMBIO", GetType(Decimal))
            ' Byte, so it holds 0 to 255. The count is stored as given, and this class does not
            ' tie it to the number of ALICUOTAS rows for the voucher.
            Me.Columns.Add("CANTIDAD_ALICUITAS_IVA", GetType(Byte))
            Me.Columns.Add("CODIGO_OPERACION", GetType(String))
            Me.Columns.Add("OTROS_TRIBUTOS", GetType(Decimal))
            Me.Columns.Add("CUIT_EMISIOR_CORREDOR", GetType(String))
            Me.Columns.Add("DENOMINACION_EMISIOR_CORREDOR", GetType(String))
            Me.Columns.Add("IMPORTE_IVA_COMISION", GetType(Decimal))
            ' The three error columns are ordinary nullable columns. A row with no error still
            ' needs FLAG_ERROR set to False before the getter can read it.
            Me.Columns.Add("FLAG_ERROR", GetType(Boolean))
            Me.Columns.Add("TIPO_ERROR", GetType(Byte))
            Me.Columns.Add("DESCRIPCION_ERROR", GetType(String))
            ' Setting PrimaryKey adds a unique constraint and makes these five columns
            ' non-nullable. A row missing any of them fails on Add with NoNullAllowedException,
            ' and a second row with the same five values fails with ConstraintException. RENGLON
            ' and LETRA are outside the key, so two lines that differ only there still collide.
            Me.PrimaryKey = New DataColumn() {Me.Columns("TIPO_COMPROBANTE"), Me.Columns("PUNTO_VENTA"), Me.Columns("NUMERO"), Me.Columns("CODIGO_DOCUMENTO"), Me.Columns("NUMERO_DOCUMENTO")}
        End Sub

        ''' <summary>
        ''' Mirrors Rows.Count, which counts rows marked Deleted until AcceptChanges.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Zero-based index into Rows. It follows insertion order, not the key order.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As REGINFO_CV_COMPRAS_CBTERow
            Get
                Return CType(Me.Rows(index), REGINFO_CV_COMPRAS_CBTERow)
            End Get
        End Property

        ''' <summary>
        ''' Returns a detached row. Its key columns are checked only when
        ''' AddREGINFO_CV_COMPRAS_CBTERow attaches it.
        ''' </summary>
        Public Function NewREGINFO_CV_COMPRAS_CBTERow() As REGINFO_CV_COMPRAS_CBTERow
            Return CType(Me.NewRow(), REGINFO_CV_COMPRAS_CBTERow)
        End Function

        ''' <summary>
        ''' Rows.Add enforces the key. It raises ConstraintException on a duplicate,
        ''' NoNullAllowedException on a missing key value and ArgumentException if the row already
        ''' belongs to a table.
        ''' </summary>
        Public Sub AddREGINFO_CV_COMPRAS_CBTERow(ByVal row As REGINFO_CV_COMPRAS_CBTERow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Looks up one voucher through the primary-key index. The values must be given in key
        ''' order: type, point of sale, number, document code, document number. Find(1, 2, 345, 80,
        ''' "123") returns the row with exactly those five values, or Nothing when none matches, so
        ''' check the result before use. String matching follows the table's CaseSensitive setting.
        ''' </summary>
        Public Function FindByTIPO_COMPROBANTEPUNTO_VENTANUMEROCODIGO_DOCUMENTONUMERO_DOCUMENTO(ByVal TIPO_COMPROBANTE As Short, ByVal PUNTO_VENTA As Integer, ByVal NUMERO As Integer, ByVal CODIGO_DOCUMENTO As Short, ByVal NUMERO_DOCUMENTO As String) As REGINFO_CV_COMPRAS_CBTERow
            Return CType(Me.Rows.Find(New Object() {TIPO_COMPROBANTE, PUNTO_VENTA, NUMERO, CODIGO_DOCUMENTO, NUMERO_DOCUMENTO}), REGINFO_CV_COMPRAS_CBTERow)
        End Function

        ''' <summary>
        ''' Clone and Copy call this, so copies keep the typed class along with its Find method.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New REGINFO_CV_COMPRAS_CBTEDataTable()
        End Function

        ''' <summary>
        ''' All rows of this table are built here, which keeps the casts in Item,
        ''' NewREGINFO_CV_COMPRAS_CBTERow and Find valid.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New REGINFO_CV_COMPRAS_CBTERow(builder)
        End Function

        ''' <summary>
        ''' Tells the base class to allocate row arrays of this row type.
        ''' </summary>
        Protected Overrides Function GetRowType() As Type
            Return GetType(REGINFO_CV_COMPRAS_CBTERow)
        End Function
    End Class

    Partial Public Class REGINFO_CV_COMPRAS_CBTERow
        Inherits DataRow

        ''' <summary>
        ''' Friend; code outside the assembly creates rows through NewREGINFO_CV_COMPRAS_CBTERow.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property RENGLON() As Integer
            Get
                ' RENGLON is not part of the key, so two rows may share it. An unset value throws
                ' InvalidCastException here.
                Return CType(Me("RENGLON"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("RENGLON") = value
            End Set
        End Property

        Public Property FECHA() As Date
            Get
                Return CType(Me("FECHA"), Date)
            End Get
            Set(ByVal value As Date)
                Me("FECHA") = value
            End Set
        End Property

        Public Property TIPO_COMPROBANTE() As Short
            Get
                Return CType(Me("TIPO_COMPROBANTE"), Short)
            End Get
            Set(ByVal value As Short)
                Me("TIPO_COMPROBANTE") = value
            End Set
        End Property

        Public Property LETRA() As String
            Get
                Return CType(Me("LETRA"), String)
            End Get
            Set(ByVal value As String)
                Me("LETRA") = value
            End Set
        End Property

        Public Property PUNTO_VENTA() As Integer
            Get
                Return CType(Me("PUNTO_VENTA"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("PUNTO_VENTA") = value
            End Set
        End Property

        ''' <summary>
        ''' Integer, matching the Integer parameter of Find. Both must agree for the key lookup to
        ''' compare like values.
        ''' </summary>
        Public Property NUMERO() As Integer
            Get
                Return CType(Me("NUMERO"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NUMERO") = value
            End Set
        End Property

        Public Property DESPACHO_IMPORTACION() As String
            Get
                Return CType(Me("DESPACHO_IMPORTACION"), String)
            End Get
            Set(ByVal value As String)
                Me("DESPACHO_IMPORTACION") = value
            End Set
        End Property

        Public Property CODIGO_DOCUMENTO() As Short
            Get
                Return CType(Me("CODIGO_DOCUMENTO"), Short)
            End Get
            Set(ByVal value As Short)
                Me("CODIGO_DOCUMENTO") = value
            End Set
        End Property

        Public Property NUMERO_DOCUMENTO() As String
            Get
                ' Part of the key and stored as text, so "0123" and "123" are different keys.
                Return CType(Me("NUMERO_DOCUMENTO"), String)
            End Get
            Set(ByVal value As String)
                Me("NUMERO_DOCUMENTO") = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Return CType(Me("NOMBRE"), String)
            End Get
            Set(ByVal value As String)
                Me("NOMBRE") = value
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

        Public Property IMPORTE_CONCEPTOS_NO_GRAVADOS() As Decimal
            Get
                Return CType(Me("IMPORTE_CONCEPTOS_NO_GRAVADOS"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_CONCEPTOS_NO_GRAVADOS") = value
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

        Public Property PERCEPCION_IVA() As Decimal
            Get
                Return CType(Me("PERCEPCION_IVA"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("PERCEPCION_IVA") = value
            End Set
        End Property

        Public Property PERCEPCION_IMPUESTO_NACIONAL() As Decimal
            Get
                Return CType(Me("PERCEPCION_IMPUESTO_NACIONAL"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("PERCEPCION_IMPUESTO_NACIONAL") = value
            End Set
        End Property

        Public Property PERCEPCION_INGRESOS_BRUTOS() As Decimal
            Get
                Return CType(Me("PERCEPCION_INGRESOS_BRUTOS"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("PERCEPCION_INGRESOS_BRUTOS") = value
            End Set
        End Property

        Public Property PERCEPCION_IMPUESTO_MUNICIPAL() As Decimal
            Get
                Return CType(Me("PERCEPCION_IMPUESTO_MUNICIPAL"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("PERCEPCION_IMPUESTO_MUNICIPAL") = value
            End Set
        End Property

        Public Property IMPUESTOS_INTERNOS() As Decimal
            Get
                Return CType(Me("IMPUESTOS_INTERNOS"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPUESTOS_INTERNOS") = value
            End Set
        End Property

        Public Property CODIGO_MONEDA() As String
            Get
                Return CType(Me("CODIGO_MONEDA"), String)
            End Get
            Set(ByVal value As String)
                Me("CODIGO_MONEDA") = value
            End Set
        End Property

        Public Property TIPO_CAMBIO() As Decimal
            Get
                Return CType(Me("TIPO_CAMBIO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("TIPO_CAMBIO") = value
            End Set
        End Property

        Public Property CANTIDAD_ALICUITAS_IVA() As Byte
            Get
                Return CType(Me("CANTIDAD_ALICUITAS_IVA"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("CANTIDAD_ALICUITAS_IVA") = value
            End Set
        End Property

        Public Property CODIGO_OPERACION() As String
            Get
                Return CType(Me("CODIGO_OPERACION"), String)
            End Get
            Set(ByVal value As String)
                Me("CODIGO_OPERACION") = value
            End Set
        End Property

        Public Property OTROS_TRIBUTOS() As Decimal
            Get
                Return CType(Me("OTROS_TRIBUTOS"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("OTROS_TRIBUTOS") = value
            End Set
        End Property

        Public Property CUIT_EMISIOR_CORREDOR() As String
            Get
                Return CType(Me("CUIT_EMISIOR_CORREDOR"), String)
            End Get
            Set(ByVal value As String)
                Me("CUIT_EMISIOR_CORREDOR") = value
            End Set
        End Property

        Public Property DENOMINACION_EMISIOR_CORREDOR() As String
            Get
                Return CType(Me("DENOMINACION_EMISIOR_CORREDOR"), String)
            End Get
            Set(ByVal value As String)
                Me("DENOMINACION_EMISIOR_CORREDOR") = value
            End Set
        End Property

        Public Property IMPORTE_IVA_COMISION() As Decimal
            Get
                Return CType(Me("IMPORTE_IVA_COMISION"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_IVA_COMISION") = value
            End Set
        End Property

        Public Property FLAG_ERROR() As Boolean
            Get
                ' Reading an unset FLAG_ERROR casts DBNull to Boolean and throws
                ' InvalidCastException.
                Return CType(Me("FLAG_ERROR"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("FLAG_ERROR") = value
            End Set
        End Property

        Public Property TIPO_ERROR() As Byte
            Get
                ' Byte, so it holds 0 to 255. Its value is stored as given and is not checked
                ' against FLAG_ERROR.
                Return CType(Me("TIPO_ERROR"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("TIPO_ERROR") = value
            End Set
        End Property

        Public Property DESCRIPCION_ERROR() As String
            Get
                Return CType(Me("DESCRIPCION_ERROR"), String)
            End Get
            Set(ByVal value As String)
                Me("DESCRIPCION_ERROR") = value
            End Set
        End Property
    End Class

    Partial Public Class REGINFO_CV_COMPRAS_ALICUOTASDataTable
        Inherits TypedTableBase(Of REGINFO_CV_COMPRAS_ALICUOTASRow)

        ''' <summary>
        ''' Nine columns with RENGLON at ordinal 0 and IMPUESTO_LIQUIDADO at 8. The five
        ''' voucher-identifying columns have the same types as the CBTE key (Short, Integer,
        ''' Integer, Short, String), so a CBTE row's key values can be passed straight to this
        ''' table's Find together with a rate code.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "REGINFO_CV_COMPRAS_ALICUOTAS"
            Me.Columns.Add("RENGLON", GetType(Integer))
            Me.Columns.Add("TIPO_COMPROBANTE", GetType(Short))
            Me.Columns.Add("PUNTO_VENTA", GetType(Integer))
            Me.Columns.Add("NUMERO_COMPROBANTE", GetType(Integer))
            Me.Columns.Add("CODIGO_DOCUMENTO_VENDEDOR", GetType(Short))
            Me.Columns.Add("NUMERO_DOCUMENTO_VENDEDOR", GetType(String))
            Me.Columns.Add("IMPORTE_NETO_GRAVADO", GetType(Decimal))
            Me.Columns.Add("CODIGO_ALICUOTA_IVA", GetType(Byte))
            Me.Columns.Add("IMPUESTO_LIQUIDADO", GetType(Decimal))
            ' The key is the voucher's five values plus CODIGO_ALICUOTA_IVA, so each voucher may
            ' have one row per rate code. A second row for the same voucher and code raises
            ' ConstraintException, and all six columns become non-nullable. RENGLON stays outside
            ' the key.
            Me.PrimaryKey = New DataColumn() {Me.Columns("TIPO_COMPROBANTE"), Me.Columns("PUNTO_VENTA"), Me.Columns("NUMERO_COMPROBANTE"), Me.Columns("CODIGO_DOCUMENTO_VENDEDOR"), Me.Columns("NUMERO_DOCUMENTO_VENDEDOR"), Me.Columns("CODIGO_ALICUOTA_IVA")}
        End Sub

        ''' <summary>
        ''' Equal to Rows.Count; rows deleted but not yet accepted are still included.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Zero-based index in insertion order; an index equal to Count throws
        ''' IndexOutOfRangeException.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As REGINFO_CV_COMPRAS_ALICUOTASRow
            Get
                Return CType(Me.Rows(index), REGINFO_CV_COMPRAS_ALICUOTASRow)
            End Get
        End Property

        ''' <summary>
        ''' The new row is detached, and its six key values are validated only when it is added.
        ''' </summary>
        Public Function NewREGINFO_CV_COMPRAS_ALICUOTASRow() As REGINFO_CV_COMPRAS_ALICUOTASRow
            Return CType(Me.NewRow(), REGINFO_CV_COMPRAS_ALICUOTASRow)
        End Function

        ''' <summary>
        ''' Enforces the six-column key. It raises ConstraintException on a duplicate and
        ''' NoNullAllowedException on a missing key value.
        ''' </summary>
        Public Sub AddREGINFO_CV_COMPRAS_ALICUOTASRow(ByVal row As REGINFO_CV_COMPRAS_ALICUOTASRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Finds one rate of one voucher. The arguments must follow the key order, ending with the
        ''' rate code, and the result is Nothing when no row matches. To collect every rate of a
        ''' voucher, call it once per code or filter the rows by the first five columns.
        ''' </summary>
        Public Function FindByTIPO_COMPROBANTEPUNTO_VENTANUMERO_COMPROBANTECODIGO_DOCUMENTO_VENDEDORNUMERO_DOCUMENTO_VENDEDORCODIGO_ALICUOTA_IVA(ByVal TIPO_COMPROBANTE As Short, ByVal PUNTO_VENTA As Integer, ByVal NUMERO_COMPROBANTE As Integer, ByVal CODIGO_DOCUMENTO_VENDEDOR As Short, ByVal NUMERO_DOCUMENTO_VENDEDOR As String, ByVal CODIGO_ALICUOTA_IVA As Byte) As REGINFO_CV_COMPRAS_ALICUOTASRow
            Return CType(Me.Rows.Find(New Object() {TIPO_COMPROBANTE, PUNTO_VENTA, NUMERO_COMPROBANTE, CODIGO_DOCUMENTO_VENDEDOR, NUMERO_DOCUMENTO_VENDEDOR, CODIGO_ALICUOTA_IVA}), REGINFO_CV_COMPRAS_ALICUOTASRow)
        End Function

        ''' <summary>
        ''' Lets Clone and Copy produce this typed table instead of a plain DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New REGINFO_CV_COMPRAS_ALICUOTASDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Single point of row creation for this table, which keeps the typed casts in this
            ' class valid.
            Return New REGINFO_CV_COMPRAS_ALICUOTASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            ' Supplies the element type for row arrays the base class allocates.
            Return GetType(REGINFO_CV_COMPRAS_ALICUOTASRow)
        End Function
    End Class

    Partial Public Class REGINFO_CV_COMPRAS_ALICUOTASRow
        Inherits DataRow

        ''' <summary>
        ''' Friend; rows are obtained through NewREGINFO_CV_COMPRAS_ALICUOTASRow outside this
        ''' assembly.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property RENGLON() As Integer
            Get
                Return CType(Me("RENGLON"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("RENGLON") = value
            End Set
        End Property

        Public Property TIPO_COMPROBANTE() As Short
            Get
                Return CType(Me("TIPO_COMPROBANTE"), Short)
            End Get
            Set(ByVal value As Short)
                Me("TIPO_COMPROBANTE") = value
            End Set
        End Property

        Public Property PUNTO_VENTA() As Integer
            Get
                Return CType(Me("PUNTO_VENTA"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("PUNTO_VENTA") = value
            End Set
        End Property

        ''' <summary>
        ''' Named NUMERO_COMPROBANTE here but NUMERO in the CBTE table. Pairing a rate with its
        ''' voucher has to map the two names.
        ''' </summary>
        Public Property NUMERO_COMPROBANTE() As Integer
            Get
                Return CType(Me("NUMERO_COMPROBANTE"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NUMERO_COMPROBANTE") = value
            End Set
        End Property

        Public Property CODIGO_DOCUMENTO_VENDEDOR() As Short
            Get
                Return CType(Me("CODIGO_DOCUMENTO_VENDEDOR"), Short)
            End Get
            Set(ByVal value As Short)
                Me("CODIGO_DOCUMENTO_VENDEDOR") = value
            End Set
        End Property

        Public Property NUMERO_DOCUMENTO_VENDEDOR() As String
            Get
                Return CType(Me("NUMERO_DOCUMENTO_VENDEDOR"), String)
            End Get
            Set(ByVal value As String)
                Me("NUMERO_DOCUMENTO_VENDEDOR") = value
            End Set
        End Property

        Public Property IMPORTE_NETO_GRAVADO() As Decimal
            Get
                Return CType(Me("IMPORTE_NETO_GRAVADO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_NETO_GRAVADO") = value
            End Set
        End Property

        Public Property CODIGO_ALICUOTA_IVA() As Byte
            Get
                ' Byte, so rate codes run from 0 to 255. It is the sixth key value, so it cannot
                ' be DBNull once the row is added.
                Return CType(Me("CODIGO_ALICUOTA_IVA"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("CODIGO_ALICUOTA_IVA") = value
            End Set
        End Property

        Public Property IMPUESTO_LIQUIDADO() As Decimal
            Get
                ' Stored as assigned. This class does not recompute it from IMPORTE_NETO_GRAVADO.
                Return CType(Me("IMPUESTO_LIQUIDADO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPUESTO_LIQUIDADO") = value
            End Set
        End Property
    End Class
End Class
