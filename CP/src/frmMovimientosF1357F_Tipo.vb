' A type-choice dialog: each toolbar button stores a liquidation type in TIPO and a cancel flag,
' then hides the form so the caller can still read both fields afterwards.
Option Strict On
Option Explicit On

Imports GalteMex

Public Class frmMovimientosF1357F_Tipo

    ''' <summary>
    ''' Starts True, so the dialog counts as cancelled until a type button is pressed.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Public TIPO As mSJ_TIPOS.TiposLiquidacionGananciasENUM

    Private Sub frmMovimientosF1357A_Pendientes1_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape marks the dialog cancelled but leaves TIPO at its previous value.
        If e.KeyCode = Keys.Escape Then
            CANCELADO = True
            Me.Hide()
        End If
    End Sub

    Private Sub InformativaToolStripButton1_Click(sender As Object, e As EventArgs) Handles InformativaToolStripButton1.Click
        TIPO = mSJ_TIPOS.TiposLiquidacionGananciasENUM.INFORMATIVA
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub LegajosRetenidosToolStripButton3_Click(sender As Object, e As EventArgs) Handles FinalToolStripButton3.Click
        TIPO = mSJ_TIPOS.TiposLiquidacionGananciasENUM.FINAL
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles CancelarToolStripButton5.Click

        ' Unlike Escape, this button also resets TIPO to Nulo.
        TIPO = mSJ_TIPOS.TiposLiquidacionGananciasENUM.Nulo

        CANCELADO = True
        Me.Hide()
    End Sub
End Class
