''' <summary>
''' The purchases of the period as the RG 3685 information regime writes them (REGINFO_CV_COMPRAS_CBTE and _ALICUOTAS).
''' </summary>
Partial Public Class DataSetREGINFO_COMPRAS_3685
    Inherits DataSet

    ''' <summary>
    ''' Holds the one comprobante table built in the constructor; the matching property returns this
    ''' same instance on every call, so rows added through it belong to the DataSet.
    ''' </summary>
    Private tableREGINFO_CV_COMPRAS_CBTE As REGINFO_CV_COMPRAS_CBTEDataTable
    Private tableREGINFO_CV_COMPRAS_ALICUOTAS As REGINFO_CV_COMPRAS_ALICUOTASDataTable

    ''' <summary>
    ''' Builds both typed tables and adds them to Tables, so that DataSet-level operations such as
    ''' WriteXml, ReadXml, Clear and AcceptChanges reach them. No primary key, DataRelation or
    ''' constraint is declared between the two tables, so matching a comprobante row with its
    ''' alícuota rows is left to the calling code.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' DataSetName becomes the root element name when the DataSet is written as XML, so
        ' renaming it changes the shape of any XML already saved or read back.
        Me.DataSetName = "DataSetREGINFO_COMPRAS_3685"
        Me.tableREGINFO_CV_COMPRAS_CBTE = New REGINFO_CV_COMPRAS_CBTEDataTable()
        ' Adding the table to Tables hands ownership to this DataSet; a DataTable can belong to
        ' only one DataSet at a time, so this instance cannot also be added to another one.
        Me.Tables.Add(Me.tableREGINFO_CV_COMPRAS_CBTE)
        Me.tableREGINFO_CV_COMPRAS_ALICUOTAS = New REGINFO_CV_COMPRAS_ALICUOTASDataTable()
        Me.Tables.Add(Me.tableREGINFO_CV_COMPRAS_ALICUOTAS)
    End Sub

    ''' <summary>
    ''' Never Nothing once the constructor has run, because the field is set there and nothing else
    ''' assigns it.
    ''' </summary>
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
        ''' Column order here fixes each column's ordinal, which ItemArray and any by-index access
        ''' depend on. Every column is created with no default and allows DBNull, so a new row holds
        ''' DBNull in all 31 columns until its properties are set.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "REGINFO_CV_COMPRAS_CBTE"
            ' Each name here must match, character for character, the string key used by the row
            ' property of the same name. If only one side is renamed, that property fails at
            ' runtime with an ArgumentException for an unknown column.
            Me.Columns.Add("REGISTRO", GetType(Integer))
            Me.Columns.Add("SIGNO", GetType(Integer))
            Me.Columns.Add("RENGLON", GetType(Integer))
            Me.Columns.Add("FECHA", GetType(Date))
            Me.Columns.Add("TIPO_COMPROBANTE_CP", GetType(Integer))
            ' Short columns take -32768 to 32767. The typed setters enforce this at compile time,
            ' but a value written through the row's string indexer is converted by the table, so
            ' 40000 there raises an exception instead of being stored.
            Me.Columns.Add("CODIGO_COMPROBANTE_AFIP", GetType(Short))
            Me.Columns.Add("LETRA", GetType(String))
            Me.Columns.Add("PUNTO_VENTA", GetType(Integer))
            Me.Columns.Add("NUMERO", GetType(Integer))
            Me.Columns.Add("DESPACHO_IMPORTACION", GetType(String))
            Me.Columns.Add("TIPO_DOCUMENTO_CP", GetType(Short))
            Me.Columns.Add("CODIGO_DOCUMENTO_AFIP", GetType(Short))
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
            ' A Byte column caps the stored value at 0 to 255, so a count of 256 cannot be held
            ' here.
            Me.Columns.Add("CANTIDAD_ALICUITAS_IVA", GetType(Byte))
            Me.Columns.Add("CODIGO_OPERACION", GetType(String))
            Me.Columns.Add("CREDITO_FISCAL_COMPUTABLE", GetType(Decimal))
            Me.Columns.Add("OTROS_TRIBUTOS", GetType(Decimal))
            Me.Columns.Add("CUIT_EMISIOR_CORREDOR", GetType(String))
            Me.Columns.Add("DENOMINACION_EMISIOR_CORREDOR", GetType(String))
            Me.Columns.Add("IMPORTE_IVA_COMISION", GetType(Decimal))
        End Sub

        ''' <summary>
        ''' Counts every row in the Rows collection, including rows marked Deleted but not yet
        ''' accepted. For example, with 3 rows after AcceptChanges, calling Delete on one leaves
        ''' Count at 3 until AcceptChanges runs again, and then it drops to 2. As an instance
        ''' member, it is chosen over the LINQ Count extension in VB.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The index is zero-based over Rows; with 3 rows, index 3 throws. The cast cannot fail for
        ''' rows this table created, because NewRowFromBuilder always builds this row type.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As REGINFO_CV_COMPRAS_CBTERow
            Get
                Return CType(Me.Rows(index), REGINFO_CV_COMPRAS_CBTERow)
            End Get
        End Property

        ''' <summary>
        ''' Returns a detached row that carries this table's schema but is not yet in Rows; it has
        ''' to be passed to AddREGINFO_CV_COMPRAS_CBTERow before Count or Item can see it. Unset
        ''' columns stay DBNull.
        ''' </summary>
        Public Function NewREGINFO_CV_COMPRAS_CBTERow() As REGINFO_CV_COMPRAS_CBTERow
            Return CType(Me.NewRow(), REGINFO_CV_COMPRAS_CBTERow)
        End Function

        ''' <summary>
        ''' After this call the row's state is Added. Adding a row that is already in this table, or
        ''' one that belongs to another table, throws instead of creating a duplicate.
        ''' </summary>
        Public Sub AddREGINFO_CV_COMPRAS_CBTERow(ByVal row As REGINFO_CV_COMPRAS_CBTERow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The framework calls this when it needs a fresh table of the same type, as in Clone and
        ''' Copy, so the result stays this typed class instead of a plain DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New REGINFO_CV_COMPRAS_CBTEDataTable()
        End Function

        ''' <summary>
        ''' This is the hook that makes NewRow and loaded data produce REGINFO_CV_COMPRAS_CBTERow
        ''' objects. Without it, the casts in Item and NewREGINFO_CV_COMPRAS_CBTERow would fail.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New REGINFO_CV_COMPRAS_CBTERow(builder)
        End Function

        ''' <summary>
        ''' Tells the framework which row class to use when it builds row arrays for this table,
        ''' such as the result of Select, so those arrays can be cast to the typed row.
        ''' </summary>
        Protected Overrides Function GetRowType() As Type
            Return GetType(REGINFO_CV_COMPRAS_CBTERow)
        End Function
    End Class

    Partial Public Class REGINFO_CV_COMPRAS_CBTERow
        Inherits DataRow

        ''' <summary>
        ''' Friend keeps row creation inside this assembly; rows are meant to come from the table's
        ''' NewRow so that they are bound to its columns.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        ''' <summary>
        ''' Every property below reads and writes through the column name. Reading a column that
        ''' still holds DBNull makes CType throw InvalidCastException, and this class has no IsNull
        ''' helpers, so callers should test IsNull with the column name before reading a value that
        ''' may be unset.
        ''' </summary>
        Public Property REGISTRO() As Integer
            Get
                Return CType(Me("REGISTRO"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("REGISTRO") = value
            End Set
        End Property

        Public Property SIGNO() As Integer
            Get
                Return CType(Me("SIGNO"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("SIGNO") = value
            End Set
        End Property

        Public Property RENGLON() As Integer
            Get
                Return CType(Me("RENGLON"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("RENGLON") = value
            End Set
        End Property

        ''' <summary>
        ''' The Date column keeps the table's default DateTimeMode, UnspecifiedLocal, which governs
        ''' how the value is written to and read from XML.
        ''' </summary>
        Public Property FECHA() As Date
            Get
                Return CType(Me("FECHA"), Date)
            End Get
            Set(ByVal value As Date)
                Me("FECHA") = value
            End Set
        End Property

        Public Property TIPO_COMPROBANTE_CP() As Integer
            Get
                Return CType(Me("TIPO_COMPROBANTE_CP"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("TIPO_COMPROBANTE_CP") = value
            End Set
        End Property

        Public Property CODIGO_COMPROBANTE_AFIP() As Short
            Get
                Return CType(Me("CODIGO_COMPROBANTE_AFIP"), Short)
            End Get
            Set(ByVal value As Short)
                Me("CODIGO_COMPROBANTE_AFIP") = value
            End Set
        End Property

        ''' <summary>
        ''' String columns fail the same way as value columns when unset: CType of DBNull to String
        ''' throws in VB rather than returning Nothing or an empty string.
        ''' </summary>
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

        Public Property NUMERO() As Integer
            Get
                Return CType(Me("NUMERO"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NUMERO") = value
            End Set
        End Property

        ''' <summary>
        ''' Read only after testing IsNull, like every other column, since nothing in this class
        ''' fills it with a default.
        ''' </summary>
        Public Property DESPACHO_IMPORTACION() As String
            Get
                Return CType(Me("DESPACHO_IMPORTACION"), String)
            End Get
            Set(ByVal value As String)
                Me("DESPACHO_IMPORTACION") = value
            End Set
        End Property

        Public Property TIPO_DOCUMENTO_CP() As Short
            Get
                Return CType(Me("TIPO_DOCUMENTO_CP"), Short)
            End Get
            Set(ByVal value As Short)
                Me("TIPO_DOCUMENTO_CP") = value
            End Set
        End Property

        Public Property CODIGO_DOCUMENTO_AFIP() As Short
            Get
                Return CType(Me("CODIGO_DOCUMENTO_AFIP"), Short)
            End Get
            Set(ByVal value As Short)
                Me("CODIGO_DOCUMENTO_AFIP") = value
            End Set
        End Property

        Public Property NUMERO_DOCUMENTO() As String
            Get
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

        ''' <summary>
        ''' Decimal columns store the amount exactly as assigned, with no scale or rounding applied
        ''' here, so any rounding the output format needs must be done before the value is set or
        ''' when it is written out.
        ''' </summary>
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

        ''' <summary>
        ''' Stored as Decimal with full precision, like the amounts; nothing here checks that it is
        ''' positive or non-zero, so code that divides or multiplies by it must handle those cases
        ''' itself.
        ''' </summary>
        Public Property TIPO_CAMBIO() As Decimal
            Get
                Return CType(Me("TIPO_CAMBIO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("TIPO_CAMBIO") = value
            End Set
        End Property

        ''' <summary>
        ''' The property type matches the Byte column, so values above 255 are rejected at compile
        ''' time when set through this property.
        ''' </summary>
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

        Public Property CREDITO_FISCAL_COMPUTABLE() As Decimal
            Get
                Return CType(Me("CREDITO_FISCAL_COMPUTABLE"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("CREDITO_FISCAL_COMPUTABLE") = value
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

        ''' <summary>
        ''' Plain string with no length or format check here; any padding or validation the output
        ''' needs happens outside this class.
        ''' </summary>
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
    End Class

    Partial Public Class REGINFO_CV_COMPRAS_ALICUOTASDataTable
        Inherits TypedTableBase(Of REGINFO_CV_COMPRAS_ALICUOTASRow)

        ''' <summary>
        ''' Most column names repeat those of REGINFO_CV_COMPRAS_CBTE, but the comprobante number is
        ''' NUMERO_COMPROBANTE here (NUMERO there) and the document number is
        ''' NUMERO_DOCUMENTO_VENDEDOR (NUMERO_DOCUMENTO there). Code that matches rows across the
        ''' two tables by name has to map these pairs.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "REGINFO_CV_COMPRAS_ALICUOTAS"
            Me.Columns.Add("RENGLON", GetType(Integer))
            Me.Columns.Add("TIPO_COMPROBANTE_CP", GetType(Integer))
            Me.Columns.Add("CODIGO_COMPROBANTE_AFIP", GetType(Short))
            Me.Columns.Add("PUNTO_VENTA", GetType(Integer))
            Me.Columns.Add("NUMERO_COMPROBANTE", GetType(Integer))
            Me.Columns.Add("TIPO_DOCUMENTO_CP", GetType(Short))
            Me.Columns.Add("CODIGO_DOCUMENTO_AFIP", GetType(Short))
            Me.Columns.Add("NUMERO_DOCUMENTO_VENDEDOR", GetType(String))
            Me.Columns.Add("IMPORTE_NETO_GRAVADO", GetType(Decimal))
            Me.Columns.Add("CODIGO_ALICUOTA_IVA", GetType(Short))
            Me.Columns.Add("IMPUESTO_LIQUIDADO", GetType(Decimal))
        End Sub

        ''' <summary>
        ''' Same rule as the comprobante table: Deleted rows count until changes are accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Zero-based; the cast holds because NewRowFromBuilder below always creates
        ''' REGINFO_CV_COMPRAS_ALICUOTASRow.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As REGINFO_CV_COMPRAS_ALICUOTASRow
            Get
                Return CType(Me.Rows(index), REGINFO_CV_COMPRAS_ALICUOTASRow)
            End Get
        End Property

        ''' <summary>
        ''' Returns a detached row with every column DBNull; it joins Rows only through
        ''' AddREGINFO_CV_COMPRAS_ALICUOTASRow.
        ''' </summary>
        Public Function NewREGINFO_CV_COMPRAS_ALICUOTASRow() As REGINFO_CV_COMPRAS_ALICUOTASRow
            Return CType(Me.NewRow(), REGINFO_CV_COMPRAS_ALICUOTASRow)
        End Function

        Public Sub AddREGINFO_CV_COMPRAS_ALICUOTASRow(ByVal row As REGINFO_CV_COMPRAS_ALICUOTASRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Keeps Clone and Copy returning this typed table class.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New REGINFO_CV_COMPRAS_ALICUOTASDataTable()
        End Function

        ''' <summary>
        ''' Supplies the typed row to NewRow and to loading; removing it breaks every cast to
        ''' REGINFO_CV_COMPRAS_ALICUOTASRow in this table.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New REGINFO_CV_COMPRAS_ALICUOTASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(REGINFO_CV_COMPRAS_ALICUOTASRow)
        End Function
    End Class

    Partial Public Class REGINFO_CV_COMPRAS_ALICUOTASRow
        Inherits DataRow

        ''' <summary>
        ''' Only reachable through the table's row builder, so each instance is tied to the alícuota
        ''' table's columns.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        ''' <summary>
        ''' Shares the column name RENGLON with the comprobante table, but no constraint here ties
        ''' the two values together; reading it before it is set throws InvalidCastException.
        ''' </summary>
        Public Property RENGLON() As Integer
            Get
                Return CType(Me("RENGLON"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("RENGLON") = value
            End Set
        End Property

        Public Property TIPO_COMPROBANTE_CP() As Integer
            Get
                Return CType(Me("TIPO_COMPROBANTE_CP"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("TIPO_COMPROBANTE_CP") = value
            End Set
        End Property

        Public Property CODIGO_COMPROBANTE_AFIP() As Short
            Get
                Return CType(Me("CODIGO_COMPROBANTE_AFIP"), Short)
            End Get
            Set(ByVal value As Short)
                Me("CODIGO_COMPROBANTE_AFIP") = value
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
        ''' Named differently from the comprobante table's NUMERO column, so copying values between
        ''' the two tables by column name misses this one.
        ''' </summary>
        Public Property NUMERO_COMPROBANTE() As Integer
            Get
                Return CType(Me("NUMERO_COMPROBANTE"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NUMERO_COMPROBANTE") = value
            End Set
        End Property

        Public Property TIPO_DOCUMENTO_CP() As Short
            Get
                Return CType(Me("TIPO_DOCUMENTO_CP"), Short)
            End Get
            Set(ByVal value As Short)
                Me("TIPO_DOCUMENTO_CP") = value
            End Set
        End Property

        Public Property CODIGO_DOCUMENTO_AFIP() As Short
            Get
                Return CType(Me("CODIGO_DOCUMENTO_AFIP"), Short)
            End Get
            Set(ByVal value As Short)
                Me("CODIGO_DOCUMENTO_AFIP") = value
            End Set
        End Property

        ''' <summary>
        ''' The column name differs from the comprobante table's NUMERO_DOCUMENTO, so it needs an
        ''' explicit mapping when values are copied across.
        ''' </summary>
        Public Property NUMERO_DOCUMENTO_VENDEDOR() As String
            Get
                Return CType(Me("NUMERO_DOCUMENTO_VENDEDOR"), String)
            End Get
            Set(ByVal value As String)
                Me("NUMERO_DOCUMENTO_VENDEDOR") = value
            End Set
        End Property

        ''' <summary>
        ''' Stored exactly as assigned, without rounding; nothing here checks it against the
        ''' comprobante row's totals.
        ''' </summary>
        Public Property IMPORTE_NETO_GRAVADO() As Decimal
            Get
                Return CType(Me("IMPORTE_NETO_GRAVADO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_NETO_GRAVADO") = value
            End Set
        End Property

        ''' <summary>
        ''' Short column: the typed setter bounds it to -32768 to 32767 at compile time, while the
        ''' string indexer throws at runtime when out of range.
        ''' </summary>
        Public Property CODIGO_ALICUOTA_IVA() As Short
            Get
                Return CType(Me("CODIGO_ALICUOTA_IVA"), Short)
            End Get
            Set(ByVal value As Short)
                Me("CODIGO_ALICUOTA_IVA") = value
            End Set
        End Property

        ''' <summary>
        ''' Stored as given; this class does not derive it from IMPORTE_NETO_GRAVADO or
        ''' CODIGO_ALICUOTA_IVA, so whoever fills the row sets both figures.
        ''' </summary>
        Public Property IMPUESTO_LIQUIDADO() As Decimal
            Get
                Return CType(Me("IMPUESTO_LIQUIDADO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPUESTO_LIQUIDADO") = value
            End Set
        End Property
    End Class
End Class
