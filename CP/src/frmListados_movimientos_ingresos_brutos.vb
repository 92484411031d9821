' Shows a maximized form with a tree of report entries and a period box that starts on the active
' period. Double-clicking a node checks the user's permission, then validates the period, then
' opens the report dialog that matches the node name. The year and month are taken from the period
' text and passed to that dialog.
Imports GalteMex
Imports TellaNo

Public Class frmListados_movimientos_ingresos_brutos

    Public flag_reiniciar As Boolean = False

    Private Sub frmArchivosParametros_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Me.Width = 1113
        Me.Height = 580
        Me.tv.ExpandAll()
        ' The box starts filled with the active period, so the user can open reports without
        ' typing a period.
        Me.txtPeriodo.Text = LI_PERIODO_ACTIVO()
    End Sub

    Private Sub tv_NodeMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tv.NodeMouseDoubleClick
        ' Without modify rights the double-click does nothing, and no message is shown.
        If oSeguridad.MODIFICAR(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "PARAMETROS") Then
            If PeriodoOk(Me.txtPeriodo.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Putting focus back on the box also selects its text through the GotFocus
                ' handler, so the user can retype the period at once.
                Me.txtPeriodo.Focus()
                Exit Sub
            End If
            ' Nodes whose names match no case, such as grouping nodes, open nothing.
            Select Case e.Node.Name
                Case "NodoFacturacion"
                    ' The year and month are set before ShowDialog so the dialog has them when it
                    ' opens. Disposing the default instance afterwards means the next double-click
                    ' gets a new form.
                    With frmListados_movimientos_ddjj_iibb_facturacion
                        .PARAMETRO_ANIO = GetAnioPeriodo(Me.txtPeriodo.Text)
                        .PARAMETRO_MES = GetMesPeriodo(Me.txtPeriodo.Text)
                        .ShowDialog()
                        .Dispose()
                    End With
                Case "NodoPercepcionesSufridas"
                    With frmListados_movimientos_ddjj_iibb_percepciones_sufridas
                        .PARAMETRO_ANIO = GetAnioPeriodo(Me.txtPeriodo.Text)
                        .PARAMETRO_MES = GetMesPeriodo(Me.txtPeriodo.Text)
                        .ShowDialog()
                        .Dispose()
                    End With
                Case "NodoRetencionesSufridas"
                    With frmListados_movimientos_ddjj_iibb_retenciones_sufridas
                        .PARAMETRO_ANIO = GetAnioPeriodo(Me.txtPeriodo.Text)
                        .PARAMETRO_MES = GetMesPeriodo(Me.txtPeriodo.Text)
                        .ShowDialog()
                        .Dispose()
                    End With
                Case "NodoInformacionCompraMedicamentos"
                    With frmListados_movimientos_ddjj_iibb_compra_medicamentos
                        .PARAMETRO_ANIO = GetAnioPeriodo(Me.txtPeriodo.Text)
                        .PARAMETRO_MES = GetMesPeriodo(Me.txtPeriodo.Text)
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
        ' Selecting all the text lets a new period replace the old one instead of being added to
        ' it.
        Me.txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

End Class
