' Lets the user choose a period and double-click a tree node to open the matching movement
' listing. On load the form expands the tree and fills txtPeriodo from LI_PERIODO_ACTIVO. Each
' double-click first checks the period with PeriodoOk, then splits it into year and month for the
' oDDJJ_CM factory methods. Most nodes load a detailed report into crv1 and a summary report into
' crv2 of the shared frmReportesViewerConResumen form and show it modally. The percepciones node
' instead passes year and month to a separate form.
Imports GalteMex.LI_Module1
Imports GalteMex.GV_Module1
Imports GalteMex.Module1
Public Class frmListados_movimientos_DDJJ_CM


    Private Sub frmListados_movimientos_DDJJ_SIFERE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Me.Width = 1113
        Me.Height = 580
        tv.ExpandAll()
        txtPeriodo.Text = LI_PERIODO_ACTIVO()

    End Sub

    Public flag_reiniciar As Boolean = False


    ''' <summary>
    ''' Only node names listed in the Select Case open anything. Any other node falls into the empty
    ''' Case Else and does nothing.
    ''' </summary>
    Private Sub tv_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tv.NodeMouseDoubleClick

        ' The period is checked before any branch runs, so no report is built from text that
        ' PeriodoOk rejects. Calling Focus raises txtPeriodo_GotFocus, which selects the rejected
        ' text so it can be retyped.
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()

            Exit Sub
        End If


        Select Case e.Node.Name

            Case "NodoDatosComunes"


                ' Both reports get the same year and month, so the detailed and summary views
                ' cover one period. The viewer's caption copies this form's title.
                frmReportesViewerConResumen.crv1.ReportSource = oDDJJ_CM.Crear_crListados_movimientos_ddjj_cm_datos_comunes_detallado(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text))
                frmReportesViewerConResumen.crv2.ReportSource = oDDJJ_CM.Crear_crListados_movimientos_ddjj_cm_datos_comunes_resumido(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text))
                frmReportesViewerConResumen.Text = Me.Text
                frmReportesViewerConResumen.ShowDialog()

            Case "NodoRegimenGeneral"

                frmReportesViewerConResumen.crv1.ReportSource = oDDJJ_CM.Crear_crListados_movimientos_ddjj_cm_regimen_general_detallado(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text))
                frmReportesViewerConResumen.crv2.ReportSource = oDDJJ_CM.Crear_crListados_movimientos_ddjj_cm_regimen_general_resumido(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text))
                frmReportesViewerConResumen.Text = Me.Text
                frmReportesViewerConResumen.ShowDialog()

            Case "NodoInicioActividadArt14"


                frmReportesViewerConResumen.crv1.ReportSource = oDDJJ_CM.Crear_crListados_movimientos_ddjj_cm_art14_detallado(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text))
                frmReportesViewerConResumen.crv2.ReportSource = oDDJJ_CM.Crear_crListados_movimientos_ddjj_cm_art14_resumido(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text))
                frmReportesViewerConResumen.Text = Me.Text
                frmReportesViewerConResumen.ShowDialog()


            Case "NodoRegimenesEspeciales"

                frmReportesViewerConResumen.crv1.ReportSource = oDDJJ_CM.Crear_crListados_movimientos_ddjj_cm_regimenes_especiales_detallado(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text))
                frmReportesViewerConResumen.crv2.ReportSource = oDDJJ_CM.Crear_crListados_movimientos_ddjj_cm_regimenes_especiales_resumido(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text))
                frmReportesViewerConResumen.Text = Me.Text
                frmReportesViewerConResumen.ShowDialog()

            Case "NodoIngresosNoGravados"

                frmReportesViewerConResumen.crv1.ReportSource = oDDJJ_CM.Crear_crListados_movimientos_ddjj_cm_total_no_gravado_detallado(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text))
                frmReportesViewerConResumen.crv2.ReportSource = oDDJJ_CM.Crear_crListados_movimientos_ddjj_cm_total_no_gravado_resumido(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text))
                frmReportesViewerConResumen.Text = Me.Text
                frmReportesViewerConResumen.ShowDialog()

            Case "NodoPercepcionesSufridas"

                ' Year and month are assigned before ShowDialog, so they are already set when the
                ' modal form opens. After Dispose, the next use of the default instance creates a
                ' new form.
                With frmListados_movimientos_ddjj_iibb_cm_percepciones_sufridas
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)
                    .ShowDialog()
                    .Dispose()
                End With
            Case Else

        End Select

    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()

    End Sub

    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()

    End Sub

    ''' <summary>
    ''' Keystrokes are filtered through KeyPressed in Entero mode. The whole period is still
    ''' validated later by PeriodoOk.
    ''' </summary>
    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
End Class
