' Lets the user pick a function for one module from the MANUAL_FUNCIONES table. On load, the
' module's categories fill a tree. Choosing a category lists its functions, and choosing a
' function shows its description. The chosen name is left in the public field funcion. The form
' hides instead of closing, so the caller can still read funcion afterwards. The caller must set
' modulo before the form loads.
Imports GalteMex.Module1
Imports System.Data.OleDb

Public Class frmSJ_Buscar_funcion

    ''' <summary>
    ''' A null value is sent as an empty string in every query.
    ''' </summary>
    Public modulo As String
    ''' <summary>
    ''' Holds the result: the function name after a selection, or empty after cancel.
    ''' </summary>
    Public funcion As String = ""

    Private Sub frmBuscarFuncion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The root sits at level 0 and the categories go under it at level 1, which is how
        ' AfterSelect tells them apart.
        tv.Nodes.Add("Funciones")

        Using cx As New OleDbConnection(CADENA_CONEXION_TABLAS)
            cx.Open()

            ' OleDb binds the ? placeholders by position, so the order in which parameters are
            ' added matters and their names do not. GROUP BY returns each category once.
            Using cm As New OleDbCommand("SELECT CATEGORIA FROM MANUAL_FUNCIONES " & _
                                         "WHERE MODULO = ? " & _
                                         "GROUP BY CATEGORIA ORDER BY CATEGORIA", cx)
                cm.Parameters.AddWithValue("@modulo", If(modulo, ""))
                Dim dr As OleDbDataReader = cm.ExecuteReader
                While dr.Read
                    tv.Nodes.Item(0).Nodes.Add(dr!categoria.ToString, dr!categoria.ToString, 0)
                End While
            End Using
        End Using
        tv.ExpandAll()

    End Sub

    Private Sub tv_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv.AfterSelect

        txtDescripcion.Text = ""
        lv.Items.Clear()

        ' Selecting the root only clears the list and the description.
        If e.Node.Level > 0 Then
            Using cx As New OleDbConnection(CADENA_CONEXION_TABLAS)
                cx.Open()

                Using cm As New OleDbCommand("SELECT FUNCION FROM MANUAL_FUNCIONES " & _
                                             "WHERE MODULO = ? AND CATEGORIA = ? ORDER BY FUNCION", cx)
                    cm.Parameters.AddWithValue("@modulo", If(modulo, ""))
                    cm.Parameters.AddWithValue("@categoria", If(e.Node.Text, ""))
                    Dim dr As OleDbDataReader = cm.ExecuteReader
                    While dr.Read
                        ' Column 0 stays empty, and the name goes in SubItems(1), where the other
                        ' handlers read it.
                        lv.Items.Add("").SubItems.Add(dr!funcion.ToString)
                    End While
                End Using
            End Using
        End If

    End Sub

    Private Sub lv_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv.MouseDoubleClick

        If lv.SelectedItems.Count <> 0 Then
            ' A double-click on a row behaves like pressing the select button.
            cmdSeleccionar_Click(sender, e)
        End If

    End Sub

    Private Sub lv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged

        txtDescripcion.Text = ""
        If lv.SelectedItems.Count <> 0 Then

            Using cx As New OleDbConnection(CADENA_CONEXION_TABLAS)

                cx.Open()

                Using cm As New OleDbCommand("SELECT DESCRIPCION FROM MANUAL_FUNCIONES " & _
                                             "WHERE MODULO = ? AND FUNCION = ?", cx)
                    cm.Parameters.AddWithValue("@modulo", If(modulo, ""))
                    cm.Parameters.AddWithValue("@funcion", If(lv.SelectedItems(0).SubItems(1).Text, ""))
                    Dim dr As OleDbDataReader = cm.ExecuteReader
                    ' If several rows match, the last description wins; if none match, the box
                    ' stays empty.
                    While dr.Read
                        txtDescripcion.Text = dr!descripcion.ToString
                    End While
                End Using

            End Using
        End If

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        funcion = ""
        Me.Hide()

    End Sub

    Private Sub cmdSeleccionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSeleccionar.Click

        ' Without a selection there is no name to return, so the form stays open.
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Seleccione una función.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        funcion = lv.SelectedItems(0).SubItems(1).Text
        Me.Hide()

    End Sub

End Class
