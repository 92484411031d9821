''' <summary>
''' Lines of the entry being edited (frmCG_Movimientos_asientos_grabar). A line holds either IMPORTE_DEBE or IMPORTE_HABER;
''' the other stays null.
''' </summary>
Partial Public Class DataSetCG_Movimientos_asientos_grabar
    Inherits DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetCG_Movimientos_asientos_grabar"
        ' Adds the single RENGLONES table. The RENGLONES property looks it up by that name.
        Me.Tables.Add(New RENGLONESDataTable())
    End Sub

    Public ReadOnly Property RENGLONES() As RENGLONESDataTable
        Get
            Return CType(Me.Tables("RENGLONES"), RENGLONESDataTable)
        End Get
    End Property

    Partial Public Class RENGLONESDataTable
        Inherits TypedTableBase(Of RENGLONESRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "RENGLONES"
            ' No column has a default and the table has no key. Lines may repeat ORDEN or account
            ' code, and Rows keeps insertion order, not ORDEN order.
            Me.Columns.Add("ORDEN", GetType(Short))
            Me.Columns.Add("CODIGO_CUENTA", GetType(String))
            Me.Columns.Add("DESCRIPCION_CUENTA", GetType(String))
            Me.Columns.Add("IMPORTE_DEBE", GetType(Decimal))
            Me.Columns.Add("IMPORTE_HABER", GetType(Decimal))
            Me.Columns.Add("DESCRIPCION", GetType(String))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                ' Includes lines marked Deleted until AcceptChanges. A loop over Item must skip
                ' them, because reading a deleted row's fields throws.
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As RENGLONESRow
            Get
                Return CType(Me.Rows(index), RENGLONESRow)
            End Get
        End Property

        Public Function NewRENGLONESRow() As RENGLONESRow
            ' Every column of the new line is DBNull, both amounts included. It is not in the
            ' table until AddRENGLONESRow.
            Return CType(Me.NewRow(), RENGLONESRow)
        End Function

        Public Sub AddRENGLONESRow(ByVal row As RENGLONESRow)
            ' With no constraints, this only fails if the row is already in a table.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            Return New RENGLONESDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Makes NewRow yield RENGLONESRow, so the casts in Item and NewRENGLONESRow hold.
            Return New RENGLONESRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(RENGLONESRow)
        End Function
    End Class

    Partial Public Class RENGLONESRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            ' Friend, so lines are built only through NewRENGLONESRow outside the assembly.
            MyBase.New(rb)
        End Sub

        Public Property ORDEN() As Short
            Get
                Return CType(Me("ORDEN"), Short)
            End Get
            Set(ByVal value As Short)
                Me("ORDEN") = value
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

        Public Property DESCRIPCION_CUENTA() As String
            Get
                Return CType(Me("DESCRIPCION_CUENTA"), String)
            End Get
            Set(ByVal value As String)
                Me("DESCRIPCION_CUENTA") = value
            End Set
        End Property

        Public Property IMPORTE_DEBE() As Decimal
            Get
                ' Throws InvalidCastException on a credit line, where this side is null. Check
                ' IsIMPORTE_DEBENull first.
                Return CType(Me("IMPORTE_DEBE"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                ' Takes only a Decimal. Clearing the debit side back to null needs
                ' row("IMPORTE_DEBE") = DBNull.Value.
                Me("IMPORTE_DEBE") = value
            End Set
        End Property

        Public Property IMPORTE_HABER() As Decimal
            Get
                ' Same rule as the debit getter: test IsIMPORTE_HABERNull before reading, or a
                ' debit line throws.
                Return CType(Me("IMPORTE_HABER"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                ' Setting this on a debit line does not clear IMPORTE_DEBE. The table does not
                ' stop a line from holding both amounts.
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

        Public Function IsIMPORTE_DEBENull() As Boolean
            ' This null test is the only way to tell which side a line holds without catching the
            ' cast error from the getter.
            Return Me.IsNull("IMPORTE_DEBE")
        End Function

        Public Function IsIMPORTE_HABERNull() As Boolean
            Return Me.IsNull("IMPORTE_HABER")
        End Function
    End Class
End Class
