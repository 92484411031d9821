' Shows the automatic entry types from the database as a pick list, preselects the type passed in
' through PARAMETRO_TIPO and hands the choice back through the same field. CANCELADO tells the
' caller whether a pick was made. The caller must set PARAMETRO_TIPO before the form loads. Every
' exit path hides the form instead of closing it, so the caller can still read both fields
' afterwards.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports GalteMex
Imports Melrilia_Logger.Module1
Imports GalteMex.Module1
Imports GalteMex.mCG_TIPOS

Public Class frmBuscar_tipos_asiento_automatico

    Public CANCELADO As Boolean = True
    Public PARAMETRO_TIPO As mCG_TIPOS.CG_TiposAsientoAutomaticoENUM

    Private Sub frmBuscar_listas_precios_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim dtABuscar As DataTable

        Using oadpBuscar As New SqlDataAdapter("SELECT * FROM CG_TIPOS_ASIENTO_AUTOMATICO ORDER BY TIPO", CADENA_CONEXION_SQLSERVER)
            dtABuscar = New DataTable
            oadpBuscar.Fill(dtABuscar)

            For n As Integer = 0 To dtABuscar.Rows.Count - 1
                ' Column 0 stays blank and TIPO goes in sub-item 1, which is the position the
                ' preselection loop and lv_Click read back.
                Dim lvi As ListViewItem = lv.Items.Add("")

                lvi.SubItems.Add(dtABuscar.Rows(n).Item("TIPO").ToString())
                lvi.SubItems.Add(dtABuscar.Rows(n).Item("DESCRIPCION").ToString())
            Next
        End Using

        For Each lvi As ListViewItem In lv.Items
            ' The TIPO text must parse as a Short, or loading throws.
            If (Short.Parse(lvi.SubItems(1).Text) = PARAMETRO_TIPO) Then
                lvi.EnsureVisible()

                lvi.Selected = True
                lvi.Focused = True
            End If
        Next

        ' When no row matched the initial type, the first row is selected instead. Because `And`
        ' does not short-circuit, both counts are always evaluated.
        If lv.Items.Count > 0 And lv.SelectedItems.Count = 0 Then
            lv.Items(0).Selected = True
            lv.Items(0).EnsureVisible()
        End If

    End Sub

    Private Sub frmBuscar_listas_precios_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown


        If e.KeyCode = Keys.F12 Then
            ' Unlike lv_KeyDown, this path reaches lv_Click even with nothing selected, so the
            ' user sees the "select an option" error.
            lv_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            CANCELADO = True
            Hide()
        End If
    End Sub

    Private Sub lv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.Click

        If lv.SelectedItems.Count = 0 Then
            MostrarError("Seleccione una opción.", "BUSCAR > TIPO ASIENTO AUTOMATICO", "", Nothing)
            Exit Sub
        End If

        ' The list text is converted implicitly to the enum.
        PARAMETRO_TIPO = lv.SelectedItems.Item(0).SubItems.Item(1).Text
        CANCELADO = False
        ' Hiding keeps the instance alive so the caller can read PARAMETRO_TIPO and CANCELADO.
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
