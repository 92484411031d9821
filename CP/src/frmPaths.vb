Imports GalteMex
Imports Melrilia_Logger.Module1

Public Class frmPaths

    ''' <summary>
    ''' Starts True, so closing the window any other way reads as cancelled. When False, the selected
    ''' row of lv carries the chosen data folder in SubItems(1).
    ''' </summary>
    Public CANCELADO As Boolean = True

    Private Sub frmPaths_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lv.Items.Clear()
        For Each path As String In oConfiguracionPATHs.PATHS
            Dim lvi As ListViewItem = lv.Items.Add("")
            lvi.SubItems.Add(path)
        Next

        If lv.Items.Count > 0 Then
            lv.Items(0).Selected = True
            lv.Items(0).Focused = True
            lv.Items(0).EnsureVisible()
        End If
    End Sub

    ''' <summary>
    ''' KeyPreview lets Escape and F12 act whichever control has focus.
    ''' </summary>
    Private Sub frmPaths_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            lv_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            CANCELADO = True
            Hide()
        End If
    End Sub

    Private Sub lv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.Click
        If lv.SelectedItems.Count = 0 Then
            MostrarError("Seleccione una carpeta de datos.", "INICIO > CARPETA DE DATOS", "", Nothing)
            Exit Sub
        End If

        CANCELADO = False
        ' Hide ends ShowDialog but keeps the form, so Sub Main can still read lv and CANCELADO.
        Hide()
    End Sub

    Private Sub lv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lv.KeyDown
        If (e.KeyCode = Keys.Enter Or e.KeyCode = Keys.F12) AndAlso lv.SelectedItems.Count > 0 Then
            lv_Click(sender, e)
        End If
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Hide()
    End Sub

End Class
