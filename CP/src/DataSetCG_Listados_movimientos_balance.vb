''' <summary>
''' Trial balance rows, one per account (cBalance_sumas_y_saldos). NIVEL and ACTIVO to PATRIMONIO start at 0: each row sets
''' only the column of its account type, the totals add all five, and the totals row passes the level filter.
''' </summary>
Partial Public Class DataSetCG_Listados_movimientos_balance
    Inherits DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetCG_Listados_movimientos_balance"
        ' Adds the single BALANCE table. The BALANCE property looks it up by that name and returns
        ' Nothing if the table name changes.
        Me.Tables.Add(New BALANCEDataTable())
    End Sub

    Public ReadOnly Property BALANCE() As BALANCEDataTable
        Get
            Return CType(Me.Tables("BALANCE"), BALANCEDataTable)
        End Get
    End Property

    Partial Public Class BALANCEDataTable
        Inherits TypedTableBase(Of BALANCERow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "BALANCE"
            ' There is no key, so several rows may share one CODIGO and the table has no lookup by
            ' code. A caller must scan Rows or use Select.
            Me.Columns.Add("CODIGO", GetType(String))
            Me.Columns.Add("DESCRIPCION", GetType(String))
            ' IMPUTABLE, the four amounts, CANTIDAD_ASIENTOS and CLAVE_SORT have no default and
            ' start as DBNull. Their typed getters throw InvalidCastException if read before they
            ' are set.
            Me.Columns.Add("IMPUTABLE", GetType(Boolean))
            ' CByte keeps the default the same Byte type as the column. A row whose level is never
            ' assigned reads 0.
            Me.Columns.Add("NIVEL", GetType(Byte)).DefaultValue = CByte(0)
            Me.Columns.Add("IMPORTE_DEBE", GetType(Decimal))
            Me.Columns.Add("IMPORTE_HABER", GetType(Decimal))
            Me.Columns.Add("CANTIDAD_ASIENTOS", GetType(Integer))
            Me.Columns.Add("SALDO_DEUDOR", GetType(Decimal))
            Me.Columns.Add("SALDO_ACREEDOR", GetType(Decimal))
            ' These defaults are applied by NewRow. A row that sets only ACTIVO = 1500 reads 0 in
            ' PASIVO, INGRESO, EGRESO and PATRIMONIO, so the five add to 1500 without null checks.
            Me.Columns.Add("ACTIVO", GetType(Decimal)).DefaultValue = 0D
            Me.Columns.Add("PASIVO", GetType(Decimal)).DefaultValue = 0D
            Me.Columns.Add("INGRESO", GetType(Decimal)).DefaultValue = 0D
            Me.Columns.Add("EGRESO", GetType(Decimal)).DefaultValue = 0D
            Me.Columns.Add("PATRIMONIO", GetType(Decimal)).DefaultValue = 0D
            ' This is a text column. Any sort on it compares strings, so "10" comes before "9"
            ' unless numeric parts are padded to equal width.
            Me.Columns.Add("CLAVE_SORT", GetType(String))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                ' Counts rows marked Deleted as well, until AcceptChanges.
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As BALANCERow
            Get
                Return CType(Me.Rows(index), BALANCERow)
            End Get
        End Property

        Public Function NewBALANCERow() As BALANCERow
            ' The NIVEL and five-type defaults are already filled in here. The row stays outside
            ' the table until AddBALANCERow.
            Return CType(Me.NewRow(), BALANCERow)
        End Function

        Public Sub AddBALANCERow(ByVal row As BALANCERow)
            ' With no key or unique constraint, adding only fails for a row that already belongs
            ' to a table.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            ' Lets DataTable create new empty tables of this typed class, for example when it
            ' copies the table.
            Return New BALANCEDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Makes NewRow return BALANCERow, which every cast to BALANCERow here relies on.
            Return New BALANCERow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            ' DataTable uses this row type when it builds typed row arrays, such as the result of
            ' Select.
            Return GetType(BALANCERow)
        End Function
    End Class

    Partial Public Class BALANCERow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            ' Friend, so callers outside the assembly create rows through NewBALANCERow.
            MyBase.New(rb)
        End Sub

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

        Public Property IMPUTABLE() As Boolean
            Get
                Return CType(Me("IMPUTABLE"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("IMPUTABLE") = value
            End Set
        End Property

        Public Property NIVEL() As Byte
            Get
                ' Reads 0 for rows never given a level, because of the column default. It throws
                ' only if DBNull was assigned explicitly.
                Return CType(Me("NIVEL"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("NIVEL") = value
            End Set
        End Property

        Public Property IMPORTE_DEBE() As Decimal
            Get
                ' Unlike the five account-type columns, the debit and credit totals must be
                ' assigned before they are read.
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

        Public Property CANTIDAD_ASIENTOS() As Integer
            Get
                ' CANTIDAD_ASIENTOS has no default, so this getter throws until a count is stored,
                ' even a count of 0.
                Return CType(Me("CANTIDAD_ASIENTOS"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("CANTIDAD_ASIENTOS") = value
            End Set
        End Property

        Public Property SALDO_DEUDOR() As Decimal
            Get
                ' SALDO_DEUDOR and SALDO_ACREEDOR have no default, so a row must set both, one of
                ' them possibly 0, before either is read.
                Return CType(Me("SALDO_DEUDOR"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("SALDO_DEUDOR") = value
            End Set
        End Property

        Public Property SALDO_ACREEDOR() As Decimal
            Get
                Return CType(Me("SALDO_ACREEDOR"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("SALDO_ACREEDOR") = value
            End Set
        End Property

        Public Property ACTIVO() As Decimal
            Get
                ' ACTIVO, PASIVO, INGRESO, EGRESO and PATRIMONIO can all be read without being set
                ' first, thanks to the 0 default.
                Return CType(Me("ACTIVO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("ACTIVO") = value
            End Set
        End Property

        Public Property PASIVO() As Decimal
            Get
                Return CType(Me("PASIVO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("PASIVO") = value
            End Set
        End Property

        Public Property INGRESO() As Decimal
            Get
                Return CType(Me("INGRESO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("INGRESO") = value
            End Set
        End Property

        Public Property EGRESO() As Decimal
            Get
                Return CType(Me("EGRESO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("EGRESO") = value
            End Set
        End Property

        Public Property PATRIMONIO() As Decimal
            Get
                Return CType(Me("PATRIMONIO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("PATRIMONIO") = value
            End Set
        End Property

        Public Property CLAVE_SORT() As String
            Get
                Return CType(Me("CLAVE_SORT"), String)
            End Get
            Set(ByVal value As String)
                Me("CLAVE_SORT") = value
            End Set
        End Property
    End Class
End Class
