' On load the form moves to the top-left corner and, with an active year, fills and records the
' period, loads the list and runs the select-all handler.
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports System.Management
Imports GalteMex

Partial Public Class frmListados_movimientos_mensual_totales_generales
    Inherits System.Windows.Forms.Form

    Private Sub frmListadosMovimientosLiquidacionListadosPorConceptosAgrupadoPlanilla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        If SJ_ANIO_ACTIVADO = 0 Then
            Exit Sub
        End If

        ' A settlement number of 3 is padded to "03", so the text ends in "-03".
        txtPeriodo.Text = SJ_PERIODO_ACTIVO() + "-" + Format(SJ_LIQUIDACION_ACTIVADO, "00")
        periodo_mostrado = txtPeriodo.Text
        CargarLV()
        SeleccionarTodoToolStripButton_Click(sender, e)
    End Sub

End Class
