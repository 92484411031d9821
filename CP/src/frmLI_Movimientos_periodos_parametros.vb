' Form that lists the settings of one period as tree nodes, for the year and month in
' PARAMETRO_ANIO and PARAMETRO_MES. Double-clicking a node, or pressing the modify button with a
' node selected, checks the user's modify permission and then opens that node's dialog, passing it
' the same year and month. The general-data dialog's values are saved only when the dialog is not
' cancelled.
Imports GalteMex

Public Class frmLI_Movimientos_periodos_parametros
    ''' <summary>
    ''' The caller must set both fields before showing the form, because they are copied into each
    ''' dialog and used as the key for the update.
    ''' </summary>
    Public PARAMETRO_ANIO As Short
    Public PARAMETRO_MES As Short


    Sub New()

        ' Esta llamada es exigida por el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        tb.ExpandAll()
    End Sub

    Private Sub tb_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tb.NodeMouseDoubleClick

        ' If the user lacks modify permission, the double-click does nothing and shows no message.
        If TellaNo.oSeguridad.MODIFICAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "PERIODOS") Then

            Select Case e.Node.Name
                Case "NodoDatosGenerales"
                    With frmLI_Movimientos_periodos_grabar
                        .PARAMETRO_ANIO = PARAMETRO_ANIO
                        .PARAMETRO_MES = PARAMETRO_MES
                        ' The period field is locked because the period is fixed by the year and
                        ' month passed in.
                        .txtPeriodo.Enabled = False

                        .ShowDialog()
                        If .CANCELADO = False Then
                            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                                cn.Open()
                                Dim tr As SqlClient.SqlTransaction

                                ' If UPDATE throws, Commit is skipped and the Using block disposes
                                ' the connection, so nothing is saved and the success message is
                                ' not shown.
                                tr = cn.BeginTransaction

                                oLI_PERIODOS.UPDATE(tr, PARAMETRO_ANIO, PARAMETRO_MES, CByte(.txtCondicion_iva.SelectedValue), .chkNOCalcularIVAComputable.Checked, False, .txtObservaciones.Text)

                                tr.Commit()
                            End Using

                            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                        .Dispose()
                    End With
                Case "NodoActividades"
                    With frmLI_Movimientos_periodos_actividades
                        .PARAMETRO_ANIO = PARAMETRO_ANIO
                        .PARAMETRO_MES = PARAMETRO_MES
                        .ShowDialog()
                        .Dispose()
                    End With
            End Select
        End If
    End Sub

    Private Sub frmLI_Movimientos_periodos_parametros_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()

    End Sub

    Private Sub ModificarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton1.Click
        If tb.SelectedNode IsNot Nothing Then
            ' Synthetic event args let the button take the same permission check and node branch
            ' as a double-click; the handler uses only the node.
            tb_NodeMouseDoubleClick(sender, New System.Windows.Forms.TreeNodeMouseClickEventArgs(tb.SelectedNode, MouseButtons.Left, 0, 0, 0))
        End If
        
    End Sub
End Class
