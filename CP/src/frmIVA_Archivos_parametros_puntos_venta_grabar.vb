' Edits or creates one point-of-sale parameter row for the current REGISTRO_CUIT. It loads the
' jurisdiction list when built, then, in edit mode, fills the fields from LI_TABLA_PUNTOS_VENTA on
' Load. The caller sets PARAMETRO_PUNTO_VENTA before showing the form: zero means a new row, any
' other value is the number to edit. Saving checks every field in turn and stops at the first
' failure. It then inserts or updates inside one transaction and hides the form, leaving CANCELADO
' and PARAMETRO_PUNTO_VENTA for the caller to read.
Imports System.Data.SqlClient
Imports GalteMex
Imports Melrilia_Logger.Module1

Public Class frmIVA_Archivos_parametros_puntos_venta_grabar

    ''' <summary>
    ''' Starts as True, so any way of leaving the form other than a successful save reports it as
    ''' cancelled.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Zero selects insert mode; a nonzero value is the existing number being edited, and after a
    ''' save it holds the saved number.
    ''' </summary>
    Public PARAMETRO_PUNTO_VENTA As Integer

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Using da As New SqlDataAdapter("SELECT CODIGO, LTRIM(STR(CODIGO)) + ' - ' + NOMBRE AS NOMBRE FROM LI_TIPOS_PROVINCIA", CADENA_CONEXION_SQLSERVER)
            Dim dt As New DataTable
            da.Fill(dt)
            Dim bs As New BindingSource
            bs.DataSource = dt
            bs.Sort = "CODIGO"
            txtCodigo_jurisdiccion.DisplayMember = "NOMBRE"
            txtCodigo_jurisdiccion.ValueMember = "CODIGO"
            txtCodigo_jurisdiccion.DataSource = bs
            ' No jurisdiction is preselected, so a new row must get one by hand or the save check
            ' on a missing SelectedValue stops it.
            txtCodigo_jurisdiccion.SelectedIndex = -1
        End Using

    End Sub

    Private Sub frmArchivos_parametros_puntos_venta_editar_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The Integer is converted to Boolean, so any nonzero number loads the existing row and
        ' locks its number.
        If Me.PARAMETRO_PUNTO_VENTA Then
            ' Pads to five digits, so 12 shows as "00012".
            txtNumero.Text = Format(PARAMETRO_PUNTO_VENTA, "00000")
            txtNumero.Enabled = False
            Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                con.Open()
                Using com As New SqlCommand("SELECT * FROM LI_TABLA_PUNTOS_VENTA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND NUMERO = @NUMERO", con)
                    com.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    com.Parameters.AddWithValue("@NUMERO", Me.PARAMETRO_PUNTO_VENTA)
                    Dim dr As SqlDataReader = com.ExecuteReader

                    If dr.Read() Then

                        txtCAI.Text = dr("cai").ToString

                        ' A null expiry date leaves the date box at its blank mask.
                        If dr("fecha_vence_cai") IsNot DBNull.Value Then
                            txtFecha_vence_cai.Text = Format(dr("fecha_vence_cai"), "dd/MM/yyyy")
                        End If

                        If dr("codigo_jurisdiccion") IsNot DBNull.Value Then
                            ' Selecting by value depends on the list having been bound in the
                            ' constructor, which runs before Load.
                            txtCodigo_jurisdiccion.SelectedValue = dr("codigo_jurisdiccion")
                        Else
                            txtCodigo_jurisdiccion.SelectedIndex = -1
                        End If

                        txtPorcentaje_percepcion_iibb.Text = Format(dr("PORCENTAJE_PERCEPCION_IIBB"), "0.00")
                        txtPorcentaje_percepcion_iva_2100.Text = Format(dr("PORCENTAJE_PERCEPCION_IVA_2100"), "0.00")
                        txtCodigo_concepto_venta.Text = dr("CODIGO_CONCEPTO_VENTA").ToString
                        ' The description is looked up separately because the stored row keeps
                        ' only the concept code.
                        txtDescripcion_concepto_venta.Text = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(dr("CODIGO_CONCEPTO_VENTA").ToString)
                    End If

                End Using
            End Using
        Else
            txtNumero.Enabled = True
        End If
    End Sub

    Private Sub cmdGrabar_Click(sender As System.Object, e As System.EventArgs) Handles cmdGrabar.Click

        Dim NUMERO As Int16
        Dim FECHA_VENCE_CAI As Date

        ' Int16 limits the number to 32767, so an entry such as 70000 is rejected here.
        If Not Int16.TryParse(txtNumero.Text, NUMERO) Then
            MessageBox.Show("Número incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero.Focus()
            Exit Sub
        End If

        ' The duplicate check runs only for new rows, because an edited row's number box is
        ' disabled.
        If Me.PARAMETRO_PUNTO_VENTA = 0 And oLI_TABLA_PUNTOS_VENTA.EXISTE(NUMERO) Then
            MessageBox.Show("Número duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero.Focus()
            Exit Sub
        End If

        If txtCAI.Text <> "" Then
            If Not Date.TryParse(txtFecha_vence_cai.Text, FECHA_VENCE_CAI) Then
                MessageBox.Show("Fecha inválida.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtFecha_vence_cai.Focus()
                Exit Sub
            End If
        End If

        ' The masked date box shows this pattern when empty; any other text must parse as a date.
        If txtFecha_vence_cai.Text <> "  /  /" Then
            If Not Date.TryParse(txtFecha_vence_cai.Text, FECHA_VENCE_CAI) Then
                MessageBox.Show("Fecha inválida.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtFecha_vence_cai.Focus()
                Exit Sub
            End If
        End If

        If txtCodigo_jurisdiccion.SelectedValue Is Nothing Then
            MostrarError("Falta el código de jurisdicción.", "ARCHIVOS > PARAMETROS > PUNTOS DE VENTA")
            txtCodigo_jurisdiccion.Focus()
            Exit Sub
        End If

        ' Without a CAI the expiry date is reset to the default Date value, whatever the date box
        ' holds.
        If txtCAI.Text = "" Then
            FECHA_VENCE_CAI = Nothing
        End If

        ' SelectedValue is an Object holding the CODIGO column; it is narrowed to Int16 here.
        Dim CODIGO_JURISDICCION As Int16 = txtCodigo_jurisdiccion.SelectedValue

        Dim PORCENTAJE_IIBB As Decimal
        Dim PORCENTAJE_PERCEPCION_IVA_2100 As Decimal

        If Not Decimal.TryParse(txtPorcentaje_percepcion_iibb.Text, PORCENTAJE_IIBB) Then
            MostrarError("El porcentaje de Ingresos brutos es inválido.", "ATENCION")
            txtPorcentaje_percepcion_iibb.Focus()
            Exit Sub
        End If

        If Not Decimal.TryParse(txtPorcentaje_percepcion_iva_2100.Text, PORCENTAJE_PERCEPCION_IVA_2100) Then
            MostrarError("El porcentaje de percepción de IVA es inválido.", "ATENCION")
            txtPorcentaje_percepcion_iva_2100.Focus()
            Exit Sub
        End If

        ' The concept code is optional; when present it must exist and carry both an activity and
        ' a debit type.
        If txtCodigo_concepto_venta.Text <> "" Then
            If Not oLI_TABLA_CONCEPTOS.EXISTE(txtCodigo_concepto_venta.Text) Then
                MostrarError("El concepto no existe.", "ATENCION")
                txtCodigo_concepto_venta.Focus()
                Exit Sub
            End If

        End If

        ' SELECT_REGISTRO_ACTIVIDAD is treated as returning Integer.MinValue when the concept has
        ' no activity.
        If txtCodigo_concepto_venta.Text <> "" And oLI_TABLA_CONCEPTOS.SELECT_REGISTRO_ACTIVIDAD(txtCodigo_concepto_venta.Text) = Integer.MinValue Then
            MostrarError("El concepto no tiene asociado un código de actividad." & vbCrLf & _
                         "Ingrese por la tabla de conceptos y resuelva antes de reintentar.", "ATENCION")
            txtCodigo_concepto_venta.Focus()
            Exit Sub
        End If

        ' A tipo de débito fiscal of zero is treated as not assigned.
        If txtCodigo_concepto_venta.Text <> "" And oLI_TABLA_CONCEPTOS.SELECT_TIPO_DEBITO_FISCAL_IVA(txtCodigo_concepto_venta.Text) = 0 Then
            MostrarError("El concepto no tiene asociado un tipo de débito fiscal." & vbCrLf & _
                         "Ingrese por la tabla de conceptos y resuelva antes de reintentar.", "ATENCION")
            txtCodigo_concepto_venta.Focus()
            Exit Sub
        End If

        Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            con.Open()

            ' The insert or update runs on this transaction and is committed in one step.
            Dim tn As SqlTransaction = con.BeginTransaction

            ' The same mode flag chosen by the caller decides between INSERT and UPDATE; both
            ' receive identical arguments.
            If Me.PARAMETRO_PUNTO_VENTA = 0 Then
                oLI_TABLA_PUNTOS_VENTA.INSERT(tn, NUMERO, CODIGO_JURISDICCION, txtCodigo_concepto_venta.Text, txtCAI.Text, FECHA_VENCE_CAI, PORCENTAJE_IIBB, PORCENTAJE_PERCEPCION_IVA_2100)
            Else
                oLI_TABLA_PUNTOS_VENTA.UPDATE(tn, NUMERO, CODIGO_JURISDICCION, txtCodigo_concepto_venta.Text, txtCAI.Text, FECHA_VENCE_CAI, PORCENTAJE_IIBB, PORCENTAJE_PERCEPCION_IVA_2100)
            End If
            tn.Commit()
        End Using

        ' The form is hidden rather than closed, so the caller can still read the saved number and
        ' CANCELADO.
        Me.PARAMETRO_PUNTO_VENTA = NUMERO
        Me.CANCELADO = False
        Me.Hide()
    End Sub


    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        ' Hiding keeps the instance alive so the caller sees CANCELADO as True.
        Me.CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub dg_DataError(sender As Object, e As DataGridViewDataErrorEventArgs)
        ' Reports a grid data error; setting Cancel to False lets the grid carry on with the
        ' error.
        MessageBox.Show(e.Exception.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        e.Cancel = False
    End Sub

    Private Sub txtCAI_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCAI.KeyPress
        ' Keystrokes are filtered by the shared KeyPressed helper in its Entero mode.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_vence_cai_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_vence_cai.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_jurisdiccion_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_jurisdiccion.KeyPress
        ' The jurisdiction combo uses the Otros mode, unlike the numeric fields.
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtNumero_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPorcentaje_percepcion_iibb_GotFocus(sender As Object, e As System.EventArgs) Handles txtPorcentaje_percepcion_iibb.GotFocus
        ' Selecting all on focus lets a typed value replace the shown percentage.
        txtPorcentaje_percepcion_iibb.SelectAll()
    End Sub

    Private Sub txtPorcentaje_percepcion_iibb_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPorcentaje_percepcion_iibb.KeyPress
        ' Percentages use the Dec mode so that decimal.TryParse at save time gets usable text.
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub


    Private Sub txtPorcentaje_percepcion_iva_GotFocus(sender As Object, e As System.EventArgs) Handles txtPorcentaje_percepcion_iva_2100.GotFocus
        txtPorcentaje_percepcion_iva_2100.SelectAll()
    End Sub

    Private Sub txtPorcentaje_percepcion_iva_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPorcentaje_percepcion_iva_2100.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdBuscarConceptoVenta_Click(sender As Object, e As EventArgs) Handles cmdBuscarConceptoCompra.Click
        ' An empty result from the search means nothing was chosen, and the fields are left
        ' untouched.
        Dim CODIGO_CONCEPTO As String = oLI_Buscar_conceptos.Buscar

        If CODIGO_CONCEPTO <> "" Then
            txtCodigo_concepto_venta.Text = CODIGO_CONCEPTO
            txtDescripcion_concepto_venta.Text = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(CODIGO_CONCEPTO)
            txtCodigo_concepto_venta.Focus()
            ' The sent TAB moves focus on from the code box, which raises LostFocus and fetches
            ' the description again.
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub txtCodigo_concepto_venta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_concepto_venta.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCodigo_concepto_venta_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo_concepto_venta.GotFocus
        txtCodigo_concepto_venta.SelectAll()
    End Sub

    Private Sub txtCodigo_concepto_venta_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo_concepto_venta.LostFocus
        ' Refreshes the description each time the code box loses focus, so typed codes get the
        ' same lookup as searched ones.
        txtDescripcion_concepto_venta.Text = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(txtCodigo_concepto_venta.Text)
    End Sub
End Class
