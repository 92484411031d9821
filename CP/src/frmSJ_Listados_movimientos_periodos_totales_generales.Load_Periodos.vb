' Fills the period range and filter lists of a movements listing form, keeping the lists tied to
' the period text boxes. On load, when a year is active, both boxes get the active period, the
' lists are loaded and everything is selected. Leaving either box clears the lists and reloads
' them only if PeriodoOk accepts that box's text.
Option Strict Off
Option Explicit On

Imports GalteMex.SJ_Module1

Partial Public Class frmSJ_Listados_movimientos_periodos_totales_generales
    Inherits System.Windows.Forms.Form

    Private Sub frmListadosMovimientosLiquidacionListadosPorConceptosAgrupadoPlanilla_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0

        ' When SJ_ANIO_ACTIVADO is zero nothing is prefilled or loaded, so the boxes and lists
        ' start empty.
        If SJ_ANIO_ACTIVADO <> 0 Then
            txtPeriodo_desde.Text = SJ_PERIODO_ACTIVO()
            txtPeriodo_hasta.Text = SJ_PERIODO_ACTIVO()

            CargarLV()

            ' Comes after CargarLV so the select-all handler acts on the freshly loaded items.
            SeleccionarTodoToolStripButton_Click(sender, e)
        End If

    End Sub

    Private Sub txtDesde_GotFocus(ByVal sender As Object, e As System.EventArgs) Handles txtPeriodo_desde.GotFocus
        txtPeriodo_desde.SelectAll()
    End Sub

    Private Sub txtDesde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDesde_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo_desde.LostFocus
        ' Clearing before validation means a period rejected by PeriodoOk leaves the lists empty
        ' rather than showing stale items.
        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()

        If PeriodoOk(txtPeriodo_desde.Text) Then
            CargarLV()
        End If
    End Sub

    Private Sub txtHasta_GotFocus(ByVal sender As Object, e As System.EventArgs) Handles txtPeriodo_hasta.GotFocus
        txtPeriodo_hasta.SelectAll()
    End Sub

    Private Sub txtHasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtHasta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo_hasta.LostFocus
        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()

        ' Only this box's own text is checked, not the other period box.
        If PeriodoOk(txtPeriodo_hasta.Text) Then
            CargarLV()
        End If
    End Sub

End Class
