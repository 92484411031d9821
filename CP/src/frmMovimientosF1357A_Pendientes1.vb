' Offers a choice among four options: each option button stores its code (1 to 4) in OPCION,
' clears CANCELADO and hides the form, while Escape or the cancel button set CANCELADO and hide
' it. Hiding rather than closing keeps the instance alive, so the caller can read both fields
' afterwards.
Option Explicit On

Imports System.Windows.Forms

Public Class frmMovimientosF1357A_Pendientes1
    ''' <summary>
    ''' Starts True so a form hidden without any button press reads as cancelled.
    ''' </summary>
    Public CANCELADO As Boolean = True
    Public OPCION As Integer = 0
    Private Sub LegajoToolStripButton1_Click(sender As Object, e As EventArgs) Handles LegajoToolStripButton1.Click
        OPCION = 1
        CANCELADO = False
        Me.Hide()
    End Sub
    Private Sub frmMovimientosF1357A_Pendientes1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape leaves OPCION unchanged, so callers should check CANCELADO before OPCION.
        If e.KeyCode = Keys.Escape Then
            CANCELADO = True
            Me.Hide()
        End If
    End Sub

    Private Sub LegajosRetenidosToolStripButton3_Click(sender As Object, e As EventArgs) Handles LegajosRetenidosToolStripButton3.Click
        OPCION = 2
        CANCELADO = False
        Me.Hide()
    End Sub
    Private Sub LegajosConRecibosToolStripButton4_Click(sender As Object, e As EventArgs) Handles LegajosConRecibosToolStripButton4.Click
        OPCION = 3
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub LegajosPorImporteToolStripButton2_Click(sender As Object, e As EventArgs) Handles LegajosPorImporteToolStripButton2.Click
        OPCION = 4
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles CancelarToolStripButton5.Click
        OPCION = 0
        CANCELADO = True
        Me.Hide()
    End Sub

End Class
