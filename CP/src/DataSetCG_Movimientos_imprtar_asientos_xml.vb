''' <summary>
''' Entries read from an XML file (oCG_Movimientos_importacion_asientos_xml): the file holds ASIENTOS and IMPUTACIONES
''' elements with these columns, linked by NUMERO. ERRORES collects what the check finds.
''' </summary>
Partial Public Class DataSetCG_Movimientos_imprtar_asientos_xml
    Inherits DataSet

    ''' <summary>
    ''' Adds the three tables in a fixed order, so Tables(0) is ASIENTOS, Tables(1) IMPUTACIONES and
    ''' Tables(2) ERRORES. DataSetName becomes the root element name when the set is written with
    ''' WriteXml.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetCG_Movimientos_imprtar_asientos_xml"
        ' No DataRelation or constraint joins ASIENTOS and IMPUTACIONES. The NUMERO link is kept
        ' only by the code that fills them, so an IMPUTACIONES row whose NUMERO has no ASIENTOS
        ' row is accepted.
        Me.Tables.Add(New ASIENTOS1DataTable())
        Me.Tables.Add(New IMPUTACIONESDataTable())
        Me.Tables.Add(New ERRORESDataTable())
    End Sub

    ''' <summary>
    ''' The lookup uses the TableName "ASIENTOS" rather than the class name. If the name set in the
    ''' ASIENTOS1DataTable constructor changed, Tables would return Nothing and so would this
    ''' property.
    ''' </summary>
    Public ReadOnly Property ASIENTOS1() As ASIENTOS1DataTable
        Get
            Return CType(Me.Tables("ASIENTOS"), ASIENTOS1DataTable)
        End Get
    End Property

    Public ReadOnly Property IMPUTACIONES() As IMPUTACIONESDataTable
        Get
            ' Searches Tables by name on each call and caches nothing.
            Return CType(Me.Tables("IMPUTACIONES"), IMPUTACIONESDataTable)
        End Get
    End Property

    Public ReadOnly Property ERRORES() As ERRORESDataTable
        Get
            ' Uses the same name lookup, so it depends on the ERRORESDataTable constructor keeping
            ' the TableName "ERRORES".
            Return CType(Me.Tables("ERRORES"), ERRORESDataTable)
        End Get
    End Property

    Partial Public Class ASIENTOS1DataTable
        Inherits TypedTableBase(Of ASIENTOS1Row)

        ''' <summary>
        ''' The columns allow DBNull and have no default values. A fresh row therefore holds DBNull
        ''' in NUMERO, FECHA and DESCRIPCION until each one is set.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "ASIENTOS"
            Me.Columns.Add("NUMERO", GetType(Integer))
            Me.Columns.Add("FECHA", GetType(Date))
            Me.Columns.Add("DESCRIPCION", GetType(String))
        End Sub

        ''' <summary>
        ''' Returns Rows.Count, which still counts rows marked Deleted until AcceptChanges removes
        ''' them.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The index is zero-based over Rows. Any index outside 0 to Count-1 throws from the
        ''' DataRowCollection.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As ASIENTOS1Row
            Get
                Return CType(Me.Rows(index), ASIENTOS1Row)
            End Get
        End Property

        ''' <summary>
        ''' The row comes back detached and joins the table only through AddASIENTOS1Row. The cast
        ''' succeeds because NewRowFromBuilder builds an ASIENTOS1Row.
        ''' </summary>
        Public Function NewASIENTOS1Row() As ASIENTOS1Row
            Return CType(Me.NewRow(), ASIENTOS1Row)
        End Function

        Public Sub AddASIENTOS1Row(ByVal row As ASIENTOS1Row)
            ' Rows.Add throws ArgumentException if the row already belongs to a table, so each row
            ' can be added only once.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            ' DataTable calls this from Clone and Copy, so copies keep this class and its typed
            ' rows.
            Return New ASIENTOS1DataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' NewRow goes through here, which is what lets the casts in Item and NewASIENTOS1Row
            ' succeed.
            Return New ASIENTOS1Row(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            ' Arrays of rows that the table builds itself are created with this element type.
            Return GetType(ASIENTOS1Row)
        End Function
    End Class

    Partial Public Class IMPUTACIONESDataTable
        Inherits TypedTableBase(Of IMPUTACIONESRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "IMPUTACIONES"
            ' Lines are identified by NUMERO plus RENGLON, but no primary key or unique constraint
            ' is set, so a repeated NUMERO/RENGLON pair is stored twice.
            Me.Columns.Add("NUMERO", GetType(Integer))
            Me.Columns.Add("RENGLON", GetType(Integer))
            Me.Columns.Add("CODIGO_CUENTA", GetType(String))
            ' Debe and haber are separate Decimal columns. Nothing here requires one of them to be
            ' zero, or the totals of an entry to balance.
            Me.Columns.Add("IMPORTE_DEBE", GetType(Decimal))
            Me.Columns.Add("IMPORTE_HABER", GetType(Decimal))
            Me.Columns.Add("DESCRIPCION", GetType(String))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As IMPUTACIONESRow
            Get
                Return CType(Me.Rows(index), IMPUTACIONESRow)
            End Get
        End Property

        Public Function NewIMPUTACIONESRow() As IMPUTACIONESRow
            Return CType(Me.NewRow(), IMPUTACIONESRow)
        End Function

        Public Sub AddIMPUTACIONESRow(ByVal row As IMPUTACIONESRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            Return New IMPUTACIONESDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New IMPUTACIONESRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(IMPUTACIONESRow)
        End Function
    End Class

    Partial Public Class ERRORESDataTable
        Inherits TypedTableBase(Of ERRORESRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "ERRORES"
            ' Holds one String column per message. There is no key, so the same text can be added
            ' more than once.
            Me.Columns.Add("ERRORR", GetType(String))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As ERRORESRow
            Get
                Return CType(Me.Rows(index), ERRORESRow)
            End Get
        End Property

        Public Function NewERRORESRow() As ERRORESRow
            Return CType(Me.NewRow(), ERRORESRow)
        End Function

        Public Sub AddERRORESRow(ByVal row As ERRORESRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            Return New ERRORESDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ERRORESRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(ERRORESRow)
        End Function
    End Class

    Partial Public Class ASIENTOS1Row
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property NUMERO() As Integer
            Get
                ' If the column still holds DBNull, CType cannot turn it into Integer and throws
                ' InvalidCastException. Callers can test with IsNull("NUMERO") first.
                Return CType(Me("NUMERO"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NUMERO") = value
            End Set
        End Property

        Public Property FECHA() As Date
            Get
                ' An unset FECHA throws InvalidCastException on read in the same way.
                Return CType(Me("FECHA"), Date)
            End Get
            Set(ByVal value As Date)
                Me("FECHA") = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                ' For a String column, CType on DBNull also throws InvalidCastException rather
                ' than returning Nothing.
                Return CType(Me("DESCRIPCION"), String)
            End Get
            Set(ByVal value As String)
                Me("DESCRIPCION") = value
            End Set
        End Property
    End Class

    Partial Public Class IMPUTACIONESRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property NUMERO() As Integer
            Get
                Return CType(Me("NUMERO"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NUMERO") = value
            End Set
        End Property

        Public Property RENGLON() As Integer
            Get
                ' Integer here, so RENGLON values are not limited to the Short range used by the
                ' ledger set.
                Return CType(Me("RENGLON"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("RENGLON") = value
            End Set
        End Property

        Public Property CODIGO_CUENTA() As String
            Get
                Return CType(Me("CODIGO_CUENTA"), String)
            End Get
            Set(ByVal value As String)
                Me("CODIGO_CUENTA") = value
            End Set
        End Property

        Public Property IMPORTE_DEBE() As Decimal
            Get
                ' Amounts are Decimal, so sums of debe and haber add up without binary rounding. A
                ' DBNull value throws on read like the other columns.
                Return CType(Me("IMPORTE_DEBE"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_DEBE") = value
            End Set
        End Property

        Public Property IMPORTE_HABER() As Decimal
            Get
                Return CType(Me("IMPORTE_HABER"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_HABER") = value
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
    End Class

    Partial Public Class ERRORESRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ERRORR() As String
            Get
                ' The getter and setter must spell the column ERRORR exactly as the constructor
                ' does, or DataRow throws ArgumentException for an unknown column.
                Return CType(Me("ERRORR"), String)
            End Get
            Set(ByVal value As String)
                Me("ERRORR") = value
            End Set
        End Property
    End Class
End Class
