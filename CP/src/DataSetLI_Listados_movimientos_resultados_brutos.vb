''' <summary>
''' Gross results of the period: sales and purchases, taxed, exempt and untaxed.
''' </summary>
Partial Public Class DataSetLI_Listados_movimientos_resultados_brutos
    Inherits DataSet

    ''' <summary>
    ''' Holds the single table. The constructor both assigns it and adds it to Tables.
    ''' </summary>
    Private tableRESULTADOS_BRUTOS As RESULTADOS_BRUTOSDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetLI_Listados_movimientos_resultados_brutos"
        Me.tableRESULTADOS_BRUTOS = New RESULTADOS_BRUTOSDataTable()
        Me.Tables.Add(Me.tableRESULTADOS_BRUTOS)
    End Sub

    Public ReadOnly Property RESULTADOS_BRUTOS() As RESULTADOS_BRUTOSDataTable
        Get
            Return Me.tableRESULTADOS_BRUTOS
        End Get
    End Property

    Partial Public Class RESULTADOS_BRUTOSDataTable
        Inherits TypedTableBase(Of RESULTADOS_BRUTOSRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "RESULTADOS_BRUTOS"
            ' The six Decimal columns take ordinals in the order they are added: VENTAS_GRAVADO is
            ' 0 and COMPRAS_NO_GRAVADO is 5. ItemArray uses the same order, so reordering these
            ' calls moves values for any ordinal-based access.
            Me.Columns.Add("VENTAS_GRAVADO", GetType(Decimal))
            Me.Columns.Add("VENTAS_EXENTO", GetType(Decimal))
            Me.Columns.Add("VENTAS_NO_GRAVADO", GetType(Decimal))
            Me.Columns.Add("COMPRAS_GRAVADO", GetType(Decimal))
            Me.Columns.Add("COMPRAS_EXENTO", GetType(Decimal))
            Me.Columns.Add("COMPRAS_NO_GRAVADO", GetType(Decimal))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                ' Includes rows whose RowState is Deleted until AcceptChanges runs, so one deleted
                ' row out of two still gives 2.
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As RESULTADOS_BRUTOSRow
            Get
                Return CType(Me.Rows(index), RESULTADOS_BRUTOSRow)
            End Get
        End Property

        Public Function NewRESULTADOS_BRUTOSRow() As RESULTADOS_BRUTOSRow
            ' The returned row already has all six columns set to DBNull. It is not in the table
            ' until it is passed to AddRESULTADOS_BRUTOSRow.
            Return CType(Me.NewRow(), RESULTADOS_BRUTOSRow)
        End Function

        Public Sub AddRESULTADOS_BRUTOSRow(ByVal row As RESULTADOS_BRUTOSRow)
            ' Rows.Add throws ArgumentException when the row is already in a table, so each new
            ' row can be added only once.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            ' Clone and Copy call this, so their results are RESULTADOS_BRUTOSDataTable rather
            ' than a plain DataTable.
            Return New RESULTADOS_BRUTOSDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New RESULTADOS_BRUTOSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(RESULTADOS_BRUTOSRow)
        End Function
    End Class

    Partial Public Class RESULTADOS_BRUTOSRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            ' Because this constructor is Friend, outside code gets rows only through
            ' NewRESULTADOS_BRUTOSRow.
            MyBase.New(rb)
        End Sub

        Public Property VENTAS_GRAVADO() As Decimal
            Get
                ' A new row holds DBNull in every column until it is set, and CType from DBNull to
                ' Decimal throws InvalidCastException, so set each value before reading it.
                Return CType(Me("VENTAS_GRAVADO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                ' Each property reads and writes by column name. Renaming a column in the table
                ' constructor without changing these strings makes the indexer throw
                ' ArgumentException.
                Me("VENTAS_GRAVADO") = value
            End Set
        End Property

        Public Property VENTAS_EXENTO() As Decimal
            Get
                Return CType(Me("VENTAS_EXENTO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("VENTAS_EXENTO") = value
            End Set
        End Property

        Public Property VENTAS_NO_GRAVADO() As Decimal
            Get
                Return CType(Me("VENTAS_NO_GRAVADO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("VENTAS_NO_GRAVADO") = value
            End Set
        End Property

        Public Property COMPRAS_GRAVADO() As Decimal
            Get
                ' Like the sales getters, this throws InvalidCastException on a row whose
                ' COMPRAS_GRAVADO was never assigned.
                Return CType(Me("COMPRAS_GRAVADO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("COMPRAS_GRAVADO") = value
            End Set
        End Property

        Public Property COMPRAS_EXENTO() As Decimal
            Get
                Return CType(Me("COMPRAS_EXENTO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("COMPRAS_EXENTO") = value
            End Set
        End Property

        Public Property COMPRAS_NO_GRAVADO() As Decimal
            Get
                Return CType(Me("COMPRAS_NO_GRAVADO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("COMPRAS_NO_GRAVADO") = value
            End Set
        End Property
    End Class
End Class
