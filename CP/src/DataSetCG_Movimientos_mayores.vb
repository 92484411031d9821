''' <summary>
''' Ledger accounts (frmCG_Movimientos_mayores and _pantalla): the chosen accounts, and the MAYOR lines with the running
''' balance per account.
''' </summary>
Partial Public Class DataSetCG_Movimientos_mayores
    Inherits DataSet

    Public Sub New()
        MyBase.New()
        ' Adds TABLA_CUENTAS, then MAYOR, with no DataRelation between them. MAYOR.REGISTRO_CUENTA
        ' and TABLA_CUENTAS.REGISTRO are matched only by the code that fills them.
        Me.DataSetName = "DataSetCG_Movimientos_mayores"
        Me.Tables.Add(New TABLA_CUENTASDataTable())
        Me.Tables.Add(New MAYORDataTable())
    End Sub

    Public ReadOnly Property TABLA_CUENTAS() As TABLA_CUENTASDataTable
        Get
            ' Looks the table up by name on each call. The string must match the TableName set in
            ' the TABLA_CUENTASDataTable constructor.
            Return CType(Me.Tables("TABLA_CUENTAS"), TABLA_CUENTASDataTable)
        End Get
    End Property

    Public ReadOnly Property MAYOR() As MAYORDataTable
        Get
            ' Returns Nothing if no table named "MAYOR" is in Tables.
            Return CType(Me.Tables("MAYOR"), MAYORDataTable)
        End Get
    End Property

    Partial Public Class TABLA_CUENTASDataTable
        Inherits TypedTableBase(Of TABLA_CUENTASRow)

        Public Sub New()
            MyBase.New()
            ' No primary key is set on REGISTRO or CODIGO. The same account can therefore be
            ' listed twice, and the table has no Find method.
            Me.TableName = "TABLA_CUENTAS"
            Me.Columns.Add("REGISTRO", GetType(Integer))
            Me.Columns.Add("CODIGO", GetType(String))
            Me.Columns.Add("DESCRIPCION", GetType(String))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                ' Rows marked Deleted are still counted until AcceptChanges.
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As TABLA_CUENTASRow
            Get
                Return CType(Me.Rows(index), TABLA_CUENTASRow)
            End Get
        End Property

        Public Function NewTABLA_CUENTASRow() As TABLA_CUENTASRow
            ' The row is detached until AddTABLA_CUENTASRow adds it.
            Return CType(Me.NewRow(), TABLA_CUENTASRow)
        End Function

        Public Sub AddTABLA_CUENTASRow(ByVal row As TABLA_CUENTASRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            Return New TABLA_CUENTASDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New TABLA_CUENTASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(TABLA_CUENTASRow)
        End Function
    End Class

    Partial Public Class MAYORDataTable
        Inherits TypedTableBase(Of MAYORRow)

        ''' <summary>
        ''' Each MAYOR line repeats the account code and description next to REGISTRO_CUENTA.
        ''' Keeping those copies in step with TABLA_CUENTAS is left to the caller.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "MAYOR"
            Me.Columns.Add("REGISTRO_CUENTA", GetType(Integer))
            Me.Columns.Add("NUMERO", GetType(Integer))
            Me.Columns.Add("FECHA", GetType(Date))
            ' RENGLON is Short here, while the other sets use Integer. Values above 32767 cannot
            ' be stored: converting 40000 to Short throws OverflowException before the setter
            ' runs.
            Me.Columns.Add("RENGLON", GetType(Short))
            Me.Columns.Add("CODIGO_CUENTA", GetType(String))
            Me.Columns.Add("DESCRIPCION_CUENTA", GetType(String))
            Me.Columns.Add("DESCRIPCION", GetType(String))
            Me.Columns.Add("IMPORTE_DEBE", GetType(Decimal))
            Me.Columns.Add("IMPORTE_HABER", GetType(Decimal))
            ' SALDO is a stored value with no Expression. Changing IMPORTE_DEBE or IMPORTE_HABER
            ' on a row does not update it.
            Me.Columns.Add("SALDO", GetType(Decimal))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As MAYORRow
            Get
                ' An index outside 0 to Count-1 throws from the DataRowCollection.
                Return CType(Me.Rows(index), MAYORRow)
            End Get
        End Property

        Public Function NewMAYORRow() As MAYORRow
            Return CType(Me.NewRow(), MAYORRow)
        End Function

        Public Sub AddMAYORRow(ByVal row As MAYORRow)
            ' Rows.Add throws ArgumentException if the row already belongs to a table.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            ' Clone and Copy call this so the copy is a MAYORDataTable again.
            Return New MAYORDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Rows created by NewRow are MAYORRow instances only because of this override.
            Return New MAYORRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(MAYORRow)
        End Function
    End Class

    Partial Public Class TABLA_CUENTASRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property REGISTRO() As Integer
            Get
                Return CType(Me("REGISTRO"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("REGISTRO") = value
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
    End Class

    Partial Public Class MAYORRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property REGISTRO_CUENTA() As Integer
            Get
                ' The getter throws InvalidCastException if the column still holds DBNull.
                Return CType(Me("REGISTRO_CUENTA"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("REGISTRO_CUENTA") = value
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

        Public Property RENGLON() As Short
            Get
                ' CType to Short also throws InvalidCastException on DBNull.
                Return CType(Me("RENGLON"), Short)
            End Get
            Set(ByVal value As Short)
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

        Public Property DESCRIPCION_CUENTA() As String
            Get
                Return CType(Me("DESCRIPCION_CUENTA"), String)
            End Get
            Set(ByVal value As String)
                Me("DESCRIPCION_CUENTA") = value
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
                ' Reading any of the Decimal columns of a fresh row before it is set throws.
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

        Public Property SALDO() As Decimal
            Get
                ' Returns whatever the filling code stored; nothing in this row recomputes the
                ' balance.
                Return CType(Me("SALDO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("SALDO") = value
            End Set
        End Property
    End Class
End Class
