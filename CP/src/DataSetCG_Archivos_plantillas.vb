''' <summary>
''' Fields of the template being edited (frmCG_Archivos_plantillas_grabar), keyed by NOMBRE; oCG_TABLA_PLANTILLAS.INSERT and
''' UPDATE read NOMBRE, CODIGO_CUENTA, TIPO_IMPUTACION, IMPORTE_INICIAL and ORDEN.
''' </summary>
Partial Public Class DataSetCG_Archivos_plantillas
    Inherits DataSet

    ''' <summary>
    ''' Adds the single CAMPOS table. The CAMPOS property finds it by the name the table gives
    ''' itself in its constructor, so the two names must stay equal or the property returns Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetCG_Archivos_plantillas"
        Me.Tables.Add(New CAMPOSDataTable())
    End Sub

    Public ReadOnly Property CAMPOS() As CAMPOSDataTable
        Get
            ' Returns the table added in the constructor. The cast only holds because that table
            ' is a CAMPOSDataTable.
            Return CType(Me.Tables("CAMPOS"), CAMPOSDataTable)
        End Get
    End Property

    Partial Public Class CAMPOSDataTable
        Inherits TypedTableBase(Of CAMPOSRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "CAMPOS"
            ' None of the five columns has a default. A new row holds DBNull in each of them until
            ' it is set, and reading one through the typed getters below throws
            ' InvalidCastException.
            Me.Columns.Add("NOMBRE", GetType(String))
            Me.Columns.Add("CODIGO_CUENTA", GetType(String))
            Me.Columns.Add("TIPO_IMPUTACION", GetType(Byte))
            Me.Columns.Add("IMPORTE_INICIAL", GetType(Decimal))
            Me.Columns.Add("ORDEN", GetType(Short))
            ' The key makes NOMBRE required and unique, so AddCAMPOSRow throws when a name is
            ' missing or repeated. CaseSensitive defaults to False, so "Caja" and "CAJA" collide.
            Me.PrimaryKey = New DataColumn() {Me.Columns("NOMBRE")}
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                ' Rows.Count also counts rows marked Deleted until AcceptChanges removes them.
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As CAMPOSRow
            Get
                Return CType(Me.Rows(index), CAMPOSRow)
            End Get
        End Property

        Public Function NewCAMPOSRow() As CAMPOSRow
            ' NewRow builds the row through NewRowFromBuilder, so this cast holds. The row stays
            ' detached and is not found by FindByNOMBRE until AddCAMPOSRow.
            Return CType(Me.NewRow(), CAMPOSRow)
        End Function

        Public Sub AddCAMPOSRow(ByVal row As CAMPOSRow)
            Me.Rows.Add(row)
        End Sub

        Public Function FindByNOMBRE(ByVal nombre As String) As CAMPOSRow
            ' Returns Nothing when no row has that name. Matching follows the key's case rule
            ' above.
            Return CType(Me.Rows.Find(New Object() {nombre}), CAMPOSRow)
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New CAMPOSDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Makes every NewRow call produce a CAMPOSRow, which the casts in Item and
            ' NewCAMPOSRow depend on.
            Return New CAMPOSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(CAMPOSRow)
        End Function
    End Class

    Partial Public Class CAMPOSRow
        Inherits DataRow

        ''' <summary>
        ''' Friend, so code outside the assembly gets rows only through NewCAMPOSRow.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property NOMBRE() As String
            Get
                Return CType(Me("NOMBRE"), String)
            End Get
            Set(ByVal value As String)
                Me("NOMBRE") = value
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

        Public Property TIPO_IMPUTACION() As Byte
            Get
                Return CType(Me("TIPO_IMPUTACION"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("TIPO_IMPUTACION") = value
            End Set
        End Property

        Public Property IMPORTE_INICIAL() As Decimal
            Get
                Return CType(Me("IMPORTE_INICIAL"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_INICIAL") = value
            End Set
        End Property

        Public Property ORDEN() As Short
            Get
                Return CType(Me("ORDEN"), Short)
            End Get
            Set(ByVal value As Short)
                Me("ORDEN") = value
            End Set
        End Property
    End Class
End Class
