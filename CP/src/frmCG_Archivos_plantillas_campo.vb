' A dialog for adding or editing one template field: its name, account code, imputation type and
' initial amount. The caller fills PARAMETRO_DATATABLE_CAMPOS and, when editing, PARAMETRO_NOMBRE;
' the Load handler then copies the matching row into the controls. Accepting runs a chain of
' checks, and only when all pass does CANCELADO become False. Both buttons hide the form rather
' than close it, so its controls keep their values after it returns.
Imports Melrilia_Logger.Module1
Imports GalteMex

Public Class frmCG_Archivos_plantillas_campo
    ''' <summary>
    ''' Starts as True and only a fully validated accept sets it False, so leaving the form any
    ''' other way counts as cancelled.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Empty means a new field; otherwise it is the NOMBRE key of the row being edited.
    ''' </summary>
    Public PARAMETRO_NOMBRE As String = ""
    ''' <summary>
    ''' Used by Load to find the edited row and by the accept handler to detect duplicate names.
    ''' </summary>
    Public PARAMETRO_DATATABLE_CAMPOS As DataSetCG_Archivos_plantillas.CAMPOSDataTable
    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        'Cargar el tipo de imputación..
        Using tabla As New SqlClient.SqlDataAdapter("SELECT * FROM CG_TIPOS_IMPUTACION", CADENA_CONEXION_SQLSERVER)
            ' Loads every imputation type into the combo, sorted by TIPO, which shows DESCRIPCION
            ' and returns TIPO as its value.
            Dim dt As New DataTable
            tabla.Fill(dt)
            Dim bs As New BindingSource
            bs.DataSource = dt
            bs.Sort = "TIPO"
            txtTipo_imputacion.DataSource = bs
            txtTipo_imputacion.DisplayMember = "DESCRIPCION"
            txtTipo_imputacion.ValueMember = "TIPO"
            ' Starts with no selection, so a new field must have a type picked explicitly, which
            ' the accept handler checks.
            txtTipo_imputacion.SelectedIndex = -1
        End Using
    End Sub

    Private Sub frmCG_Archivos_plantillas_campo_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If PARAMETRO_NOMBRE <> "" Then
            ' Edit mode looks up the row by its NOMBRE key and copies its values into the
            ' controls.
            Dim drCampo As DataSetCG_Archivos_plantillas.CAMPOSRow = PARAMETRO_DATATABLE_CAMPOS.FindByNOMBRE(PARAMETRO_NOMBRE)
            txtNombre.Text = drCampo.NOMBRE
            txtCodigo_cuenta.Text = drCampo.CODIGO_CUENTA
            txtDescripcion_cuenta.Text = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(oCG_TABLA_CUENTAS.REGISTRO(drCampo.CODIGO_CUENTA))
            txtTipo_imputacion.SelectedValue = drCampo.TIPO_IMPUTACION
            ' Shows the amount with two decimals, e.g. 5 becomes "5.00".
            txtImporte.Text = Format(drCampo.IMPORTE_INICIAL, "0.00")
            'Bloquear el acceso a la edición de la llave primaria.
            txtNombre.Enabled = False
        End If
    End Sub

    Private Sub txtCampo_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNombre.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub cmdBuscarCategoria_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscarCuenta.Click
        ' A returned record number of 0 is treated as no account chosen.
        Dim registro As Int32 = CG_BuscarCuenta()
        If registro <> 0 Then
            txtCodigo_cuenta.Text = GalteMex.oCG_TABLA_CUENTAS.SELECT_CODIGO(registro)
            txtDescripcion_cuenta.Text = GalteMex.oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(registro)
            ' The code box gets focus before SendTab is called.
            txtCodigo_cuenta.Focus()
            GalteMex.Module1.SendTab()
        End If
    End Sub

    Private Sub txtCodigo_cuenta_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtCodigo_cuenta.GotFocus
        txtCodigo_cuenta.SelectAll()
    End Sub

    Private Sub txtCodigo_cuenta_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_cuenta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtImporte_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtImporte.GotFocus
        txtImporte.SelectAll()
    End Sub

    Private Sub txtImporte_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtImputacion_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_imputacion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCodigo_cuenta_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtCodigo_cuenta.LostFocus
        ' Cleared first so an unknown code leaves the description blank.
        txtDescripcion_cuenta.Text = ""
        If oCG_TABLA_CUENTAS.EXISTE(txtCodigo_cuenta.Text) Then
            Dim registro As Int32 = oCG_TABLA_CUENTAS.REGISTRO(txtCodigo_cuenta.Text)
            txtDescripcion_cuenta.Text = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(registro)
        End If
    End Sub

    ''' <summary>
    ''' Each check shows an error, focuses the offending control and exits, so only the first
    ''' failure is reported.
    ''' </summary>
    Private Sub cmdGrabar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptar.Click
        '
        'Nombre
        '
        If txtNombre.Text = "" Then
            MostrarError("Nombre inválido.", "ARCHIVOS > PLANTILLAS > CAMPO > Grabar")
            txtNombre.Focus()
            Exit Sub
        End If
        '
        'Comprobar la existenia de la cuenta.
        '
        If Not oCG_TABLA_CUENTAS.EXISTE(txtCodigo_cuenta.Text) Then
            MostrarError("El código de cuenta no existe.", "ARCHIVOS > PLATNILLAS > CAMPOS")
            txtCodigo_cuenta.Focus()
            Exit Sub
        End If
        '
        'Verificar el tipo de imputación.
        '
        If txtTipo_imputacion.SelectedValue Is Nothing Then
            MostrarError("Indique la imputación.", "ARCHIVOS > PLANTILLAS > CAMPO > Grabar")
            txtTipo_imputacion.Focus()
            Exit Sub
        End If
        '
        'Importe inicial.
        '
        Dim importe As Decimal
        ' An empty or non-numeric amount fails here.
        If Not Decimal.TryParse(txtImporte.Text, importe) Then
            MostrarError("Importe inválido.", "ARCHIVOS > PLANTILLAS > CAMPO > Grabar")
            txtImporte.Focus()
            Exit Sub
        End If
        '
        'Comprobar duplicidad del nombre
        '
        If PARAMETRO_NOMBRE = "" Then
            ' Single quotes are doubled for the DataTable.Select expression, e.g. O'NEIL becomes
            ' 'O''NEIL'.
            If PARAMETRO_DATATABLE_CAMPOS.Select("NOMBRE = '" & Replace(txtNombre.Text, "'", "''") & "'").Count > 0 Then
                MostrarError("Campo duplicado.", "ARCHIVOS > PLANTILLAS > CAMPO > Grabar")
                txtNombre.Focus()
                Exit Sub
            End If
        Else
            ' In edit mode the row being edited is excluded, so keeping its own name is not
            ' counted as a duplicate.
            If PARAMETRO_DATATABLE_CAMPOS.Select("NOMBRE = '" & Replace(txtNombre.Text, "'", "''") & "' AND NOMBRE <> '" & Replace(PARAMETRO_NOMBRE, "'", "''") & "'").Count > 0 Then
                MostrarError("Campo duplicado.", "ARCHIVOS > PLANTILLAS > CAMPO > Grabar")
                txtNombre.Focus()
                Exit Sub
            End If
        End If
        '
        'Comprobar que la cuenta sea imputable.
        '
        If Not GalteMex.oCG_TABLA_CUENTAS.SELECT_IMPUTABLE(GalteMex.oCG_TABLA_CUENTAS.SELECT_REGISTRO(txtCodigo_cuenta.Text)) Then
            MostrarError("Cuenta no imputable.", "ARCHIVOS > PLANTILLAS > CAMPO > Grabar")
            txtCodigo_cuenta.Focus()
            Exit Sub
        End If
        ' Reached only when every check has passed.
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub txtCampo_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtNombre.LostFocus
        ' Surrounding spaces are removed when leaving the box, e.g. " TOTAL " becomes "TOTAL".
        txtNombre.Text = txtNombre.Text.Trim
    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub txtCodigo_cuenta_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo_cuenta.KeyDown
        ' F3 opens the same account search as the search button.
        If e.KeyCode = Keys.F3 Then
            cmdBuscarCategoria_Click(sender, e)
        End If
    End Sub
End Class
