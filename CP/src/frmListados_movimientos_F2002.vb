' Lets the user pick a tax period and open one of three IVA listing dialogs by double-clicking a
' tree node. On load the period box is filled from LI_PERIODO_ACTIVO and the tree is expanded.
' Each double-click first passes the TellaNo.oSeguridad.IMPRIMIR check for the current user, then
' Module1.PeriodoOk, and only then opens the dialog for that node. Each dialog receives the period
' before it is shown modally.
Imports GalteMex.LI_Module1
Imports GalteMex
Public Class frmListados_movimientos_F2002

    Public flag_reiniciar As Boolean = False

    Private Sub frmArchivosParametros_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Me.WindowState = FormWindowState.Maximized
        Me.Width = 1113
        Me.Height = 580
        Me.tv.ExpandAll()

        txtPeriodo.Text = LI_PERIODO_ACTIVO()

    End Sub

    Private Sub tv_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tv.NodeMouseDoubleClick

        ' When this returns anything but True, the double-click is ignored silently.
        If TellaNo.oSeguridad.IMPRIMIR(GalteMex.Module1.USUARIO, "LIQUIDACION IVA", "LISTADOS", "DDJJ - IVA F2002") = True Then

            ' The period is validated before the node name is looked at, so double-clicking any
            ' node, even one with no dialog, reports a bad period.
            If Module1.PeriodoOk(Me.txtPeriodo.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Focus also triggers txtPeriodo_GotFocus, which selects the wrong text so it can
                ' be retyped.
                Me.txtPeriodo.Focus()
                Exit Sub
            End If

            Select Case e.Node.Name
                Case "NodoCalculos"

                    ' Form - Cálculo de débitos y créditos.........................

                    With frmListados_DDJJ_IVA_calculos
                        ' This dialog takes the period split into year and month, while the
                        ' percepciones dialog takes the raw text.
                        .PARAMETRO_ANIO = GalteMex.Module1.GetAnioPeriodo(txtPeriodo.Text)
                        .PARAMETRO_MES = GalteMex.Module1.GetMesPeriodo(txtPeriodo.Text)

                        .ShowDialog()
                        ' The dialog is a default form instance, so disposing it here gives the
                        ' next double-click a fresh instance.
                        .Dispose()
                    End With

                    Exit Select

                Case "NodoRetencionesSufridas"
                    ' Form - Retenciones Sufridas.........................

                    With frmListados_retenciones_sufridas_IVA
                        .PARAMETRO_ANIO = GalteMex.Module1.GetAnioPeriodo(txtPeriodo.Text)
                        .PARAMETRO_MES = GalteMex.Module1.GetMesPeriodo(txtPeriodo.Text)

                        .ShowDialog()
                        .Dispose()
                    End With
                    Exit Select
                Case "NodoPercepcionesSufridas"

                    ' Form - Percepciones Sufridas.........................

                    With frmListados_movimientos_percepciones_sufridas_IVA
                        .periodo = (Me.txtPeriodo.Text)
                        .ShowDialog()
                        .Dispose()
                    End With

                    Exit Select
                ' Other nodes, such as grouping nodes, open nothing.
                Case Else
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
        ' Keystrokes are filtered through Module1.KeyPressed in its Entero mode.
        Module1.KeyPressed(e, Module1.KeyPressedEnum.Entero)
    End Sub


    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub
End Class
