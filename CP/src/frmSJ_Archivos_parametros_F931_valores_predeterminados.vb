' Form for editing the default codes, locality, obra social and two flags stored for REGISTRO_CUIT
' through oTABLA_CUIT. Load fills the controls from individual SELECT calls. Grabar checks that
' the four numeric codes parse as Short and writes every value back in one update call. Grabar and
' Cancelar both hide the form rather than close it, so whoever showed it can still read the public
' cancelado flag afterwards.
Imports GalteMex
Imports Melrilia_Logger

Public Class frmSJ_Archivos_parametros_F931_valores_predeterminados
    ''' <summary>
    ''' Stays True unless a save completes; cancelling sets it back to True even after an earlier
    ''' save on the same instance.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Dim cod_condicion As Short
        Dim cod_siniestrado As Short
        Dim cod_actividad As Short
        Dim cod_modalidad_contrtacion As Short


        ' Codes are checked in screen order. The first that is empty, non-numeric or outside
        ' -32768..32767 (for example "40000") focuses its box and exits before anything is
        ' written.
        If Short.TryParse(txtCodigo_condicion.Text, cod_condicion) = False Then
            MostrarError("Valor inválido.", "Grabar parámetros de ART.", "", Nothing)
            txtCodigo_condicion.Focus()
            Exit Sub
        End If

        If Short.TryParse(txtCodigo_siniestrado.Text, cod_siniestrado) = False Then
            MostrarError("Valor inválido.", "Grabar parámetros de ART.", "", Nothing)
            txtCodigo_siniestrado.Focus()
            Exit Sub
        End If

        If Short.TryParse(txtCodigo_actvidad.Text, cod_actividad) = False Then
            MostrarError("Valor inválido.", "Grabar parámetros de ART.", "", Nothing)
            txtCodigo_actvidad.Focus()
            Exit Sub
        End If

        If Short.TryParse(txtCodigo_modalidad_contrtacion.Text, cod_modalidad_contrtacion) = False Then
            MostrarError("Valor inválido.", "Grabar parámetros de ART.", "", Nothing)
            txtCodigo_modalidad_contrtacion.Focus()
            Exit Sub
        End If

        ' Argument order differs from screen order. Obra social and localidad go through as raw
        ' text, unvalidated.
        oTABLA_CUIT.UPDATE_SICOSS_VALORES_POR_DEFECTO(REGISTRO_CUIT, cod_actividad, txtCodigo_obra_social.Text, cod_modalidad_contrtacion, txtLocalidad.Text, cod_condicion, cod_siniestrado, txtTrabajador_convencionado.Checked, txtSCVO.Checked)

        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' If the update throws, execution never gets here, so the flag stays True and the form
        ' stays visible.
        cancelado = False

        Me.Hide()
    End Sub

    Private Sub frmSM_Archivos_parametros_sicoss_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Short.MinValue marks a missing default, so the box keeps its current text instead of
        ' showing -32768. When a value exists, each SELECT runs twice.
        If oTABLA_CUIT.SELECT_SICOSS_DEFAULT_CODIGO_CONDICION(REGISTRO_CUIT) <> Short.MinValue Then txtCodigo_condicion.Text = oTABLA_CUIT.SELECT_SICOSS_DEFAULT_CODIGO_CONDICION(REGISTRO_CUIT).ToString
        If oTABLA_CUIT.SELECT_SICOSS_DEFAULT_CODIGO_SINIESTRADO(REGISTRO_CUIT) <> Short.MinValue Then txtCodigo_siniestrado.Text = oTABLA_CUIT.SELECT_SICOSS_DEFAULT_CODIGO_SINIESTRADO(REGISTRO_CUIT).ToString
        If oTABLA_CUIT.SELECT_SICOSS_DEFAULT_CODIGO_ACTIVIDAD(REGISTRO_CUIT) <> Short.MinValue Then txtCodigo_actvidad.Text = oTABLA_CUIT.SELECT_SICOSS_DEFAULT_CODIGO_ACTIVIDAD(REGISTRO_CUIT).ToString
        If oTABLA_CUIT.SELECT_SICOSS_DEFAULT_CODIGO_CONTRATACION(REGISTRO_CUIT) <> Short.MinValue Then txtCodigo_modalidad_contrtacion.Text = oTABLA_CUIT.SELECT_SICOSS_DEFAULT_CODIGO_CONTRATACION(REGISTRO_CUIT).ToString
        ' These two values have no sentinel check; whatever is returned is displayed through
        ' ToString.
        txtLocalidad.Text = oTABLA_CUIT.SELECT_SICOSS_DEFAULT_LOCALIDAD(REGISTRO_CUIT).ToString
        txtCodigo_obra_social.Text = oTABLA_CUIT.SELECT_SICOSS_DEFAULT_CODIGO_OBRA_SOCIAL(REGISTRO_CUIT).ToString

        txtSCVO.Checked = oTABLA_CUIT.SELECT_SICOSS_DEFAULT_SCVO(REGISTRO_CUIT)
        txtTrabajador_convencionado.Checked = oTABLA_CUIT.SELECT_SICOSS_DEFAULT_TRABAJADOR_CONVENCIONADO(REGISTRO_CUIT)
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

End Class
