Imports System.Data.SqlClient
Imports GalteMex

Public Class frmSJ_Periodos_liquidacion_legajos_conceptos_tipos_concepto
    ' Stays True unless Aceptar is pressed with a selection.
    Public cancelado As Boolean = True

    ' One item per concept type, in code order: the caller takes the item index plus one as the code.
    Private Sub frmSJ_Periodos_liquidacion_legajos_conceptos_tipos_concepto_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each tipo As mSJ_TIPOS.SJ_TiposConceptoENUM In [Enum].GetValues(GetType(mSJ_TIPOS.SJ_TiposConceptoENUM))
            ListView1.Items.Add(tipo.ToString)
        Next
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If ListView1.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
End Class
