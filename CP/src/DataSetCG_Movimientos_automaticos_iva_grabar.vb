''' <summary>
''' Automatic entries computed in memory before saving (oCG_Movimientos_automaticos_iva): one ASIENTOS row per entry and its
''' IMPUTACIONES lines, one line per entry and account (key NUMERO, REGISTRO_CUENTA).
''' </summary>
Partial Public Class DataSetCG_Movimientos_automaticos_iva_grabar
    Inherits DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetCG_Movimientos_automaticos_iva_grabar"
        Me.Tables.Add(New ASIENTOSDataTable())
        ' ASIENTOS and IMPUTACIONES are added with no relation. Lines match their entry only by
        ' equal NUMERO, and deleting an entry leaves its lines in place.
        Me.Tables.Add(New IMPUTACIONESDataTable())
    End Sub

    Public ReadOnly Property ASIENTOS() As ASIENTOSDataTable
        Get
            ' Looks the table up by name and returns Nothing if the name changes.
            Return CType(Me.Tables("ASIENTOS"), ASIENTOSDataTable)
        End Get
    End Property

    Public ReadOnly Property IMPUTACIONES() As IMPUTACIONESDataTable
        Get
            Return CType(Me.Tables("IMPUTACIONES"), IMPUTACIONESDataTable)
        End Get
    End Property

    Partial Public Class ASIENTOSDataTable
        Inherits TypedTableBase(Of ASIENTOSRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "ASIENTOS"
            ' ASIENTOS has no key, so NUMERO may repeat and entries can only be found by scanning
            ' Rows or with Select.
            Me.Columns.Add("TIPO_AUTOMATICO", GetType(Byte))
            Me.Columns.Add("ANIO", GetType(Short))
            Me.Columns.Add("MES", GetType(Short))
            Me.Columns.Add("NUMERO", GetType(Integer))
            Me.Columns.Add("FECHA", GetType(Date))
            Me.Columns.Add("DESCRIPCION", GetType(String))
            ' A new entry reads VALIDO = False until code sets True. This is the only ASIENTOS
            ' column that can be read before it is assigned.
            Me.Columns.Add("VALIDO", GetType(Boolean)).DefaultValue = False
            ' REGISTRO_ASIENTO has no default, so its getter throws until a value is stored.
            Me.Columns.Add("REGISTRO_ASIENTO", GetType(Integer))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                ' Rows marked Deleted are still counted until AcceptChanges.
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As ASIENTOSRow
            Get
                Return CType(Me.Rows(index), ASIENTOSRow)
            End Get
        End Property

        Public Function NewASIENTOSRow() As ASIENTOSRow
            ' The entry is detached. VALIDO is already False and every other field is DBNull.
            Return CType(Me.NewRow(), ASIENTOSRow)
        End Function

        Public Sub AddASIENTOSRow(ByVal row As ASIENTOSRow)
            ' With no key, this only fails for a row already in a table.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            ' Lets DataTable create new empty tables of this typed class when it needs one.
            Return New ASIENTOSDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Makes NewRow return ASIENTOSRow, which the casts in Item and NewASIENTOSRow need.
            Return New ASIENTOSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(ASIENTOSRow)
        End Function
    End Class

    Partial Public Class IMPUTACIONESDataTable
        Inherits TypedTableBase(Of IMPUTACIONESRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "IMPUTACIONES"
            Me.Columns.Add("NUMERO", GetType(Integer))
            Me.Columns.Add("RENGLON", GetType(Integer))
            Me.Columns.Add("REGISTRO_CUENTA", GetType(Integer))
            Me.Columns.Add("CODIGO", GetType(String))
            Me.Columns.Add("DESCRIPCION", GetType(String))
            ' The amounts have no default and the table has no null tests. A line must set both,
            ' the unused side to 0, before either getter is read.
            Me.Columns.Add("IMPORTE_DEBE", GetType(Decimal))
            Me.Columns.Add("IMPORTE_HABER", GetType(Decimal))
            ' The key makes NUMERO and REGISTRO_CUENTA required, so adding a line missing either
            ' throws NoNullAllowedException. A second line with the same pair throws
            ' ConstraintException. RENGLON is not part of the key and may repeat.
            Me.PrimaryKey = New DataColumn() {Me.Columns("NUMERO"), Me.Columns("REGISTRO_CUENTA")}
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                ' Counts lines marked Deleted as well, until AcceptChanges.
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As IMPUTACIONESRow
            Get
                Return CType(Me.Rows(index), IMPUTACIONESRow)
            End Get
        End Property

        Public Function NewIMPUTACIONESRow() As IMPUTACIONESRow
            ' The line is detached and every field is DBNull. Both key columns must be filled
            ' before AddIMPUTACIONESRow.
            Return CType(Me.NewRow(), IMPUTACIONESRow)
        End Function

        Public Sub AddIMPUTACIONESRow(ByVal row As IMPUTACIONESRow)
            ' This is where the key is checked. A duplicate entry-and-account pair is rejected
            ' here, not when the fields are set.
            Me.Rows.Add(row)
        End Sub

        Public Function FindByNUMEROREGISTRO_CUENTA(ByVal numero As Integer, ByVal registro_cuenta As Integer) As IMPUTACIONESRow
            ' The arguments follow the key order: entry number first, then account. It returns
            ' Nothing when absent. For entry 5 and account 120, the first call returns Nothing and
            ' a line with 100 is added; a later call returns that line, so adding 40 to its amount
            ' gives 140 instead of a duplicate.
            Return CType(Me.Rows.Find(New Object() {numero, registro_cuenta}), IMPUTACIONESRow)
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            ' Creates a new IMPUTACIONESDataTable. Its constructor sets the two-column key again.
            Return New IMPUTACIONESDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Makes NewRow return IMPUTACIONESRow, which every cast to that type here relies on.
            Return New IMPUTACIONESRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            ' DataTable uses this type for typed row arrays, such as those returned by Select.
            Return GetType(IMPUTACIONESRow)
        End Function
    End Class

    Partial Public Class ASIENTOSRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            ' Friend, so entries outside the assembly come only from NewASIENTOSRow.
            MyBase.New(rb)
        End Sub

        Public Property TIPO_AUTOMATICO() As Byte
            Get
                Return CType(Me("TIPO_AUTOMATICO"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("TIPO_AUTOMATICO") = value
            End Set
        End Property

        Public Property ANIO() As Short
            Get
                ' ANIO and MES are Short and have no default, so they throw until set.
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

        Public Property NUMERO() As Integer
            Get
                Return CType(Me("NUMERO"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NUMERO") = value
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

        Public Property DESCRIPCION() As String
            Get
                Return CType(Me("DESCRIPCION"), String)
            End Get
            Set(ByVal value As String)
                Me("DESCRIPCION") = value
            End Set
        End Property

        Public Property VALIDO() As Boolean
            Get
                ' Never throws for rows made by NewASIENTOSRow, since the column defaults to
                ' False.
                Return CType(Me("VALIDO"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("VALIDO") = value
            End Set
        End Property

        Public Property REGISTRO_ASIENTO() As Integer
            Get
                Return CType(Me("REGISTRO_ASIENTO"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("REGISTRO_ASIENTO") = value
            End Set
        End Property
    End Class

    Partial Public Class IMPUTACIONESRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            ' Friend, so lines outside the assembly come only from NewIMPUTACIONESRow.
            MyBase.New(rb)
        End Sub

        Public Property NUMERO() As Integer
            Get
                Return CType(Me("NUMERO"), Integer)
            End Get
            Set(ByVal value As Integer)
                ' Changing NUMERO on a line already in the table runs the key check again, and it
                ' throws if the new pair already exists.
                Me("NUMERO") = value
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

        Public Property REGISTRO_CUENTA() As Integer
            Get
                Return CType(Me("REGISTRO_CUENTA"), Integer)
            End Get
            Set(ByVal value As Integer)
                ' Changing the account of a stored line is also checked against the key, just like
                ' NUMERO.
                Me("REGISTRO_CUENTA") = value
            End Set
        End Property

        Public Property CODIGO() As String
            Get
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

        Public Property IMPORTE_DEBE() As Decimal
            Get
                ' Throws InvalidCastException if the debit side was never set, even when the line
                ' holds only a credit.
                Return CType(Me("IMPORTE_DEBE"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_DEBE") = value
            End Set
        End Property

        Public Property IMPORTE_HABER() As Decimal
            Get
                ' Same rule for the credit side: store 0 rather than leave it null if it will be
                ' read or summed.
                Return CType(Me("IMPORTE_HABER"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_HABER") = value
            End Set
        End Property
    End Class
End Class
