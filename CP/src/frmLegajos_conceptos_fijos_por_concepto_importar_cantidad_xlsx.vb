''' <summary>
''' Shows a caller-supplied table of imported rows, sorted by NOMBRE, and lets the user confirm or
''' cancel. The form only hides, so the caller can read cancelado afterwards. Confirming needs at
''' least one row whose ESTADO is empty.
''' </summary>
Public Class frmLegajos_conceptos_fijos_por_concepto_importar_cantidad_xlsx
    ''' <summary>
    ''' Must be assigned before the form loads, since Load binds it.
    ''' </summary>
    Public dt As DataTable
    Public cancelado As Boolean = True

    Private Sub frmLegajos_conceptos_fijos_por_concepto_importar_cantidad_xlsx_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim b As New BindingSource
        b.DataSource = dt
        b.Sort = "NOMBRE"

        dg.AutoGenerateColumns = False
        dg.DataSource = b

    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        Dim lay As Boolean = False

        ' A row with an empty ESTADO counts as savable.
        For Each d As DataRow In dt.Rows
            If d.Item("ESTADO").ToString = "" Then
                lay = True
                Exit For
            End If
        Next
        If Not lay Then
            MessageBox.Show("No hay registros que puedan grabarse.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        ' Left True on every other path.
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()

    End Sub
End Class
