''' <summary>
''' Gross-income return summary by activity (oDDJJIIBB).
''' </summary>
Partial Public Class DataSetLI_Listados_ddjj_iibb_facturacion
    Inherits DataSet

    ''' <summary>
    ''' Assigned only in the constructor, so the RESUMEN property and Tables("RESUMEN") always refer
    ''' to the same object.
    ''' </summary>
    Private tableRESUMEN As RESUMENDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetLI_Listados_ddjj_iibb_facturacion"
        Me.tableRESUMEN = New RESUMENDataTable()
        Me.Tables.Add(Me.tableRESUMEN)
    End Sub

    Public ReadOnly Property RESUMEN() As RESUMENDataTable
        Get
            Return Me.tableRESUMEN
        End Get
    End Property

    Partial Public Class RESUMENDataTable
        Inherits TypedTableBase(Of RESUMENRow)

        ''' <summary>
        ''' No primary key is set, so two rows with the same REGISTRO_CUIT, ANIO, MES and
        ''' REGISTRO_ACTIVIDAD are both accepted, and the table offers no lookup by key.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "RESUMEN"
            Me.Columns.Add("REGISTRO_CUIT", GetType(Integer))
            ' ANIO and MES are plain Short columns with no range rule, so a MES of 0 or 13 is
            ' stored as given.
            Me.Columns.Add("ANIO", GetType(Short))
            Me.Columns.Add("MES", GetType(Short))
            Me.Columns.Add("REGISTRO_ACTIVIDAD", GetType(Integer))
            Me.Columns.Add("DESCRIPCION", GetType(String))
            Me.Columns.Add("TIPO_CONDICION_IIBB", GetType(Byte))
            Me.Columns.Add("DESCRIPCION_TIPO_CONDICION_IIBB", GetType(String))
            ' PORCENTAJE_IIBB is a Single, a binary floating type, while the totals are Decimal. A
            ' rate such as 0.1 is not exact in Single, so combining it with the Decimal amounts
            ' needs an explicit conversion and can round.
            Me.Columns.Add("PORCENTAJE_IIBB", GetType(Single))
            Me.Columns.Add("TOTAL_NETO", GetType(Decimal))
            Me.Columns.Add("TOTAL_IMPUESTO", GetType(Decimal))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast holds because NewRowFromBuilder makes every row a RESUMENRow. An index outside
        ''' 0 to Count - 1 throws from Rows(index).
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As RESUMENRow
            Get
                Return CType(Me.Rows(index), RESUMENRow)
            End Get
        End Property

        ''' <summary>
        ''' Returns a detached row with every column DBNull. Without a key, AddRESUMENRow accepts it
        ''' whatever its values.
        ''' </summary>
        Public Function NewRESUMENRow() As RESUMENRow
            Return CType(Me.NewRow(), RESUMENRow)
        End Function

        Public Sub AddRESUMENRow(ByVal row As RESUMENRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            Return New RESUMENDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New RESUMENRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(RESUMENRow)
        End Function
    End Class

    Partial Public Class RESUMENRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        ''' <summary>
        ''' Each getter converts with CType and throws InvalidCastException while its column is
        ''' DBNull. Every column of a new row starts that way, so each must be assigned before it is
        ''' read.
        ''' </summary>
        Public Property REGISTRO_CUIT() As Integer
            Get
                Return CType(Me("REGISTRO_CUIT"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("REGISTRO_CUIT") = value
            End Set
        End Property

        Public Property ANIO() As Short
            Get
                Return CType(Me("ANIO"), Short)
            End Get
            Set(ByVal value As Short)
                Me("ANIO") = value
            End Set
        End Property

        Public Property MES() As Short
            Get
                Return CType(Me("MES"), Short)
            End Get
            Set(ByVal value As Short)
                Me("MES") = value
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

        Public Property DESCRIPCION() As String
            Get
                Return CType(Me("DESCRIPCION"), String)
            End Get
            Set(ByVal value As String)
                Me("DESCRIPCION") = value
            End Set
        End Property

        Public Property TIPO_CONDICION_IIBB() As Byte
            Get
                Return CType(Me("TIPO_CONDICION_IIBB"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("TIPO_CONDICION_IIBB") = value
            End Set
        End Property

        Public Property DESCRIPCION_TIPO_CONDICION_IIBB() As String
            Get
                Return CType(Me("DESCRIPCION_TIPO_CONDICION_IIBB"), String)
            End Get
            Set(ByVal value As String)
                Me("DESCRIPCION_TIPO_CONDICION_IIBB") = value
            End Set
        End Property

        ''' <summary>
        ''' A Single keeps only about seven significant digits, so a Decimal or Double rate assigned
        ''' here is rounded to that precision.
        ''' </summary>
        Public Property PORCENTAJE_IIBB() As Single
            Get
                Return CType(Me("PORCENTAJE_IIBB"), Single)
            End Get
            Set(ByVal value As Single)
                Me("PORCENTAJE_IIBB") = value
            End Set
        End Property

        Public Property TOTAL_NETO() As Decimal
            Get
                Return CType(Me("TOTAL_NETO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("TOTAL_NETO") = value
            End Set
        End Property

        Public Property TOTAL_IMPUESTO() As Decimal
            Get
                Return CType(Me("TOTAL_IMPUESTO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("TOTAL_IMPUESTO") = value
            End Set
        End Property
    End Class
End Class
