' Shows a caller-supplied import table in a grid sorted by NOMBRE and lets the user confirm or
' cancel. The caller sets dt before showing the form and reads cancelado once it hides. Confirming
' requires at least one row whose ok column is true.
Imports System.Windows.Forms

Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_xlsx_valido

    Public dt As DataTable
    ''' <summary>
    ''' Stays True unless cmdGrabar passes its check.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmLegajosConceptosFijosPorConcepto_importar_xlsx_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim Bs As New BindingSource
        Bs.DataSource = dt
        Bs.Sort = "NOMBRE"

        ' Grid columns are predefined, not built from dt.
        Me.dg.AutoGenerateColumns = False
        Me.dg.DataSource = Bs

    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click

        Dim existe_algun_ok As Boolean = False

        For Each dr As DataRow In dt.Rows
            ' One ok row is enough to allow saving, so the scan stops there.
            If dr("ok") Then
                existe_algun_ok = True
                Exit For
            End If
        Next

        If Not existe_algun_ok Then
            MessageBox.Show("No hay registros que puedan grabarse.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        cancelado = False
        ' Hides rather than closes, leaving cancelado and dt readable by the caller.
        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
End Class
