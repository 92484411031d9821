Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' How this workstation validates customers' documents against the AFIP register
''' (LI_TIPOS_VALIDACION_DOCUMENTOS_AFIP: ask, validate, do not validate), kept in the local configuration.
''' </summary>
Public Class frmIVA_Archivos_parametros_local_tipo_validar_padron_afip

    Public cancelado As Boolean = True

    Private Sub frmIVA_Archivos_parametros_local_tipo_validar_padron_afip_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The options come from the table: TIPO is the stored value and DESCRIPCION is the text
        ' shown.
        Using da As New SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM LI_TIPOS_VALIDACION_DOCUMENTOS_AFIP ORDER BY TIPO", CADENA_CONEXION_SQLSERVER)
            Dim dt As New DataTable
            da.Fill(dt)
            txtTipo_validacion.DataSource = dt
            txtTipo_validacion.ValueMember = "TIPO"
            txtTipo_validacion.DisplayMember = "DESCRIPCION"
        End Using
        ' This is set after the binding, so the item exists to select. The stored value is
        ' converted to Byte to match the type of the bound TIPO values.
        txtTipo_validacion.SelectedValue = CByte(oConfiguracionLocal.LI_TIPO_VALIDACION_DOCUMENTOS_AFIP)
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        ' If nothing is selected, the save is refused.
        If txtTipo_validacion.SelectedValue Is Nothing Then
            MessageBox.Show("Seleccione una opción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo_validacion.Focus()
            Exit Sub
        End If
        ' The selected TIPO is turned back into the enumeration through Byte, mirroring the
        ' conversion made when loading.
        oConfiguracionLocal.LI_TIPO_VALIDACION_DOCUMENTOS_AFIP = CType(CByte(txtTipo_validacion.SelectedValue), mLI_TIPOS.TiposLIValidacionDocumentosAFIPENUM)
        ' Grabar persists the choice to this workstation's local configuration before the form
        ' hides.
        oConfiguracionLocal.Grabar()
        MessageBox.Show("Los datos han sido grabados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

End Class
