''' <summary>
''' Menu form where each node of a tree opens a modal listing dialog for the period typed in
''' txtPeriodo. Load fills in the active period and expands the tree. A double-click then checks the
''' user's permission and validates the period before choosing the dialog by node name. Each dialog
''' is used through its default instance and disposed after it closes, so every open starts from a
''' fresh form carrying the current period.
''' </summary>
Public Class frmListados_movimientos_agentes_ingresos_brutos
    Public flag_reiniciar As Boolean = False

    Private Sub frmArchivosParametros_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Maximized
        Me.Width = 1113
        Me.Height = 580
        tv.ExpandAll()
        ' Prefills the active period so the user normally only has to confirm it.
        txtPeriodo.Text = GalteMex.LI_Module1.LI_PERIODO_ACTIVO()
    End Sub

    Private Sub tv_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tv.NodeMouseDoubleClick
        ' Permission is checked first; without it the double-click does nothing and shows no
        ' message.
        If TellaNo.oSeguridad.MODIFICAR(GalteMex.Module1.USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "PARAMETROS") Then
            If Not PeriodoOk(txtPeriodo.Text) Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo.Focus()
                Exit Sub
            End If
            ' Dispatch is by the node's Name, not its Text; parent nodes and any other name fall
            ' through with no action.
            Select Case e.Node.Name
                Case "NodoPercepcionesPracticadas"
                    With frmLI_Listados_movimientos_ddjj_agentes_iibb_percepciones_practicadas
                        .PARAMETRO_PERIODO = txtPeriodo.Text
                        .ShowDialog()
                        ' Disposing the default instance makes the next access create a new form,
                        ' so a changed period never mixes with state left from the previous run.
                        .Dispose()
                    End With
                Case "NodoRetencionesPracticadasMisiones"
                    With frmLI_Listados_movimientos_ddjj_iibb_retenciones_practicadas_misiones
                        .periodo = txtPeriodo.Text
                        .ShowDialog()
                        .Dispose()
                    End With
                Case "NodoInformacionCompraMedicamentos"
                    With frmListados_movimientos_ddjj_iibb_compra_medicamentos
                        ' This dialog takes year and month separately, split out of the period
                        ' text, while the other two receive the raw text.
                        .PARAMETRO_ANIO = GalteMex.Module1.GetAnioPeriodo(txtPeriodo.Text)
                        .PARAMETRO_MES = GalteMex.Module1.GetMesPeriodo(txtPeriodo.Text)
                        .ShowDialog()
                        .Dispose()
                    End With
            End Select
        End If
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        ' Keystroke filtering is delegated to KeyPressed in integer mode, keeping the period field
        ' numeric.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
End Class
