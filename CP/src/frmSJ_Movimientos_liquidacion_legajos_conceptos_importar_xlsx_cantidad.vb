''' <summary>
''' Shows the rows of dt, which must be assigned before the form loads, in a grid sorted by NOMBRE
''' so the user can confirm or cancel the import. The save button only proceeds if some row has a
''' true "ok" column. Both buttons hide the form and record the outcome in cancelado.
''' </summary>
Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_xlsx_cantidad
    Public dt As DataTable
    ''' <summary>
    ''' Stays True unless the save check passes, so any other way of leaving counts as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True
    Private Sub frmLegajosConceptosFijosPorConcepto_importar_xlsx_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim bs As New BindingSource
        bs.DataSource = dt
        bs.Sort = "NOMBRE"
        ' Only the columns already defined on dg appear.
        dg.AutoGenerateColumns = False
        dg.DataSource = bs
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        Dim ok As Boolean = False
        For Each r As DataRow In dt.Rows
            ' The loop stops at the first row whose "ok" is true. A table with no rows shows the
            ' error.
            If CBool(r.Item("ok")) Then
                ok = True
                Exit For
            End If
        Next
        If Not ok Then
            MessageBox.Show("No hay registros que puedan grabarse.", _
                            "ATENCION", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
            Exit Sub
        End If
        cancelado = False
        ' Hiding rather than closing keeps cancelado readable on this instance.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
End Class
