' Dialog for entering or editing a row of LI_RETENCIONES_PRACTICADAS_IVA. The constructor fills
' the document-type combo from LI_TIPOS_DOCUMENTO. When PARAMETRO_REGISTRO is nonzero, Load reads
' that row, for the current REGISTRO_CUIT, into the controls. Key handlers filter what each field
' accepts, and the date pickers copy their value into the matching text box. Aceptar validates the
' fields and hides the form with CANCELADO set to False, while Cancelar hides it with CANCELADO
' True. Nothing is written to the database here, so the caller reads the controls and CANCELADO
' afterwards.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports GalteMex.Module1
Imports GalteMex.LI_Module1
Imports Melrilia_Logger.Module1

Public Class frmLI_Movimientos_retenciones_practicadas_iva_grabar

    ' para identificar en el evento LOAD si se está en modo ALTAS
    Public PARAMETRO_REGISTRO As Integer = 0
    Public signo As Integer
    ''' <summary>
    ''' Starts True, so any way of leaving the dialog other than a fully validated Aceptar reports a
    ''' cancellation.
    ''' </summary>
    Public CANCELADO As Boolean = True  ' se usa para abortar una operación.

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        ' The adapter opens and closes its own connection during Fill. The combo shows
        ' DESCRIPCION, sorted by TIPO, and returns TIPO as SelectedValue. SelectedIndex -1 leaves
        ' no type chosen, so an untouched combo fails Aceptar's Nothing check.
        Using ADA As New SqlDataAdapter("SELECT * FROM LI_TIPOS_DOCUMENTO", CADENA_CONEXION_SQLSERVER)

            Dim DT As New DataTable
            ADA.Fill(DT)
            Dim BS As New BindingSource
            BS.DataSource = DT
            BS.Sort = "TIPO"
            txtTipo_documento.DataSource = BS
            txtTipo_documento.DisplayMember = "DESCRIPCION"
            txtTipo_documento.ValueMember = "TIPO"
            txtTipo_documento.SelectedIndex = -1

        End Using

    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so Enter moves to the next control. SuppressKeyPress stops the Enter
    ''' keystroke itself from reaching the focused control.
    ''' </summary>
    Private Sub frmLI_Movimientos_retenciones_practicadas_iva_grabar_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub frmMovimientos_retenciones_sufridas_iva_grabar_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' si se está en modo altas, no hace nada
        If PARAMETRO_REGISTRO = 0 Then Exit Sub

        ' si llegó un número de registro, carga los datos del registro seleccionado

        Using CONEXION As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CONEXION.Open()
            ' The row is keyed by both the module-level REGISTRO_CUIT and the record number, so
            ' only records of the current CUIT are loaded.
            Using CMD As New SqlCommand("SELECT * FROM LI_RETENCIONES_PRACTICADAS_IVA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", CONEXION)
                CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                CMD.Parameters.AddWithValue("@REGISTRO", PARAMETRO_REGISTRO)

                Dim READER As SqlDataReader
                READER = CMD.ExecuteReader()
                READER.Read()

                ' Dates use dd/MM/yyyy and amounts use two decimals with grouping, the same shapes
                ' the pickers and later parsing work with. For example, 1234.5 shows as 1,234.50
                ' under a culture that groups with commas.
                Me.txtFecha_emison_comprobante.Text = Format(READER("FECHA_EMISION_COMPROBANTE"), "dd/MM/yyyy")
                Me.txtCodigo_comprobante.Text = READER("CODIGO_COMPROBANTE").ToString
                Me.txtNumero_comprobante.Text = READER("NUMERO_COMPROBANTE").ToString
                Me.txtImporte_comprobante.Text = Format(READER("IMPORTE_COMPROBANTE"), "###,###,##0.00")
                Me.txtCodigo_regimen.Text = READER("CODIGO_REGIMEN").ToString
                Me.txtBase_calculo.Text = Format(READER("BASE_CALCULO"), "###,###,##0.00")
                Me.txtFecha_emision_retencion.Text = Format(READER("FECHA_EMISION_RETENCION"), "dd/MM/yyyy")
                Me.txtCodigo_condicion.Text = READER("CODIGO_CONDICION").ToString
                Me.txtImporte_retencion.Text = Format(READER("IMPORTE_RETENCION"), "###,###,##0.00")
                Me.txtPorcentaje_exclusion.Text = Format(READER("PORCENTAJE_EXCLUSION"), "###,###,##0.00")
                Me.txtFecha_boletin.Text = Format(READER("FECHA_BOLETIN"), "dd/MM/yyyy")
                ' Setting SelectedValue selects the combo row whose TIPO equals the stored
                ' TIPO_DOCUMENTO.
                Me.txtTipo_documento.SelectedValue = READER("TIPO_DOCUMENTO")
                Me.txtNumero_documento.Text = READER("NUMERO_DOCUMENTO").ToString
                Me.txtNumero_certificado_original.Text = READER("NUMERO_CERTIFICADO_ORIGINAL").ToString

                ' The explicit Close releases the reader before the command and connection are
                ' disposed by their Using blocks.
                READER.Close()

            End Using

        End Using

    End Sub

    Private Sub txtPorcentaje_exclusion_KeyPress(sender As Object, e As KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' Attached to txtNumero_comprobante through its Handles clause and applies the Mayusculas
    ''' filter to that field.
    ''' </summary>
    Private Sub txtNumero_certificado_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_comprobante.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' antes de aceptar, valida los datos

        ' verifica que las fechas sean válidas
        Dim ff_comprobante As Date
        ' Checks run in order. The first failure shows a message, focuses the offending control
        ' and exits, leaving the form visible and CANCELADO unchanged.
        If Not Date.TryParse(txtFecha_emison_comprobante.Text, ff_comprobante) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_emison_comprobante.Focus()
            Exit Sub
        End If

        Dim ff_boletin As Date
        ' That exact literal counts as an empty bulletin date, so the field is optional. Any other
        ' text must parse as a date.
        If txtFecha_boletin.Text <> "  /  /" Then
            If Not Date.TryParse(txtFecha_boletin.Text, ff_boletin) Then
                MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtFecha_boletin.Focus()
                Exit Sub
            End If
        End If

        If txtNumero_documento.Text = "" Then
            MessageBox.Show("Número de documento inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_documento.Focus()
            Exit Sub
        End If

        ' An empty combo is rejected here, before its value is converted to Short in the CUIT
        ' check.
        If txtTipo_documento.SelectedValue Is Nothing Then
            MostrarError("Tipo de documento inválido.", "MOVIMIENTOS > RETENCIONES PRACTICADAS DE IVA > Grabar", "", Nothing)
            txtTipo_documento.Focus()
            Exit Sub
        End If
        ' Type 1 also requires the number to pass CUITL_VALIDO, while other types only need a
        ' non-empty number. Because `And` does not short-circuit, CUITL_VALIDO runs for every
        ' type.
        If CType(txtTipo_documento.SelectedValue, Short) = 1 And Not CUITL_VALIDO(txtNumero_documento.Text) Then
            MessageBox.Show("CUIT inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_documento.Focus()
            Exit Sub
        End If

        Dim _IMPORTE As Decimal
        ' Only whether the percentage parses matters here. The parsed value in _IMPORTE is not
        ' kept.
        If Not Decimal.TryParse(txtPorcentaje_exclusion.Text, _IMPORTE) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPorcentaje_exclusion.Focus()
            Exit Sub
        End If

        Dim NUMERO_CONSTANCIA As Int64
        ' The comprobante number must fit an Int64, so any non-digit character left in the text
        ' fails this check.
        If Not Int64.TryParse(txtNumero_comprobante.Text, NUMERO_CONSTANCIA) Then
            MessageBox.Show("Número de constancia inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_comprobante.Focus()
            Exit Sub
        End If

        ' verifica que el registro pertenezca al período activado.

        If Format(ff_comprobante, "yyyyMM") < Format(LI_ANIO_ACTIVADO, "0000") & Format(LI_MES_ACTIVADO, "00") Then
            ' Both sides of the test above are six-character yyyyMM strings, so string order
            ' equals month order. For example, month 3 of the active year gives YYYY03, which is
            ' less than YYYY04 for active month 4, so the row is rejected.
            MessageBox.Show("La fecha es anterior al período activo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_emison_comprobante.Focus()
            Exit Sub
        Else

            ' Only this path clears CANCELADO. Hide rather than Close keeps the instance and its
            ' controls readable by the caller.
            CANCELADO = False
            Hide()
        End If

    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Set explicitly because an earlier Aceptar on the same instance may have left it False.
        CANCELADO = True
        Hide()
    End Sub

    Private Sub txtPorcentaje_exclusion_LostFocus(sender As Object, e As EventArgs)
        Dim IMPORTE As Decimal
        If Decimal.TryParse(txtPorcentaje_exclusion.Text, IMPORTE) Then txtPorcentaje_exclusion.Text = Format(IMPORTE, "#,###,###,##0.00")
    End Sub

    ''' <summary>
    ''' Copies the picked date in the same dd/MM/yyyy form Load uses, then tabs onward as Enter
    ''' would.
    ''' </summary>
    Private Sub dtpFecha_CloseUp(sender As Object, e As EventArgs) Handles dtpFecha.CloseUp
        txtFecha_emison_comprobante.Text = Format(dtpFecha.Value, "dd/MM/yyyy")
        txtFecha_emison_comprobante.Focus()
        SendKeys.Send("{TAB}")
    End Sub

    ''' <summary>
    ''' Selecting all on focus lets typing replace the whole date instead of inserting into it.
    ''' </summary>
    Private Sub txtFecha_GotFocus(sender As Object, e As EventArgs) Handles txtFecha_emison_comprobante.GotFocus
        txtFecha_emison_comprobante.SelectAll()
    End Sub

    Private Sub txtFecha_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_emison_comprobante.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtNumero_documento_GotFocus(sender As Object, e As EventArgs) Handles txtNumero_documento.GotFocus
        txtNumero_documento.SelectAll()
    End Sub

    Private Sub txtNumero_documento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtNombre_GotFocus(sender As Object, e As EventArgs) Handles txtNumero_certificado_original.GotFocus
        txtNumero_certificado_original.SelectAll()
    End Sub

    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_certificado_original.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub dtFecha_boletin_CloseUp(sender As Object, e As EventArgs) Handles dtFecha_boletin.CloseUp
        txtFecha_boletin.Text = Format(dtFecha_boletin.Value, "dd/MM/yyyy")
        txtFecha_boletin.Focus()
        SendKeys.Send("{TAB}")
    End Sub

    Private Sub dtFecha_emision_retencion_CloseUp(sender As Object, e As EventArgs) Handles dtFecha_emision_retencion.CloseUp
        txtFecha_emision_retencion.Text = Format(dtFecha_emision_retencion.Value, "dd/MM/yyyy")
        txtFecha_emision_retencion.Focus()
        SendKeys.Send("{TAB}")
    End Sub

    Private Sub txtBase_calculo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBase_calculo.KeyDown
    End Sub

    Private Sub txtBase_calculo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBase_calculo.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtImporte_comprobante_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImporte_comprobante.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtImporte_retencion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImporte_retencion.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' This handler is the one attached to txtPorcentaje_exclusion by a Handles clause, and it
    ''' applies the decimal filter.
    ''' </summary>
    Private Sub txtPorcentaje_exclusion_KeyPress1(sender As Object, e As KeyPressEventArgs) Handles txtPorcentaje_exclusion.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtCodigo_comprobante_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_comprobante.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtCodigo_condicion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_condicion.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_regimen_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_regimen.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_boletin_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_boletin.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_emision_retencion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_emision_retencion.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' The combo gets the Otros filter instead of a numeric or uppercase one.
    ''' </summary>
    Private Sub txtTipo_documento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
End Class
