''' <summary>
''' Gross-income perceptions applied, as the agent's return lists them.
''' </summary>
Partial Public Class DataSetListados_movimientos_agentes_ingresos_brutos
    Inherits DataSet

    ''' <summary>
    ''' The one table of this DataSet, created and registered in Tables by the constructor.
    ''' </summary>
    Private tablePERCEPCIONES As PERCEPCIONESDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetListados_movimientos_agentes_ingresos_brutos"
        Me.tablePERCEPCIONES = New PERCEPCIONESDataTable()
        ' After this call Tables("PERCEPCIONES") and the PERCEPCIONES property return the same
        ' table.
        Me.Tables.Add(Me.tablePERCEPCIONES)
    End Sub

    Public ReadOnly Property PERCEPCIONES() As PERCEPCIONESDataTable
        Get
            Return Me.tablePERCEPCIONES
        End Get
    End Property

    Partial Public Class PERCEPCIONESDataTable
        Inherits TypedTableBase(Of PERCEPCIONESRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "PERCEPCIONES"
            ' Twenty columns are created in this order, and ordinal access and ItemArray follow
            ' it, from RENGLON first to NUMERO_DOCUMENTO_ASOCIADO last.
            Me.Columns.Add("RENGLON", GetType(Integer))
            ' VALIDO and ERRORR are plain columns with no default; each row needs them set before
            ' the typed getters can read them.
            Me.Columns.Add("VALIDO", GetType(Boolean))
            Me.Columns.Add("ERRORR", GetType(String))
            Me.Columns.Add("FECHA", GetType(Date))
            ' TIPO_COMPROBANTE and TIPO_DOCUMENTO are Short codes, each paired with text held in a
            ' separate column rather than looked up here.
            Me.Columns.Add("TIPO_COMPROBANTE", GetType(Short))
            Me.Columns.Add("DESCRIPCION_TIPO_COMPROBANTE", GetType(String))
            Me.Columns.Add("NUMERO1", GetType(Integer))
            Me.Columns.Add("NUMERO2", GetType(Integer))
            Me.Columns.Add("NOMBRE", GetType(String))
            Me.Columns.Add("TIPO_DOCUMENTO", GetType(Short))
            ' NUMERO_DOCUMENTO is a String, so leading zeros and separators are kept exactly as
            ' stored.
            Me.Columns.Add("NUMERO_DOCUMENTO", GetType(String))
            ' The three amount columns are Decimal, so values keep exact decimal digits with no
            ' binary rounding; nothing in this table computes IMPORTE from the other two.
            Me.Columns.Add("BASE_IMPONIBLE", GetType(Decimal))
            Me.Columns.Add("ALICUOTA", GetType(Decimal))
            Me.Columns.Add("IMPORTE", GetType(Decimal))
            ' TIPO_ASOCIADO is typed Object, so the column stores any assigned value, DBNull
            ' included, without converting it.
            Me.Columns.Add("TIPO_ASOCIADO", GetType(Object))
            Me.Columns.Add("DESCRIPCION_TIPO_COMPROBANTE_ASOCIADO", GetType(String))
            ' The associated number and date columns are typed like their main counterparts, so
            ' their getters throw on DBNull just as NUMERO1 and FECHA do.
            Me.Columns.Add("NUMERO1_ASOCIADO", GetType(Integer))
            Me.Columns.Add("NUMERO2_ASOCIADO", GetType(Integer))
            Me.Columns.Add("FECHA_ASOCIADO", GetType(Date))
            Me.Columns.Add("NUMERO_DOCUMENTO_ASOCIADO", GetType(String))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                ' Rows.Count, which counts rows marked Deleted until AcceptChanges.
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As PERCEPCIONESRow
            Get
                ' Zero-based; an index of Count or more throws.
                Return CType(Me.Rows(index), PERCEPCIONESRow)
            End Get
        End Property

        Public Function NewPERCEPCIONESRow() As PERCEPCIONESRow
            ' The row comes back detached with all twenty columns DBNull; it is not in the table
            ' until AddPERCEPCIONESRow.
            Return CType(Me.NewRow(), PERCEPCIONESRow)
        End Function

        Public Sub AddPERCEPCIONESRow(ByVal row As PERCEPCIONESRow)
            ' Rows.Add refuses a row that is Nothing or already attached to a table.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            ' Lets the base table build a new table of this kind, for example when cloning, with
            ' the twenty columns the constructor adds.
            Return New PERCEPCIONESDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Every row the table makes passes through here, so each one is a PERCEPCIONESRow and
            ' the typed casts succeed.
            Return New PERCEPCIONESRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            ' Gives the base table the row class to use for the row arrays it builds.
            Return GetType(PERCEPCIONESRow)
        End Function
    End Class

    Partial Public Class PERCEPCIONESRow
        Inherits DataRow

        ''' <summary>
        ''' Friend: callers outside this assembly get rows from NewPERCEPCIONESRow, not from New.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property RENGLON() As Integer
            Get
                ' Reading RENGLON while it is still DBNull makes this cast throw
                ' InvalidCastException.
                Return CType(Me("RENGLON"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("RENGLON") = value
            End Set
        End Property

        Public Property VALIDO() As Boolean
            Get
                ' An unset VALIDO throws here; it is not read as False.
                Return CType(Me("VALIDO"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("VALIDO") = value
            End Set
        End Property

        Public Property ERRORR() As String
            Get
                ' A row whose ERRORR was never set throws here rather than returning Nothing.
                Return CType(Me("ERRORR"), String)
            End Get
            Set(ByVal value As String)
                Me("ERRORR") = value
            End Set
        End Property

        Public Property FECHA() As Date
            Get
                ' FECHA must be assigned before reading, or the cast from DBNull throws.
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

        Public Property DESCRIPCION_TIPO_COMPROBANTE() As String
            Get
                Return CType(Me("DESCRIPCION_TIPO_COMPROBANTE"), String)
            End Get
            Set(ByVal value As String)
                Me("DESCRIPCION_TIPO_COMPROBANTE") = value
            End Set
        End Property

        Public Property NUMERO1() As Integer
            Get
                Return CType(Me("NUMERO1"), Integer)
            End Get
            Set(ByVal value As Integer)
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

        Public Property NOMBRE() As String
            Get
                Return CType(Me("NOMBRE"), String)
            End Get
            Set(ByVal value As String)
                Me("NOMBRE") = value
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

        Public Property NUMERO_DOCUMENTO() As String
            Get
                Return CType(Me("NUMERO_DOCUMENTO"), String)
            End Get
            Set(ByVal value As String)
                Me("NUMERO_DOCUMENTO") = value
            End Set
        End Property

        Public Property BASE_IMPONIBLE() As Decimal
            Get
                ' Throws if BASE_IMPONIBLE is DBNull; a zero base must be stored as 0 to read back
                ' as 0.
                Return CType(Me("BASE_IMPONIBLE"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("BASE_IMPONIBLE") = value
            End Set
        End Property

        Public Property ALICUOTA() As Decimal
            Get
                ' Same rule for ALICUOTA: DBNull throws, so a rate that should read as zero must
                ' be set to 0.
                Return CType(Me("ALICUOTA"), Decimal)
            End Get
            Set(ByVal value As Decimal)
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

        Public Property TIPO_ASOCIADO() As Object
            Get
                ' Returns the raw value with no cast, so an unset associated type comes back as
                ' DBNull.Value instead of throwing; callers must test for DBNull.
                Return Me("TIPO_ASOCIADO")
            End Get
            Set(ByVal value As Object)
                Me("TIPO_ASOCIADO") = value
            End Set
        End Property

        Public Property DESCRIPCION_TIPO_COMPROBANTE_ASOCIADO() As Object
            Get
                ' Object over a String column: the getter returns either the stored String or
                ' DBNull.Value and does not throw when nothing was stored.
                Return Me("DESCRIPCION_TIPO_COMPROBANTE_ASOCIADO")
            End Get
            Set(ByVal value As Object)
                ' The column converts the assigned value to its String type before storing it.
                Me("DESCRIPCION_TIPO_COMPROBANTE_ASOCIADO") = value
            End Set
        End Property

        Public Property NUMERO1_ASOCIADO() As Integer
            Get
                ' Unlike TIPO_ASOCIADO, this typed getter throws InvalidCastException when no
                ' associated number was stored, so rows without an associated voucher fail here.
                Return CType(Me("NUMERO1_ASOCIADO"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NUMERO1_ASOCIADO") = value
            End Set
        End Property

        Public Property NUMERO2_ASOCIADO() As Integer
            Get
                Return CType(Me("NUMERO2_ASOCIADO"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NUMERO2_ASOCIADO") = value
            End Set
        End Property

        Public Property FECHA_ASOCIADO() As Date
            Get
                ' FECHA_ASOCIADO follows the typed rule as well: a row with no associated date
                ' throws on read.
                Return CType(Me("FECHA_ASOCIADO"), Date)
            End Get
            Set(ByVal value As Date)
                Me("FECHA_ASOCIADO") = value
            End Set
        End Property

        Public Property NUMERO_DOCUMENTO_ASOCIADO() As Object
            Get
                ' Object over a String column like DESCRIPCION_TIPO_COMPROBANTE_ASOCIADO, so an
                ' unset value is returned as DBNull.Value rather than raising an error.
                Return Me("NUMERO_DOCUMENTO_ASOCIADO")
            End Get
            Set(ByVal value As Object)
                Me("NUMERO_DOCUMENTO_ASOCIADO") = value
            End Set
        End Property
    End Class
End Class
