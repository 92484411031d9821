' Captures or edits one entry of LI_RETENCIONES_SUFRIDAS_IIBB in a dialog. The constructor fills
' the jurisdiction list from TIPOS_PROVINCIA. Load then reads the existing row when
' PARAMETRO_REGISTRO is not zero, so that field must be set before the form is first shown. Accept
' checks the inputs in a fixed order, stopping at the first failure. If every check passes it
' clears CANCELADO and hides the form; the form writes nothing to the database itself. Hiding
' rather than closing keeps the instance and its control values available to the code that showed
' it.
Imports Melrilia_Logger.Module1
Imports GalteMex
Imports GalteMex.Module1
Imports GalteMex.LI_Module1

Public Class frmMovimientos_retenciones_sufridas_iibb_grabar

  ' --- Propiedades publicas ---

  Public signo As Integer
  ''' <summary>
  ''' Zero means a new entry. Any other value is the REGISTRO key of the row that Load fills into
  ''' the controls.
  ''' </summary>
  Public PARAMETRO_REGISTRO As Integer = 0
  ''' <summary>
  ''' Starts True, so the form reads as cancelled unless Accept passes every validation.
  ''' </summary>
  Public CANCELADO As Boolean = True

  ' --- Metodos publicos ---

  Public Sub New()

    ' Esta llamada es exigida por el diseñador.
    InitializeComponent()

    ' The adapter opens and closes its own connection during Fill, so no explicit Open is needed
    ' here.
    Using oDataAdapter As New SqlClient.SqlDataAdapter("SELECT * FROM TIPOS_PROVINCIA", CADENA_CONEXION_SQLSERVER)
      Dim dtDatos As New DataTable
      oDataAdapter.Fill(dtDatos)

      Dim bindingSource As New BindingSource
      bindingSource.DataSource = dtDatos
      ' Sorting the bound view by NOMBRE shows jurisdictions alphabetically without changing the
      ' underlying DataTable.
      bindingSource.Sort = "NOMBRE"

      With txtCodigo_jurisdiccion
        .DataSource = bindingSource
        .DisplayMember = "NOMBRE"
        .ValueMember = "CODIGO"
        ' Leaves no jurisdiction preselected. SelectedValue stays Nothing until the user picks
        ' one, and Accept rejects that state.
        .SelectedIndex = -1
      End With
    End Using
  End Sub

  ' --- Metodos privados ---

  Private Sub frmMovimientos_retenciones_sufridas_iva_grabar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Si el registro es cero, es un alta y no hay que cargar nada.
    ' Si el registro es distinto a cero, es una modificacion y hay que cargar los datos para su edicion
    If PARAMETRO_REGISTRO = 0 Then Exit Sub

    ' Creo la conexión a la BBDD
    Using sqlConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      ' Abre la conexión.
      sqlConnection.Open()

      ' Genera la cadena de búsqueda.
      Using oComando As New SqlClient.SqlCommand("SELECT * FROM LI_RETENCIONES_SUFRIDAS_IIBB " + _
                                                 "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " + _
                                                 "AND REGISTRO = @REGISTRO", sqlConnection)
        ' REGISTRO_CUIT comes from an imported module, so the lookup is limited to the rows of
        ' that value as well as the record number.
        oComando.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        oComando.Parameters.AddWithValue("@REGISTRO", PARAMETRO_REGISTRO)

        ' Se Crea el Data Reader
        Dim dataReader As SqlClient.SqlDataReader = oComando.ExecuteReader()
        ' With no matching row the controls stay blank, although PARAMETRO_REGISTRO is still
        ' non-zero. Exit Sub inside the Using blocks still disposes the command and connection.
        If Not dataReader.Read() Then Exit Sub

        ' Carga los datos en pantalla.
        txtFecha.Text = Format(dataReader("FECHA"), "dd/MM/yyyy")
        txtNombre.Text = dataReader("NOMBRE").ToString
        txtNumero_documento.Text = dataReader("NUMERO_DOCUMENTO").ToString
        txtDomicilio.Text = dataReader("DOMICILIO").ToString
        txtNumero_constancia.Text = dataReader("NUMERO_CONSTANCIA").ToString
        ' Pads the branch number to five digits, e.g. 12 becomes "00012", the same format that the
        ' LostFocus handler applies.
        txtNumero_sucursal.Text = Format(dataReader("NUMERO_SUCURSAL"), "00000")
        ' Selects the list item whose CODIGO equals the stored jurisdiction code.
        txtCodigo_jurisdiccion.SelectedValue = dataReader("CODIGO_JURISDICCION")
        ' Grouped with two decimals, e.g. 1234567.5 shows as "1,234,567.50" under the current
        ' culture's separators.
        txtImporte_total.Text = Format(dataReader("IMPORTE_TOTAL"), "###,###,##0.00")
        txtImporte.Text = Format(dataReader("IMPORTE"), "###,###,##0.00")
      End Using
    End Using
  End Sub

  Private Sub txtImporte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte.KeyPress
    KeyPressed(e, KeyPressedEnum.Dec)
  End Sub

  Private Sub txtNumero_certificado_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_constancia.KeyPress
    KeyPressed(e, KeyPressedEnum.Mayusculas)
  End Sub

  ''' <summary>
  ''' Each check shows a message, focuses the offending control and returns. Later checks and
  ''' CANCELADO are then left untouched.
  ''' </summary>
  Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
    ' Valida fecha
    Dim dFecha As DateTime
    If Not DateTime.TryParse(txtFecha.Text, dFecha) Then
      MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      txtFecha.Focus()
      Exit Sub
    End If

    ' Valido numero CUIT
    If txtNumero_documento.Text = "" Then
      MessageBox.Show("Número de documento inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      txtNumero_documento.Focus()
      Exit Sub
    End If

    If Not CUITL_VALIDO(txtNumero_documento.Text) Then
      MessageBox.Show("CUIT inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      txtNumero_documento.Focus()
      Exit Sub
    End If

    ' Valida importe
    Dim importe As Decimal
    ' Decimal.TryParse accepts thousands separators, so the grouped text produced on load or by
    ' LostFocus still parses.
    If Not Decimal.TryParse(txtImporte.Text, importe) Then
      MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      txtImporte.Focus()
      Exit Sub
    End If

    ' Valida importe total
    Dim importeTotal As Decimal
    If Not Decimal.TryParse(txtImporte_total.Text, importeTotal) Then
      MessageBox.Show("Importe total incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      txtImporte_total.Focus()
      Exit Sub
    End If

    ' Valida el importe contra total
    If importe > importeTotal Then
      ' Reported through MostrarError with a context path instead of a plain MessageBox, unlike
      ' the other checks.
      MostrarError("El importe supera al importe total.", "MOVIMIENTOS > RETENCIONES SUFRIDAS IIBB > Aceptar", "", Nothing)
      txtImporte.Focus()
      Exit Sub
    End If

    ' Valida numero de constancia
    Dim numero_constancia As Long
    ' The constancia must be an integer that fits in a Long, even though the duplicate check
    ' further down receives the raw text.
    If Not Long.TryParse(txtNumero_constancia.Text, numero_constancia) Then
      MessageBox.Show("Número de constancia inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      txtNumero_constancia.Focus()
      Exit Sub
    End If

    ' Valida numero sucursal
    Dim numero_sucursal As Int16
    ' Int16 caps the branch at 32767, so any five-digit value above that is rejected as
    ' non-numeric.
    If Not Int16.TryParse(txtNumero_sucursal.Text, numero_sucursal) Then
      MessageBox.Show("El número de sucursal debe ser numérico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      txtNumero_sucursal.Focus()
      Exit Sub
    End If

    ' Valida CODIGO jurisdiccion
    If txtCodigo_jurisdiccion.SelectedValue Is Nothing Then
      MessageBox.Show("Debe indiciar la jurisdiccion.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      txtCodigo_jurisdiccion.Focus()
      Exit Sub
    End If

    ' Both sides are fixed-width "yyyyMM" strings, so text comparison matches chronological order.
    ' A date in March against an active period of April of the same year gives "…03" < "…04" and
    ' is rejected.
    If Format(dFecha, "yyyyMM") < Format(LI_ANIO_ACTIVADO, "0000") + Format(LI_MES_ACTIVADO, "00") Then
      MessageBox.Show("La fecha es anterior al período activo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      txtFecha.Focus()
      Exit Sub
    End If


    ' Valida la existencia
    ' Si es un alta y existe ese registro, se muestra el error y no se deja grabar
    If PARAMETRO_REGISTRO = 0 Then
      ' The duplicate check runs only for new entries, so an edit can keep its own certificate. It
      ' receives the active period rather than the year and month of the typed date.
      If oLI_RETENCIONES_SUFRIDAS_IIBB.EXISTE(txtNumero_documento.Text, LI_ANIO_ACTIVADO, LI_MES_ACTIVADO, numero_sucursal, txtNumero_constancia.Text) Then
        MostrarError("Número de certificado de retención existente.", "MOVIMIENTOS > RETENCIONES SUFRIDAS DE IIBB > Grabar", "", Nothing)
        txtFecha.Focus()
        Exit Sub
      End If
    End If

    CANCELADO = False
    ' Hide keeps the instance alive for the caller to read CANCELADO and the entered values.
    Me.Hide()
  End Sub

  Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
    ' Closes the dialog as cancelled, even if an earlier Accept attempt had run.
    CANCELADO = True
    Me.Hide()
  End Sub

  Private Sub txtImporte_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImporte.LostFocus
    Dim importe As Decimal
    If Decimal.TryParse(txtImporte.Text, importe) Then
      ' Reformats valid input with grouping and two decimals. Text that does not parse is left as
      ' typed so Accept can report it.
      txtImporte.Text = Format(importe, "#,###,###,##0.00")
    End If
  End Sub

  Private Sub dtpFecha_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFecha.CloseUp
    ' Copies the picked date into the text box, which is the field that Accept validates.
    txtFecha.Text = Format(dtpFecha.Value, "dd/MM/yyyy")
    txtFecha.Focus()
    ' Sends Tab after focusing the text box, so focus moves on to the next control as if the user
    ' had pressed it.
    Windows.Forms.SendKeys.Send("{TAB}")
  End Sub

  Private Sub txtFecha_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFecha.GotFocus
    ' Selecting all text lets new typing replace the current value instead of appending to it.
    txtFecha.SelectAll()
  End Sub

  Private Sub txtFecha_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha.KeyPress
    KeyPressed(e, KeyPressedEnum.Entero)
  End Sub

  Private Sub txtNumero_documento_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumero_documento.GotFocus
    txtNumero_documento.SelectAll()
  End Sub

  Private Sub txtNumero_documento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_documento.KeyPress
    KeyPressed(e, KeyPressedEnum.Entero)
  End Sub

  Private Sub txtJurisdiccion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_jurisdiccion.KeyPress
    KeyPressed(e, KeyPressedEnum.Otros)
  End Sub

  Private Sub txtNumero_sucursal_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumero_sucursal.GotFocus
    txtNumero_sucursal.SelectAll()
  End Sub

  Private Sub txtNumero_sucursal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_sucursal.KeyPress
    KeyPressed(e, KeyPressedEnum.Entero)
  End Sub

  Private Sub txtNumero_sucursal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero_sucursal.LostFocus
    Dim db_numero_sucursal As Int16
    If Int16.TryParse(txtNumero_sucursal.Text, db_numero_sucursal) Then
      ' Pads a valid branch number to five digits, e.g. 7 becomes "00007". Invalid text is left
      ' for Accept to reject.
      txtNumero_sucursal.Text = Format(db_numero_sucursal, "00000")
    End If

  End Sub

  Private Sub txtNombre_GotFocus(sender As Object, e As EventArgs) Handles txtNombre.GotFocus
    txtNombre.SelectAll()
  End Sub

  Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress
    KeyPressed(e, KeyPressedEnum.Mayusculas)
  End Sub

  Private Sub txtDomicilio_GotFocus(sender As Object, e As EventArgs) Handles txtDomicilio.GotFocus
    txtDomicilio.SelectAll()
  End Sub

  Private Sub txtDomicilio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDomicilio.KeyPress
    KeyPressed(e, KeyPressedEnum.Mayusculas)
  End Sub

  Private Sub txtImporte_total_GotFocus(sender As Object, e As EventArgs) Handles txtImporte_total.GotFocus
    txtImporte_total.SelectAll()
  End Sub

  Private Sub txtImporte_total_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImporte_total.KeyPress
    KeyPressed(e, KeyPressedEnum.Dec)
  End Sub

  Private Sub txtImporte_GotFocus(sender As Object, e As EventArgs) Handles txtImporte.GotFocus
    txtImporte.SelectAll()
  End Sub
End Class
