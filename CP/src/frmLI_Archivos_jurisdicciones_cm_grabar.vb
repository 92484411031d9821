' Provides a modal dialog for adding or editing a jurisdiction record, made of a province code and
' a regime type. The constructor fills the type combo, and Load fills the fields when
' PARAMETRO_CODIGO holds a code to edit. The code can be typed or picked through the province
' search dialog. cmdGrabar validates the input, clears CANCELADO and hides the form, so its fields
' and CANCELADO stay readable once the dialog returns.
Imports System.Data.SqlClient
Imports Sylania_Mensajes_Pantalla
Imports GalteMex
Imports Melrilia_CP_Seguridad_SQL_Server
Imports Melrilia_Logger

Public Class frmLI_Archivos_jurisdicciones_cm_grabar
    ''' <summary>
    ''' Only cmdGrabar sets this to False, and only after every check passes, so closing the window
    ''' any other way reports a cancel.
    ''' </summary>
    Public CANCELADO As Boolean = True '- PONGO EL CANCELADO AL INICIO EN TRUE PARA QUE EN EL CASO DE APRETAR LA X NO DEJE GRABAR ALGO QUE NO SE DEBIO
    ''' <summary>
    ''' Zero means add mode; any other value is the code being edited, which locks the code box and
    ''' the search button in Load.
    ''' </summary>
    Public PARAMETRO_CODIGO As Short = 0

    Public Sub New()

        InitializeComponent()

        ' The combo lists every regime sorted by TIPO, shows DESCRIPCION and returns TIPO as its
        ' value.
        Using oAdapter As SqlDataAdapter = New SqlDataAdapter("SELECT * FROM LI_TIPOS_JURISDICCION_CM", CADENA_CONEXION_SQLSERVER)

            Dim oTabla As DataTable = New DataTable
            oAdapter.Fill(oTabla)

            Dim oBindingSource As BindingSource = New BindingSource
            oBindingSource.DataSource = oTabla
            oBindingSource.Sort = "TIPO"

            txtTipo.DataSource = oBindingSource
            txtTipo.ValueMember = "TIPO"
            txtTipo.DisplayMember = "DESCRIPCION"
            ' Starting with no selection makes the user choose a regime, because cmdGrabar rejects
            ' a Nothing SelectedValue.
            txtTipo.SelectedIndex = -1

        End Using

    End Sub

    Private Sub frmLI_Movimientos_periodos_actividades_grabar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Not PARAMETRO_CODIGO = 0 Then

            txtCodigo.Enabled = False
            cmdBuscarProvincia.Enabled = False

            Using oConxSQL As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)

                oConxSQL.Open()

                Dim sSQL As String

                ' The record is found by the current REGISTRO_CUIT plus the code.
                sSQL = "SELECT * FROM LI_TABLA_JURISDICCIONES_CM" & " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO"

                Using oCmd As SqlCommand = New SqlCommand(sSQL, oConxSQL)

                    oCmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    oCmd.Parameters.AddWithValue("@CODIGO", PARAMETRO_CODIGO)

                    Using oDR As SqlDataReader = oCmd.ExecuteReader

                        ' Only the first matching row is read.
                        oDR.Read()

                        txtCodigo.Text = oDR("CODIGO").ToString

                        txtDescripcion.Text = oTIPOS_PROVINCIAS.SELECT_NOMBRE(oDR("CODIGO"))
                        txtTipo.SelectedValue = oDR("TIPO")

                        oDR.Close()

                    End Using

                End Using

            End Using

        End If

    End Sub

    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Normalises the typed code, for example "007" parses to 7 and is rewritten as "7" with its
    ''' province name; text that does not parse as a Short clears the description.
    ''' </summary>
    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus

        Dim vContador As Short

        If Not Short.TryParse(txtCodigo.Text, vContador) Then

            txtDescripcion.Text = ""

        Else

            txtCodigo.Text = vContador.ToString().Trim()

            txtDescripcion.Text = oTIPOS_PROVINCIAS.SELECT_NOMBRE(vContador)

        End If

    End Sub

    ''' <summary>
    ''' Checks run in this order: numeric code, code exists among provinces, regime chosen, and in
    ''' add mode no duplicate. The first failure focuses the field at fault and leaves CANCELADO
    ''' True.
    ''' </summary>
    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click

        ' PRIMERO VERIFICO QUE SEA UN CODIGO NUMERICO
        Dim vCodigo As Short

        If Not Short.TryParse(txtCodigo.Text, vCodigo) Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtCodigo.Focus()
            Exit Sub
        End If

        If oLI_TIPOS_PROVINCIAS.EXISTE(vCodigo) = False Then

            MostrarError("Código inexistente.",
                         "ARCHIVOS > JURISDICCIONES > Grabar",
                         "",
                         Nothing)

            txtCodigo.Focus()

            Exit Sub

        End If

        If txtTipo.SelectedValue Is Nothing Then

            MostrarError("Seleccione el régimen aplicable.",
                         "ARCHIVOS > JURISDICCIONES > Grabar",
                         "",
                         Nothing)

            txtTipo.Focus()

            Exit Sub

        End If

        ' - SI ES MODO ALTAS CONSULTO QUE NO SE DUPLIQUE EL REGISTRO
        If PARAMETRO_CODIGO = 0 Then
            ' Only add mode checks for duplicates, since an edit keeps its own existing code.
            If oLI_TABLA_JURISDICCIONES_CM.EXISTE(vCodigo) = True Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                txtCodigo.Focus()
                Exit Sub
            End If
        End If

        CANCELADO = False

        ' Hiding ends the modal ShowDialog call while the form and its values stay alive.
        Me.Hide()

    End Sub

    Private Sub txtTipo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub cmdBuscarCuentaCompras_Click(sender As Object, e As EventArgs) Handles cmdBuscarProvincia.Click

        Dim oForm As frmLI_Buscar_provincia

        ' Uses the form's default instance rather than a new one.
        oForm = frmLI_Buscar_provincia

        oForm.ShowDialog()

        If Not oForm.CANCELADO Then

            txtCodigo.Text = oForm.PARAMETRO_CODIGO.ToString

            txtDescripcion.Text = oLI_TIPOS_PROVINCIAS.SELECT_NOMBRE(oForm.PARAMETRO_CODIGO)

            txtCodigo.Focus()
            ' Tabbing out of the code box fires its LostFocus, which normalises the code and
            ' refreshes the description.
            System.Windows.Forms.SendKeys.Send("{TAB}")

        End If

        oForm.Dispose()
        oForm = Nothing

    End Sub

End Class
