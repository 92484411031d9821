''' <summary>
''' Shows the rows of dt, which the caller must assign before the form loads, in a grid sorted by
''' NOMBRE, and reports the user's choice through cancelado. Grabar accepts only when at least one
''' row has an empty ESTADO. Both buttons hide the form rather than close it.
''' </summary>
Public Class frmLegajos_conceptos_fijos_por_concepto_importar_valido_xlsx

    Public dt As DataTable
    ''' <summary>
    ''' Starts True, so a form dismissed without either button counts as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmLegajosConceptosFijosPorConcepto_importar_xlsx_Load(ByVal sender As System.Object,
        ByVal e As System.EventArgs) Handles MyBase.Load


        Dim bs As New BindingSource

        bs.DataSource = dt
        bs.Sort = "NOMBRE"

        ' Only designer-defined columns appear.
        dg.AutoGenerateColumns = False
        dg.DataSource = bs

    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click

        Dim hayRegistros As Boolean = False

        For Each r As DataRow In dt.Rows
            ' An empty ESTADO marks a row that can be saved.
            If r.Item("ESTADO").ToString = "" Then
                hayRegistros = True
                Exit For
            End If
        Next

        If hayRegistros = False Then
            MessageBox.Show("No hay registros que puedan grabarse.",
                "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        cancelado = False

        ' Hiding keeps the form alive so the caller can still read cancelado and dt.
        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object,
                                  ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub


End Class
