' Lets the user pick a function belonging to one module. On load, the module's distinct categories
' are placed under a single "Funciones" root in the tree. Selecting a category lists its
' functions, and selecting a function shows its description. Choosing a function stores its name
' in funcion and hides the form. The caller must set modulo before the form loads, because every
' query filters on it; a null modulo is sent as an empty string.
Imports System.Data.OleDb
Imports GalteMex.Module1
Public Class frmBuscarFuncion
    Public modulo As String
    ''' <summary>
    ''' Stays empty after Cancel, so an empty value after the form hides means nothing was chosen.
    ''' </summary>
    Public funcion As String = ""
    Private Sub frmBuscarFuncion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tv.Nodes.Add("Funciones")
        Using cn As New OleDbConnection(CADENA_CONEXION_TABLAS)
            cn.Open()
            Using cm As New OleDbCommand("SELECT CATEGORIA FROM MANUAL_FUNCIONES WHERE MODULO = ? GROUP BY CATEGORIA ORDER BY CATEGORIA", cn)
                ' OleDb binds "?" placeholders by position, so parameters must be added in the
                ' order they appear in the SQL.
                cm.Parameters.AddWithValue("?", If(modulo, ""))
                Dim dr As OleDbDataReader = cm.ExecuteReader()
                Do While dr.Read()
                    ' Uses the category text as both the node key and its label, with image index
                    ' 0.
                    tv.Nodes.Item(0).Nodes.Add(dr.Item("categoria").ToString(), dr.Item("categoria").ToString(), 0)
                Loop
            End Using
        End Using
        tv.ExpandAll()
    End Sub


    Private Sub tv_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv.AfterSelect
        txtDescripcion.Text = ""
        lv.Items.Clear()
        ' Level 0 is the "Funciones" root, which has no functions of its own, so it leaves the
        ' list empty.
        If e.Node.Level > 0 Then
            Using cn As New OleDbConnection(CADENA_CONEXION_TABLAS)
                cn.Open()
                Using cm As New OleDbCommand("SELECT FUNCION FROM MANUAL_FUNCIONES WHERE MODULO = ? AND CATEGORIA = ? ORDER BY FUNCION", cn)
                    cm.Parameters.AddWithValue("?", If(modulo, ""))
                    cm.Parameters.AddWithValue("?", If(e.Node.Text, ""))
                    Dim dr As OleDbDataReader = cm.ExecuteReader()
                    Do While dr.Read()
                        ' Puts the name in subitem 1 and leaves the first column blank; other
                        ' handlers read the name back from SubItems(1).
                        lv.Items.Add("").SubItems.Add(dr.Item("funcion").ToString())
                    Loop
                End Using
            End Using
        End If
    End Sub


    Private Sub lv_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv.MouseDoubleClick
        If lv.SelectedItems.Count <> 0 Then
            cmdSeleccionar_Click(sender, e)
        End If
    End Sub

    Private Sub lv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged
        txtDescripcion.Text = ""
        If lv.SelectedItems.Count <> 0 Then
            Using cn As New OleDbConnection(CADENA_CONEXION_TABLAS)
                cn.Open()
                Using cm As New OleDbCommand("SELECT DESCRIPCION FROM MANUAL_FUNCIONES WHERE MODULO = ? AND FUNCION = ?", cn)
                    cm.Parameters.AddWithValue("?", If(modulo, ""))
                    cm.Parameters.AddWithValue("?", If(lv.SelectedItems(0).SubItems.Item(1).Text, ""))
                    Dim dr As OleDbDataReader = cm.ExecuteReader()
                    ' If several rows match, the last description read wins; with no match the box
                    ' stays cleared.
                    Do While dr.Read()
                        txtDescripcion.Text = dr.Item("descripcion").ToString()
                    Loop
                End Using
            End Using
        End If
    End Sub


    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        funcion = ""
        Hide()
    End Sub

    Private Sub cmdSeleccionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSeleccionar.Click
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Seleccione una función.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Reads from subitem 1, where tv_AfterSelect stored the function name.
        funcion = lv.SelectedItems.Item(0).SubItems.Item(1).Text
        Hide()
    End Sub

End Class
