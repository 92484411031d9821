''' <summary>
''' The company's activities copied into a new VAT period (frmLI_Movimientos_periodos).
''' </summary>
Partial Public Class DataSetLI_PERIODOS
    Inherits DataSet

    ''' <summary>
    ''' Holds the single table of this DataSet; the constructor creates it and registers it in
    ''' Tables, so this field and Tables("ACTIVIDADES") are the same object.
    ''' </summary>
    Private tableACTIVIDADES As ACTIVIDADESDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetLI_PERIODOS"
        Me.tableACTIVIDADES = New ACTIVIDADESDataTable()
        ' Registering the table in Tables is what ties it to this DataSet, and the set will not
        ' accept a second table named ACTIVIDADES.
        Me.Tables.Add(Me.tableACTIVIDADES)
    End Sub

    Public ReadOnly Property ACTIVIDADES() As ACTIVIDADESDataTable
        Get
            Return Me.tableACTIVIDADES
        End Get
    End Property

    Partial Public Class ACTIVIDADESDataTable
        Inherits TypedTableBase(Of ACTIVIDADESRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "ACTIVIDADES"
            ' Columns are created in this order, so ordinal indexes and ItemArray run REGISTRO,
            ' TIPO_REGIMEN_IIBB, PORCENTAJE_IIBB_INSCRIPTO, PORCENTAJE_IIBB_OTRO.
            Me.Columns.Add("REGISTRO", GetType(Integer))
            Me.Columns.Add("TIPO_REGIMEN_IIBB", GetType(Byte))
            ' Single keeps about seven significant digits: a rate such as 3.5 is stored exactly,
            ' but longer decimal fractions come back rounded.
            Me.Columns.Add("PORCENTAJE_IIBB_INSCRIPTO", GetType(Single))
            Me.Columns.Add("PORCENTAJE_IIBB_OTRO", GetType(Single))
        End Sub

        ''' <summary>
        ''' Returns Rows.Count, which still includes rows marked Deleted until AcceptChanges runs;
        ''' an empty table gives 0.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Zero-based; Rows throws IndexOutOfRangeException for an index below 0 or equal to or
        ''' above Count.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As ACTIVIDADESRow
            Get
                Return CType(Me.Rows(index), ACTIVIDADESRow)
            End Get
        End Property

        Public Function NewACTIVIDADESRow() As ACTIVIDADESRow
            ' NewRow builds the row through NewRowFromBuilder, so this cast holds; the row is
            ' detached, with every column DBNull, until AddACTIVIDADESRow puts it in the table.
            Return CType(Me.NewRow(), ACTIVIDADESRow)
        End Function

        Public Sub AddACTIVIDADESRow(ByVal row As ACTIVIDADESRow)
            ' Rows.Add throws if the row is Nothing or already belongs to a table.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            ' The DataTable base calls this when it needs a fresh table of the same kind, as in
            ' Clone, and gets this class with the four columns its constructor adds.
            Return New ACTIVIDADESDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Every row the table creates passes through here, which is why the casts in Item and
            ' NewACTIVIDADESRow succeed.
            Return New ACTIVIDADESRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(ACTIVIDADESRow)
        End Function
    End Class

    Partial Public Class ACTIVIDADESRow
        Inherits DataRow

        ''' <summary>
        ''' Friend: outside this assembly rows are obtained from the table's NewRow, which supplies
        ''' the DataRowBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property REGISTRO() As Integer
            Get
                ' Reading a column that is still DBNull makes this cast throw
                ' InvalidCastException, so REGISTRO must be set before it is read.
                Return CType(Me("REGISTRO"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("REGISTRO") = value
            End Set
        End Property

        Public Property TIPO_REGIMEN_IIBB() As Byte
            Get
                Return CType(Me("TIPO_REGIMEN_IIBB"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("TIPO_REGIMEN_IIBB") = value
            End Set
        End Property

        Public Property PORCENTAJE_IIBB_INSCRIPTO() As Single
            Get
                ' Same rule as the other getters: an unset percentage throws here rather than
                ' reading as 0.
                Return CType(Me("PORCENTAJE_IIBB_INSCRIPTO"), Single)
            End Get
            Set(ByVal value As Single)
                Me("PORCENTAJE_IIBB_INSCRIPTO") = value
            End Set
        End Property

        Public Property PORCENTAJE_IIBB_OTRO() As Single
            Get
                Return CType(Me("PORCENTAJE_IIBB_OTRO"), Single)
            End Get
            Set(ByVal value As Single)
                Me("PORCENTAJE_IIBB_OTRO") = value
            End Set
        End Property
    End Class
End Class
