' Shows a caller-supplied table of imported rows sorted by NOMBRE, then reports through cancelado
' whether the user confirmed saving, which is allowed only when at least one row is flagged ok.
Option Strict On
Option Explicit On
Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_xlsx_precio

    ''' <summary>
    ''' Must be assigned before the form loads; rows need NOMBRE and ok columns.
    ''' </summary>
    Public dt As DataTable
    ''' <summary>
    ''' Starts True, so any exit other than a successful save counts as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmLegajosConceptosFijosPorConcepto_importar_xlsx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim bs As New BindingSource
        bs.DataSource = dt
        bs.Sort = "NOMBRE"
        dg.AutoGenerateColumns = False
        dg.DataSource = bs

    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        Dim ok As Boolean = False
        ' Stops at the first row whose ok flag is true.
        For Each row As DataRow In dt.Rows
            If CBool(row("ok")) Then
                ok = True
                Exit For
            End If
        Next
        If Not ok Then
            MessageBox.Show("No hay registros que puedan grabarse.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        cancelado = False
        ' Hides instead of closing, so the caller can still read cancelado and dt.
        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        cancelado = True
        Me.Hide()

    End Sub

End Class
