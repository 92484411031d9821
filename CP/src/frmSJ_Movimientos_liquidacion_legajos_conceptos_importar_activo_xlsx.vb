''' <summary>
''' Review dialog for rows the caller places in the public dt table, which must be set before Load
''' binds it to the grid through a BindingSource sorted by NOMBRE. Saving requires at least one row
''' whose ok column is true. Otherwise it warns and stays open. Either button hides the form and
''' leaves cancelado, initially True, for the caller to read.
''' </summary>
Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_activo_xlsx

    Public dt As DataTable
    Public cancelado As Boolean = True

    Private Sub frmLegajosConceptosFijosPorConcepto_importar_xlsx_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim bs As New BindingSource

        bs.DataSource = dt
        bs.Sort = "NOMBRE"

        dg.AutoGenerateColumns = False
        dg.DataSource = bs

    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click

        Dim algunoParaImportar As Boolean = False
        For Each dr As DataRow In dt.Rows
            If dr("ok") Then
                algunoParaImportar = True
                Exit For
            End If
        Next

        If algunoParaImportar = False Then
            MessageBox.Show("No hay registros que puedan grabarse.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        cancelado = False

        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click

        cancelado = True
        Me.Hide()

    End Sub


End Class
