''' <summary>
''' Vouchers read from an AFIP spreadsheet.
''' </summary>
Partial Public Class DataSetLI_Herramientas_compras_importar_excel
    Inherits DataSet

    ''' <summary>
    ''' Holds the one table this data set owns; it is created in the constructor, and the
    ''' COMPROBANTES property returns this same instance on every call.
    ''' </summary>
    Private tableCOMPROBANTES As COMPROBANTESDataTable

    ''' <summary>
    ''' The table is added to Tables as well as stored in the field, so it belongs to this data set
    ''' and is reached by Clear, Copy and lookups by the name COMPROBANTES.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetLI_Herramientas_compras_importar_excel"
        Me.tableCOMPROBANTES = New COMPROBANTESDataTable()
        Me.Tables.Add(Me.tableCOMPROBANTES)
    End Sub

    Public ReadOnly Property COMPROBANTES() As COMPROBANTESDataTable
        Get
            Return Me.tableCOMPROBANTES
        End Get
    End Property

    Partial Public Class COMPROBANTESDataTable
        Inherits TypedTableBase(Of COMPROBANTESRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "COMPROBANTES"
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As COMPROBANTESRow
            Get
                Return CType(Me.Rows(index), COMPROBANTESRow)
            End Get
        End Property

        Public Function NewCOMPROBANTESRow() As COMPROBANTESRow
            Return CType(Me.NewRow(), COMPROBANTESRow)
        End Function

        Public Sub AddCOMPROBANTESRow(ByVal row As COMPROBANTESRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            Return New COMPROBANTESDataTable()
        End Function

        ''' <summary>
        ''' DataTable.NewRow builds its rows through this override, which is why every row here is a
        ''' COMPROBANTESRow and the casts in Item and NewCOMPROBANTESRow succeed.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New COMPROBANTESRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(COMPROBANTESRow)
        End Function
    End Class

    Partial Public Class COMPROBANTESRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
End Class
