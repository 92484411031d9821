Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' A picker over the partitions of one area of REGISTRO_CUIT. The caller sets
''' PARAMETRO_CODIGO_AREA, shows the form, then reads CANCELADO and CODIGO.
''' </summary>
Public Class frmSJ_Buscar_area_particion
    ''' <summary>
    ''' This is read only in Load, so it must be set before the first show.
    ''' </summary>
    Public PARAMETRO_CODIGO_AREA As Short
    ' Stays True unless Aceptar picks a row.
    Public CANCELADO As Boolean = True
    Public CODIGO As Short
    Private dt As New DataTable
    ''' <summary>
    ''' dt keeps every loaded row. bs sits between dt and the grid and carries both the sort and the
    ''' description filter.
    ''' </summary>
    Private bs As New BindingSource

    Private Sub frmSJ_Buscar_area_particion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' The alias lets Aceptar read a column named CODIGO, as the other pickers do.
            Using da As New SqlDataAdapter("SELECT CODIGO_PARTICION AS CODIGO, DESCRIPCION FROM SJ_TABLA_AREAS_PARTICIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO_AREA", cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", PARAMETRO_CODIGO_AREA)
                da.Fill(dt)
            End Using
        End Using
        bs.DataSource = dt
        bs.Sort = "CODIGO"
        dg.DataSource = bs
    End Sub

    ' A contains match on the description; LIKE wildcards and quotes are taken literally.
    Private Sub txtDescripcion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescripcion.TextChanged
        Dim texto As New System.Text.StringBuilder
        For Each c As Char In txtDescripcion.Text
            ' Inside a DataView LIKE, * and % are wildcards and a bracketed character is literal,
            ' so "50%" becomes "50[%]". A single quote is doubled, so "O'B" becomes "O''B".
            If c = "*"c OrElse c = "%"c OrElse c = "["c OrElse c = "]"c Then
                texto.Append("[").Append(c).Append("]")
            ElseIf c = "'"c Then
                texto.Append("''")
            Else
                texto.Append(c)
            End If
        Next
        bs.Filter = "DESCRIPCION LIKE '%" & texto.ToString & "%'"
    End Sub

    Private Sub txtDescripcion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub dg_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key keeps the grid from moving to the next row, so the row accepted
            ' is the one that was current when Enter was pressed.
            e.SuppressKeyPress = True
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub dg_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dg.CellDoubleClick
        cmdAceptar_Click(sender, e)
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' CurrentRow is Nothing when the list is empty or the filter hides every row, so Aceptar
        ' then does nothing.
        If dg.CurrentRow Is Nothing Then Exit Sub
        ' The code is read from the bound DataRowView, so it does not depend on the column order
        ' or the sort.
        CODIGO = CType(CType(dg.CurrentRow.DataBoundItem, DataRowView)("CODIGO"), Short)
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
