Imports System.Data
Imports System.Data.SqlClient

Public Module M_CATEGORIAS

    ''' <summary>
    ''' Shared, module-level cache that LoadCategorias fills and the lookup functions below read
    ''' from.
    ''' </summary>
    Dim dtCategorias As New DataTable

    Public Sub LoadCategorias()
        ' Clears only the rows, so the columns from an earlier load stay in place for Fill to
        ' reuse.
        dtCategorias.Rows.Clear()
        Using cnn = New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using da = New SqlDataAdapter("SELECT * FROM SJ_TABLA_CATEGORIAS", cnn)
                da.Fill(dtCategorias)
            End Using
        End Using
        ' Setting the key on codigo is what lets Rows.Find look up a category by its code.
        dtCategorias.PrimaryKey = {dtCategorias.Columns("codigo")}
    End Sub

    Public Function BASICOS(codigo As Integer) As Decimal
        ' Find returns Nothing for an unknown codigo, so reading a column from it throws.
        Return dtCategorias.Rows.Find(codigo)("basico")
    End Function

    Public Function CORRECTORES(codigo As Integer) As Decimal
        Return dtCategorias.Rows.Find(codigo)("corrector")
    End Function

    Public Function TIPOSCAT(codigo As Integer) As String
        Return dtCategorias.Rows.Find(codigo)("tipo").ToString
    End Function
End Module
