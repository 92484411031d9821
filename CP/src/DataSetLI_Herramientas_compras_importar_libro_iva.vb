''' <summary>
''' The rows read from an AFIP "Mis Comprobantes" or digital VAT book file, with the X_ columns the import works out before saving.
''' </summary>
Partial Public Class DataSetLI_Herramientas_compras_importar_libro_iva
    Inherits DataSet

    ''' <summary>
    ''' Assigned only in the constructor, so the IMPORTADO property and Tables("IMPORTADO") always
    ''' refer to the same object.
    ''' </summary>
    Private tableIMPORTADO As IMPORTADODataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetLI_Herramientas_compras_importar_libro_iva"
        Me.tableIMPORTADO = New IMPORTADODataTable()
        Me.Tables.Add(Me.tableIMPORTADO)
    End Sub

    Public ReadOnly Property IMPORTADO() As IMPORTADODataTable
        Get
            Return Me.tableIMPORTADO
        End Get
    End Property

    Partial Public Class IMPORTADODataTable
        Inherits TypedTableBase(Of IMPORTADORow)

        ''' <summary>
        ''' Columns are added in this order, so their ordinals follow it: RENGLON is 0 and
        ''' X_OBSERVACIONES is last. No column gets a default value, so every column of a new row
        ''' holds DBNull until it is assigned.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "IMPORTADO"
            Me.Columns.Add("RENGLON", GetType(Integer))
            ' FECHA is a Date column, but its row property is typed Object. A missing date can
            ' therefore be kept as DBNull, which FECHA_CONTABLE's Date property does not allow on
            ' reading.
            Me.Columns.Add("FECHA", GetType(Date))
            Me.Columns.Add("FECHA_CONTABLE", GetType(Date))
            Me.Columns.Add("TIPO_COMPROBANTE", GetType(Short))
            Me.Columns.Add("PUNTO_VENTA", GetType(Integer))
            Me.Columns.Add("NUMERO", GetType(Integer))
            Me.Columns.Add("TIPO_DOCUMENTO", GetType(Short))
            ' The document number is kept as text while its type code is a Short, so whatever
            ' string is assigned, leading zeros included, is stored unchanged.
            Me.Columns.Add("NUMERO_DOCUMENTO", GetType(String))
            Me.Columns.Add("NOMBRE", GetType(String))
            Me.Columns.Add("CAE", GetType(String))
            Me.Columns.Add("MONEDA", GetType(String))
            Me.Columns.Add("TIPO_CAMBIO", GetType(Decimal))
            Me.Columns.Add("IMPORTE_GRAVADO", GetType(Decimal))
            Me.Columns.Add("IMPORTE_NO_GRAVADO", GetType(Decimal))
            Me.Columns.Add("IMPORTE_EXENTO", GetType(Decimal))
            Me.Columns.Add("IMPORTE_IVA", GetType(Decimal))
            Me.Columns.Add("IMPORTE_IVA_COMPUTABLE", GetType(Decimal))
            Me.Columns.Add("IMPORTE_TOTAL", GetType(Decimal))
            Me.Columns.Add("IMPORTE_NETO_0000", GetType(Decimal))
            Me.Columns.Add("IMPORTE_NETO_0250", GetType(Decimal))
            Me.Columns.Add("IMPORTE_NETO_0500", GetType(Decimal))
            Me.Columns.Add("IMPORTE_NETO_1050", GetType(Decimal))
            Me.Columns.Add("IMPORTE_NETO_2100", GetType(Decimal))
            Me.Columns.Add("IMPORTE_NETO_2700", GetType(Decimal))
            Me.Columns.Add("IMPORTE_IMPUESTOS_INTERNOS", GetType(Decimal))
            Me.Columns.Add("IMPORTE_OTROS_TRIBUTOS", GetType(Decimal))
            Me.Columns.Add("IMPORTE_PERCEPCION_IVA", GetType(Decimal))
            Me.Columns.Add("IMPORTE_PERCEPCION_IIBB", GetType(Decimal))
            Me.Columns.Add("IMPORTE_PERCEPCION_MUNICIPAL", GetType(Decimal))
            Me.Columns.Add("IMPORTE_PERCEPCION_PERCEPCION_NACIONAL", GetType(Decimal))
            ' The X_ columns sit beside the source columns they mirror, such as voucher type,
            ' document type, IIBB and VAT perceptions and other taxes, so the values read from the
            ' file stay as read next to the derived ones.
            Me.Columns.Add("X_TIPO_COMPROBANTE", GetType(Short))
            Me.Columns.Add("X_TIPO_DOCUMENTO", GetType(Short))
            ' A Byte column accepts only 0 to 255, unlike the Short type codes around it.
            Me.Columns.Add("X_TIPO_CONDICION_IVA", GetType(Byte))
            Me.Columns.Add("X_CODIGO_CONCEPTO", GetType(String))
            Me.Columns.Add("X_CODIGO_JURISDICCION", GetType(Short))
            Me.Columns.Add("X_IMPORTE_PERCEPCION_IIBB", GetType(Decimal))
            Me.Columns.Add("X_IMPORTE_PERCEPCION_IVA", GetType(Decimal))
            Me.Columns.Add("X_IMPORTE_OTROS_TRIBUTOS", GetType(Decimal))
            Me.Columns.Add("X_EXISTE_PERSONA", GetType(Boolean))
            Me.Columns.Add("X_CONTROL", GetType(String))
            Me.Columns.Add("X_ERRORR", GetType(Boolean))
            Me.Columns.Add("X_OBSERVACIONES", GetType(String))
            ' Making RENGLON the primary key also makes it unique and not nullable. A row must get
            ' a RENGLON before AddIMPORTADORow, a repeated number is refused, and FindByRENGLON
            ' depends on this key.
            Me.PrimaryKey = New DataColumn() {Me.Columns("RENGLON")}
        End Sub

        ''' <summary>
        ''' Reads Rows.Count on each call, so it counts every row added and not removed, whatever
        ''' its X_ERRORR value.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast holds because NewRowFromBuilder makes every row an IMPORTADORow. An index
        ''' outside 0 to Count - 1 throws from Rows(index).
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As IMPORTADORow
            Get
                Return CType(Me.Rows(index), IMPORTADORow)
            End Get
        End Property

        ''' <summary>
        ''' Returns a detached row with every column DBNull. It is not in Rows, and Count does not
        ''' change, until it is passed to AddIMPORTADORow.
        ''' </summary>
        Public Function NewIMPORTADORow() As IMPORTADORow
            Return CType(Me.NewRow(), IMPORTADORow)
        End Function

        ''' <summary>
        ''' Adding enforces the RENGLON key. For example, with rows 1 and 2 present, adding another
        ''' row whose RENGLON is 2 throws a ConstraintException and the table keeps its two rows.
        ''' </summary>
        Public Sub AddIMPORTADORow(ByVal row As IMPORTADORow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Rows.Find searches by the primary key set in the constructor and returns Nothing when no
        ''' row has that RENGLON, so the result must be checked for Nothing before use.
        ''' </summary>
        Public Function FindByRENGLON(ByVal RENGLON As Integer) As IMPORTADORow
            Return CType(Me.Rows.Find(New Object() {RENGLON}), IMPORTADORow)
        End Function

        ''' <summary>
        ''' Clone and Copy create their new table through this override, so the result is again an
        ''' IMPORTADODataTable rather than a plain DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New IMPORTADODataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New IMPORTADORow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(IMPORTADORow)
        End Function
    End Class

    Partial Public Class IMPORTADORow
        Inherits DataRow

        ''' <summary>
        ''' Friend, so code outside the assembly gets rows only through NewIMPORTADORow.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        ''' <summary>
        ''' Each typed getter converts the stored value with CType, so reading a column that is
        ''' still DBNull throws InvalidCastException. For example, reading X_CONTROL on a fresh row
        ''' from NewIMPORTADORow fails.
        ''' </summary>
        Public Property RENGLON() As Integer
            Get
                Return CType(Me("RENGLON"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("RENGLON") = value
            End Set
        End Property

        ''' <summary>
        ''' Unlike the other properties, FECHA takes and returns Object. A missing date can be
        ''' stored and read back as DBNull without an exception, and the caller must test for DBNull
        ''' before treating the value as a Date.
        ''' </summary>
        Public Property FECHA() As Object
            Get
                Return Me("FECHA")
            End Get
            Set(ByVal value As Object)
                Me("FECHA") = value
            End Set
        End Property

        ''' <summary>
        ''' Reading throws while FECHA_CONTABLE is DBNull, even if FECHA has a value, because the
        ''' two columns are set separately.
        ''' </summary>
        Public Property FECHA_CONTABLE() As Date
            Get
                Return CType(Me("FECHA_CONTABLE"), Date)
            End Get
            Set(ByVal value As Date)
                Me("FECHA_CONTABLE") = value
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

        Public Property NUMERO() As Integer
            Get
                Return CType(Me("NUMERO"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NUMERO") = value
            End Set
        End Property

        Public Property TIPO_DOCUMENTO() As Short
            Get
                Return CType(Me("TIPO_DOCUMENTO"), Short)
            End Get
            Set(ByVal value As Short)
                Me("TIPO_DOCUMENTO") = value
            End Set
        End Property

        ''' <summary>
        ''' String getters also throw on DBNull rather than returning Nothing, so NOMBRE, CAE,
        ''' MONEDA and the other text columns need a value, or an IsNull check, before they are
        ''' read.
        ''' </summary>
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

        Public Property CAE() As String
            Get
                Return CType(Me("CAE"), String)
            End Get
            Set(ByVal value As String)
                Me("CAE") = value
            End Set
        End Property

        Public Property MONEDA() As String
            Get
                Return CType(Me("MONEDA"), String)
            End Get
            Set(ByVal value As String)
                Me("MONEDA") = value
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
        ''' Each IMPORTE_NETO_ column is stored on its own. Nothing in this class keeps their sum
        ''' equal to IMPORTE_GRAVADO or IMPORTE_TOTAL, so any such check is left to the code that
        ''' fills the row.
        ''' </summary>
        Public Property IMPORTE_NETO_0000() As Decimal
            Get
                Return CType(Me("IMPORTE_NETO_0000"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_NETO_0000") = value
            End Set
        End Property

        Public Property IMPORTE_NETO_0250() As Decimal
            Get
                Return CType(Me("IMPORTE_NETO_0250"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_NETO_0250") = value
            End Set
        End Property

        Public Property IMPORTE_NETO_0500() As Decimal
            Get
                Return CType(Me("IMPORTE_NETO_0500"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_NETO_0500") = value
            End Set
        End Property

        Public Property IMPORTE_NETO_1050() As Decimal
            Get
                Return CType(Me("IMPORTE_NETO_1050"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_NETO_1050") = value
            End Set
        End Property

        Public Property IMPORTE_NETO_2100() As Decimal
            Get
                Return CType(Me("IMPORTE_NETO_2100"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_NETO_2100") = value
            End Set
        End Property

        Public Property IMPORTE_NETO_2700() As Decimal
            Get
                Return CType(Me("IMPORTE_NETO_2700"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_NETO_2700") = value
            End Set
        End Property

        Public Property IMPORTE_IMPUESTOS_INTERNOS() As Decimal
            Get
                Return CType(Me("IMPORTE_IMPUESTOS_INTERNOS"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_IMPUESTOS_INTERNOS") = value
            End Set
        End Property

        Public Property IMPORTE_OTROS_TRIBUTOS() As Decimal
            Get
                Return CType(Me("IMPORTE_OTROS_TRIBUTOS"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_OTROS_TRIBUTOS") = value
            End Set
        End Property

        Public Property IMPORTE_PERCEPCION_IVA() As Decimal
            Get
                Return CType(Me("IMPORTE_PERCEPCION_IVA"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_PERCEPCION_IVA") = value
            End Set
        End Property

        Public Property IMPORTE_PERCEPCION_IIBB() As Decimal
            Get
                Return CType(Me("IMPORTE_PERCEPCION_IIBB"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_PERCEPCION_IIBB") = value
            End Set
        End Property

        Public Property IMPORTE_PERCEPCION_MUNICIPAL() As Decimal
            Get
                Return CType(Me("IMPORTE_PERCEPCION_MUNICIPAL"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_PERCEPCION_MUNICIPAL") = value
            End Set
        End Property

        Public Property IMPORTE_PERCEPCION_PERCEPCION_NACIONAL() As Decimal
            Get
                Return CType(Me("IMPORTE_PERCEPCION_PERCEPCION_NACIONAL"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_PERCEPCION_PERCEPCION_NACIONAL") = value
            End Set
        End Property

        ''' <summary>
        ''' The X_ properties behave like the source ones: until they are filled, the columns hold
        ''' DBNull and their getters throw.
        ''' </summary>
        Public Property X_TIPO_COMPROBANTE() As Short
            Get
                Return CType(Me("X_TIPO_COMPROBANTE"), Short)
            End Get
            Set(ByVal value As Short)
                Me("X_TIPO_COMPROBANTE") = value
            End Set
        End Property

        Public Property X_TIPO_DOCUMENTO() As Short
            Get
                Return CType(Me("X_TIPO_DOCUMENTO"), Short)
            End Get
            Set(ByVal value As Short)
                Me("X_TIPO_DOCUMENTO") = value
            End Set
        End Property

        ''' <summary>
        ''' The setter takes a Byte, so a caller holding a wider code must convert it first, and a
        ''' value over 255 fails at that conversion.
        ''' </summary>
        Public Property X_TIPO_CONDICION_IVA() As Byte
            Get
                Return CType(Me("X_TIPO_CONDICION_IVA"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("X_TIPO_CONDICION_IVA") = value
            End Set
        End Property

        Public Property X_CODIGO_CONCEPTO() As String
            Get
                Return CType(Me("X_CODIGO_CONCEPTO"), String)
            End Get
            Set(ByVal value As String)
                Me("X_CODIGO_CONCEPTO") = value
            End Set
        End Property

        Public Property X_CODIGO_JURISDICCION() As Short
            Get
                Return CType(Me("X_CODIGO_JURISDICCION"), Short)
            End Get
            Set(ByVal value As Short)
                Me("X_CODIGO_JURISDICCION") = value
            End Set
        End Property

        Public Property X_IMPORTE_PERCEPCION_IIBB() As Decimal
            Get
                Return CType(Me("X_IMPORTE_PERCEPCION_IIBB"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("X_IMPORTE_PERCEPCION_IIBB") = value
            End Set
        End Property

        Public Property X_IMPORTE_PERCEPCION_IVA() As Decimal
            Get
                Return CType(Me("X_IMPORTE_PERCEPCION_IVA"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("X_IMPORTE_PERCEPCION_IVA") = value
            End Set
        End Property

        Public Property X_IMPORTE_OTROS_TRIBUTOS() As Decimal
            Get
                Return CType(Me("X_IMPORTE_OTROS_TRIBUTOS"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("X_IMPORTE_OTROS_TRIBUTOS") = value
            End Set
        End Property

        ''' <summary>
        ''' X_EXISTE_PERSONA and X_ERRORR are Boolean columns that also start as DBNull, so they are
        ''' not False until set, and reading either one first throws.
        ''' </summary>
        Public Property X_EXISTE_PERSONA() As Boolean
            Get
                Return CType(Me("X_EXISTE_PERSONA"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("X_EXISTE_PERSONA") = value
            End Set
        End Property

        Public Property X_CONTROL() As String
            Get
                Return CType(Me("X_CONTROL"), String)
            End Get
            Set(ByVal value As String)
                Me("X_CONTROL") = value
            End Set
        End Property

        Public Property X_ERRORR() As Boolean
            Get
                Return CType(Me("X_ERRORR"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("X_ERRORR") = value
            End Set
        End Property

        Public Property X_OBSERVACIONES() As String
            Get
                Return CType(Me("X_OBSERVACIONES"), String)
            End Get
            Set(ByVal value As String)
                Me("X_OBSERVACIONES") = value
            End Set
        End Property
    End Class
End Class
