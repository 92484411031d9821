''' <summary>
''' People listing (LI_TABLA_PERSONAS) with the VAT conditions and provinces it groups by.
''' </summary>
Partial Public Class DataSetListados_archivos_personas
    Inherits DataSet

    ''' <summary>
    ''' Each table is created and added to Tables by the constructor, in the order PERSONAS,
    ''' TIPOS_CONDICON_IVA, TIPOS_PROVINCIAS, which is also their index order in Tables.
    ''' </summary>
    Private tablePERSONAS As PERSONASDataTable
    Private tableTIPOS_CONDICON_IVA As TIPOS_CONDICON_IVADataTable
    Private tableTIPOS_PROVINCIAS As TIPOS_PROVINCIASDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetListados_archivos_personas"
        Me.tablePERSONAS = New PERSONASDataTable()
        ' Each Tables.Add attaches a table to this DataSet; the three names differ, so all three
        ' additions succeed.
        Me.Tables.Add(Me.tablePERSONAS)
        Me.tableTIPOS_CONDICON_IVA = New TIPOS_CONDICON_IVADataTable()
        Me.Tables.Add(Me.tableTIPOS_CONDICON_IVA)
        Me.tableTIPOS_PROVINCIAS = New TIPOS_PROVINCIASDataTable()
        Me.Tables.Add(Me.tableTIPOS_PROVINCIAS)
    End Sub

    Public ReadOnly Property PERSONAS() As PERSONASDataTable
        Get
            ' Returns the instance the constructor stored and added to Tables, so changes made
            ' through this property show up in Tables("PERSONAS") too.
            Return Me.tablePERSONAS
        End Get
    End Property

    Public ReadOnly Property TIPOS_CONDICON_IVA() As TIPOS_CONDICON_IVADataTable
        Get
            Return Me.tableTIPOS_CONDICON_IVA
        End Get
    End Property

    Public ReadOnly Property TIPOS_PROVINCIAS() As TIPOS_PROVINCIASDataTable
        Get
            Return Me.tableTIPOS_PROVINCIAS
        End Get
    End Property

    Partial Public Class PERSONASDataTable
        Inherits TypedTableBase(Of PERSONASRow)

        Public Sub New()
            MyBase.New()
            ' Unlike the other two tables, this constructor adds no columns, so a PERSONASRow has
            ' no fields until the caller adds columns to Columns.
            Me.TableName = "PERSONAS"
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                ' Counts rows still present in Rows, including any marked Deleted but not yet
                ' accepted; 0 for an empty table.
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As PERSONASRow
            Get
                ' Zero-based index into Rows; an index outside 0 to Count - 1 throws.
                Return CType(Me.Rows(index), PERSONASRow)
            End Get
        End Property

        Public Function NewPERSONASRow() As PERSONASRow
            ' The new row is detached; it joins the table only when passed to AddPERSONASRow.
            Return CType(Me.NewRow(), PERSONASRow)
        End Function

        Public Sub AddPERSONASRow(ByVal row As PERSONASRow)
            ' Adding a row that is Nothing, or one already in a table, throws from Rows.Add.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            ' Gives the base DataTable a fresh PERSONASDataTable whenever it must build a table of
            ' this kind, such as when cloning.
            Return New PERSONASDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Builds a PERSONASRow for every row the table creates, which keeps the casts in Item
            ' and NewPERSONASRow valid.
            Return New PERSONASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            ' Tells the base table which row class to use when it builds row arrays, so arrays it
            ' returns, such as from Select, are typed as PERSONASRow.
            Return GetType(PERSONASRow)
        End Function
    End Class

    Partial Public Class PERSONASRow
        Inherits DataRow

        ''' <summary>
        ''' Friend constructor: rows are made by the table through NewRow, which provides the
        ''' DataRowBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Partial Public Class TIPOS_CONDICON_IVADataTable
        Inherits TypedTableBase(Of TIPOS_CONDICON_IVARow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "TIPOS_CONDICON_IVA"
            ' TIPO is a Byte, so condition codes must fit in 0 to 255; DESCRIPCION holds the text
            ' shown for that code.
            Me.Columns.Add("TIPO", GetType(Byte))
            Me.Columns.Add("DESCRIPCION", GetType(String))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                ' Rows.Count, deleted-but-unaccepted rows included.
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As TIPOS_CONDICON_IVARow
            Get
                Return CType(Me.Rows(index), TIPOS_CONDICON_IVARow)
            End Get
        End Property

        Public Function NewTIPOS_CONDICON_IVARow() As TIPOS_CONDICON_IVARow
            ' Returns a detached row with TIPO and DESCRIPCION both DBNull until they are
            ' assigned.
            Return CType(Me.NewRow(), TIPOS_CONDICON_IVARow)
        End Function

        Public Sub AddTIPOS_CONDICON_IVARow(ByVal row As TIPOS_CONDICON_IVARow)
            ' The row must be detached and not Nothing, or Rows.Add throws.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            ' Used by the base table when it creates another table of this kind, so the copy has
            ' TIPO and DESCRIPCION.
            Return New TIPOS_CONDICON_IVADataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' All rows of this table come from here, so every row is a TIPOS_CONDICON_IVARow.
            Return New TIPOS_CONDICON_IVARow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(TIPOS_CONDICON_IVARow)
        End Function
    End Class

    Partial Public Class TIPOS_CONDICON_IVARow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property TIPO() As Byte
            Get
                ' A new row has DBNull in TIPO until it is set, and reading it then makes this
                ' cast throw InvalidCastException.
                Return CType(Me("TIPO"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("TIPO") = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                ' An unset DESCRIPCION also throws here rather than returning Nothing, because
                ' CType does not turn DBNull into a String.
                Return CType(Me("DESCRIPCION"), String)
            End Get
            Set(ByVal value As String)
                Me("DESCRIPCION") = value
            End Set
        End Property
    End Class

    Partial Public Class TIPOS_PROVINCIASDataTable
        Inherits TypedTableBase(Of TIPOS_PROVINCIASRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "TIPOS_PROVINCIAS"
            ' CODIGO is a Short, so province codes range from -32768 to 32767; NOMBRE is the
            ' matching text.
            Me.Columns.Add("CODIGO", GetType(Short))
            Me.Columns.Add("NOMBRE", GetType(String))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                ' Includes rows marked Deleted until changes are accepted.
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As TIPOS_PROVINCIASRow
            Get
                ' Zero-based; an index past the last row throws.
                Return CType(Me.Rows(index), TIPOS_PROVINCIASRow)
            End Get
        End Property

        Public Function NewTIPOS_PROVINCIASRow() As TIPOS_PROVINCIASRow
            ' Returns a detached row whose CODIGO and NOMBRE are DBNull until set.
            Return CType(Me.NewRow(), TIPOS_PROVINCIASRow)
        End Function

        Public Sub AddTIPOS_PROVINCIASRow(ByVal row As TIPOS_PROVINCIASRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            Return New TIPOS_PROVINCIASDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Every row the table builds is a TIPOS_PROVINCIASRow, so the typed casts in this
            ' class hold.
            Return New TIPOS_PROVINCIASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(TIPOS_PROVINCIASRow)
        End Function
    End Class

    Partial Public Class TIPOS_PROVINCIASRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property CODIGO() As Short
            Get
                ' Throws InvalidCastException when CODIGO is still DBNull, so a row read before
                ' CODIGO is set fails here.
                Return CType(Me("CODIGO"), Short)
            End Get
            Set(ByVal value As Short)
                Me("CODIGO") = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                ' An unset NOMBRE throws here as well instead of yielding Nothing.
                Return CType(Me("NOMBRE"), String)
            End Get
            Set(ByVal value As String)
                Me("NOMBRE") = value
            End Set
        End Property
    End Class
End Class
