' Edits one chart-of-accounts record in a dialog. The constructor binds the account-type and
' value-type combo boxes. Load fills the controls from the database when REGISTRO is nonzero, and
' the lookup handlers turn typed or searched account codes into descriptions through
' oCG_TABLA_CUENTAS. cmdGrabar_Click, also reached with F12, runs its checks in order and stops at
' the first failure with focus on the offending control; otherwise it normalizes the inflation
' fields, sets CANCELADO to False and hides the form. The caller sets REGISTRO before the form
' loads and reads CANCELADO and the controls after it hides, since no code here writes the
' account.
Imports System.Data.SqlClient
Imports GalteMex
Imports Melrilia_Logger

Public Class frmCG_Archivos_cuentas_grabar

    ''' <summary>
    ''' Starts True and becomes False only at the end of cmdGrabar_Click, after every check has
    ''' passed, so any other way of leaving the dialog reports a cancel to the caller.
    ''' </summary>
    Public CANCELADO As Boolean = True ' es utilizado por la interfaz que usa esta ventana
    ''' <summary>
    ''' 0 means a new account; any other value is the record key of the account being edited, read
    ''' by Load and by the duplicate-code and RECPAM checks in cmdGrabar_Click.
    ''' </summary>
    Public REGISTRO As Integer = 0

    ''' <summary>
    ''' Both combo boxes are bound here, before Load runs, so Load can set SelectedValue on them
    ''' when it shows an existing account.
    ''' </summary>
    Public Sub New()

        ' Esta llamada al diseñador es obligatoria.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Using SELECT_ = New SqlDataAdapter("SELECT * FROM CG_TIPOS_CUENTA", CADENA_CONEXION_SQLSERVER)
            Dim TABLA_ = New DataTable
            SELECT_.Fill(TABLA_)
            Dim VISTA_ = New BindingSource
            VISTA_.DataSource = TABLA_
            ' Sorting through the BindingSource orders the list by TIPO without reordering the
            ' DataTable itself.
            VISTA_.Sort = "TIPO"
            txtTipo.DisplayMember = "DESCRIPCION"
            txtTipo.ValueMember = "TIPO"
            txtTipo.DataSource = VISTA_
            ' No account type is preselected, so SelectedValue stays Nothing until the user picks
            ' one, and cmdGrabar_Click rejects that case as "Tipo inválido".
            txtTipo.SelectedIndex = -1
        End Using
        Using SELECT_ = New SqlDataAdapter("SELECT * FROM CG_TIPOS_VALOR", CADENA_CONEXION_SQLSERVER)
            Dim TABLA_ = New DataTable
            SELECT_.Fill(TABLA_)
            ' An extra row with TIPO 0 and no DESCRIPCION is appended, so the value-type list
            ' offers a blank entry next to the stored types.
            Dim FILA_ = TABLA_.NewRow
            FILA_("TIPO") = 0
            TABLA_.Rows.Add(FILA_)
            Dim VISTA_ = New BindingSource
            VISTA_.DataSource = TABLA_
            VISTA_.Sort = "TIPO"
            txtTipo_valor.DisplayMember = "DESCRIPCION"
            txtTipo_valor.ValueMember = "TIPO"
            txtTipo_valor.DataSource = VISTA_
            ' After the sort by TIPO, index 0 holds the lowest TIPO, which is the added blank row
            ' whenever every stored type is above 0.
            txtTipo_valor.SelectedIndex = 0
        End Using

    End Sub

    ''' <summary>
    ''' The description is cleared first, so an unknown code leaves it blank instead of showing the
    ''' previous account's text. This also runs when SendTab in cmdBuscarCategoria_Click moves the
    ''' focus away.
    ''' </summary>
    Private Sub txtCodigo_cuenta_superior_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtCodigo_cuenta_superior.LostFocus
        txtDescripcion_cuenta_superior.Text = ""
        If oCG_TABLA_CUENTAS.EXISTE(txtCodigo_cuenta_superior.Text) Then
            Dim REGISTRO_ = oCG_TABLA_CUENTAS.REGISTRO(txtCodigo_cuenta_superior.Text)
            txtDescripcion_cuenta_superior.Text = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_)
        End If

    End Sub

    Private Sub cmdBuscarCategoria_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscarCuenta.Click
        ' CG_BuscarCuenta returns 0 when no account was chosen; the parent fields are then left as
        ' they were.
        Dim REGISTRO_ = mCG_Buscar_cuenta.CG_BuscarCuenta()
        If REGISTRO_ = 0 Then Return
        txtCodigo_cuenta_superior.Text = oCG_TABLA_CUENTAS.SELECT_CODIGO(REGISTRO_)
        txtDescripcion_cuenta_superior.Text = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_)
        txtCodigo_cuenta_superior.Focus()
        ' Focusing the code box and then sending Tab moves the focus on, which fires
        ' txtCodigo_cuenta_superior_LostFocus and re-derives the description from the code.
        SendTab()
        Exit Sub
    End Sub

    Private Sub frmSJ_Archivos_cuentas_datos_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' A new account loads nothing, so the constructor's defaults stay: no type and the blank
        ' value type.
        If REGISTRO = 0 Then ' Alta
        Else ' Modificación
            ' The code is locked when editing, because cmdGrabar_Click checks for duplicate codes
            ' only when REGISTRO is 0.
            txtCodigo.Enabled = False
            Using COMANDO = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                COMANDO.Open()
                ' The account is selected by REGISTRO within the current REGISTRO_CUIT and
                ' CG_EJERCICIO, and the self-joins for the parent and adjustment accounts are
                ' limited to the same CUIT and exercise.
                Dim SQL_ = <![CDATA[
      SELECT CG_TABLA_CUENTAS.*,                                  
      CG_TABLA_CUENTAS.CODIGO + CG_TABLA_CUENTAS.DESCRIPCION + CG_TIPOS_CUENTA.DESCRIPCION AS TEXTO_BUSCAR, 
      CG_TIPOS_CUENTA.DESCRIPCION AS DESCRIPCION_TIPO,
      CG_TIPOS_VALOR.DESCRIPCION AS DESCRIPCION_TIPO_VALOR,
      CUENTAS_PADRE.CODIGO AS CODIGO_CUENTA_PADRE,
      CUENTAS_AJUSTE.CODIGO AS CODIGO_CUENTA_AJUSTE
      FROM CG_TABLA_CUENTAS 
      LEFT JOIN CG_TIPOS_CUENTA ON CG_TIPOS_CUENTA.TIPO = CG_TABLA_CUENTAS.TIPO 
      LEFT JOIN CG_TIPOS_VALOR ON CG_TIPOS_VALOR.TIPO = CG_TABLA_CUENTAS.TIPO_VALOR
      LEFT JOIN CG_TABLA_CUENTAS AS CUENTAS_PADRE ON CUENTAS_PADRE.REGISTRO_CUIT = CG_TABLA_CUENTAS.REGISTRO_CUIT AND CUENTAS_PADRE.EJERCICIO = CG_TABLA_CUENTAS.EJERCICIO AND CUENTAS_PADRE.REGISTRO = CG_TABLA_CUENTAS.REGISTRO_CUENTA_SUPERIOR
      LEFT JOIN CG_TABLA_CUENTAS AS CUENTAS_AJUSTE ON CUENTAS_AJUSTE.REGISTRO_CUIT = CG_TABLA_CUENTAS.REGISTRO_CUIT AND CUENTAS_AJUSTE.EJERCICIO = CG_TABLA_CUENTAS.EJERCICIO AND CUENTAS_AJUSTE.REGISTRO = CG_TABLA_CUENTAS.REGISTRO_CUENTA_AJUSTE
       WHERE CG_TABLA_CUENTAS.REGISTRO_CUIT = @REGISTRO_CUIT AND CG_TABLA_CUENTAS.EJERCICIO = @EJERCICIO AND CG_TABLA_CUENTAS.REGISTRO = @REGISTRO]]>.Value
                Using COMANDO_ = New SqlCommand(SQL_, COMANDO)
                    COMANDO_.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    COMANDO_.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                    COMANDO_.Parameters.AddWithValue("@REGISTRO", REGISTRO)
                    Dim LECTOR = COMANDO_.ExecuteReader
                    ' The result of Read is not checked, so the row for these three keys must
                    ' exist.
                    LECTOR.Read()
                    Dim REGISTRO_CUENTA_SUPERIOR As Integer
                    If LECTOR("registro_cuenta_superior") IsNot DBNull.Value Then
                        REGISTRO_CUENTA_SUPERIOR = CInt(LECTOR("registro_cuenta_superior"))
                    Else
                        REGISTRO_CUENTA_SUPERIOR = Integer.MinValue
                    End If
                    Dim REGISTRO_CUENTA_AJUSTE As Integer
                    If LECTOR("REGISTRO_CUENTA_AJUSTE") IsNot DBNull.Value Then
                        REGISTRO_CUENTA_AJUSTE = CInt(LECTOR("REGISTRO_CUENTA_AJUSTE"))
                    Else
                        REGISTRO_CUENTA_AJUSTE = Integer.MinValue
                    End If
                    txtCodigo.Text = LECTOR("codigo").ToString
                    txtDescripcion.Text = LECTOR("descripcion").ToString
                    If Not (REGISTRO_CUENTA_SUPERIOR = Integer.MinValue) Then
                        txtCodigo_cuenta_superior.Text = oCG_TABLA_CUENTAS.SELECT_CODIGO(REGISTRO_CUENTA_SUPERIOR)
                        txtDescripcion_cuenta_superior.Text = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_SUPERIOR)
                    Else
                        txtCodigo_cuenta_superior.Text = ""
                    End If
                    ' Selecting by value works because the constructor set ValueMember to TIPO.
                    txtTipo.SelectedValue = LECTOR("tipo")
                    ' The imputable flag is read through oCG_TABLA_CUENTAS for this REGISTRO, not
                    ' from the reader row.
                    chkImputable.Checked = oCG_TABLA_CUENTAS.SELECT_IMPUTABLE(Me.REGISTRO)
                    If Not LECTOR("TIPO_VALOR") Is DBNull.Value Then
                        txtTipo_valor.SelectedValue = LECTOR("TIPO_VALOR")
                    Else
                        ' A null TIPO_VALOR is shown as Nulo.
                        txtTipo_valor.SelectedValue = mCG_TIPOS.CG_TiposValorCuentaENUM.Nulo
                    End If
                    ' AJUSTE_AUTOMATICO is converted without a null check, so the column must hold
                    ' a value.
                    chkAjuste_automatico.Checked = CBool(LECTOR("AJUSTE_AUTOMATICO"))
                    If Not (REGISTRO_CUENTA_AJUSTE = Integer.MinValue) Then
                        txtCodigo_cuenta_ajuste.Text = oCG_TABLA_CUENTAS.SELECT_CODIGO(REGISTRO_CUENTA_AJUSTE)
                        txtDescripcion_cuenta_ajuste.Text = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA_AJUSTE)
                    Else
                        txtDescripcion_cuenta_ajuste.Text = ""
                    End If
                End Using
            End Using
            Exit Sub
        End If

    End Sub

    Private Sub txtCodigo_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtCodigo.GotFocus
        ' Selecting all text on focus lets typing replace the whole value; the other GotFocus
        ' handlers do the same.
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        ' The code fields pass the Entero category to the shared KeyPressed routine, while the
        ' free-text fields pass Otros.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDescripcion_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtDescripcion.GotFocus
        txtDescripcion.SelectAll()
    End Sub

    Private Sub txtDescripcion_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCodigo_cuenta_superior_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtCodigo_cuenta_superior.GotFocus
        txtCodigo_cuenta_superior.SelectAll()
    End Sub

    Private Sub txtCodigo_cuenta_superior_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_cuenta_superior.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub chkImputable_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles chkImputable.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub frmArchivosConvenios_KeyDown(sender As System.Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F12 runs the same path as the Grabar button, including all of its checks.
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        ' Hide, rather than Close, keeps the form and its control values available to the caller
        ' after the dialog ends.
        Me.Hide()
    End Sub

    Private Sub txtTipo_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdGrabar_Click(sender As System.Object, e As System.EventArgs) Handles cmdGrabar.Click
        If txtCodigo.Text = "" Then
            MessageBox.Show("Código inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        If txtDescripcion.Text = "" Then
            MessageBox.Show("Falta la descripción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescripcion.Focus()
            Exit Sub
        End If
        ' An empty parent code is allowed and means a top-level account; a code that is not empty
        ' must exist.
        If Not (txtCodigo_cuenta_superior.Text = "" Or oCG_TABLA_CUENTAS.EXISTE(txtCodigo_cuenta_superior.Text)) Then
            MessageBox.Show("Cuenta superior inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_cuenta_superior.Focus()
            Exit Sub
        End If
        ' Duplicate codes are rejected only for new accounts; an edited account already owns its
        ' code.
        If Me.REGISTRO = 0 And oCG_TABLA_CUENTAS.EXISTE(txtCodigo.Text) Then
            MessageBox.Show("Código duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtCodigo.Focus()
            Exit Sub
        End If
        If txtTipo.SelectedValue Is Nothing Then
            MessageBox.Show("Tipo inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtTipo.Focus()
            Exit Sub
        End If
        ' Verifica el tipo de la cuenta con relación a la superior
        If Not txtCodigo_cuenta_superior.Text = "" Then
            ' A child account must have the same account type as its parent. If, for example, the
            ' parent's SELECT_TIPO differs from the selected TIPO, the save stops here.
            Dim REGISTRO_CUENTA As Integer = oCG_TABLA_CUENTAS.REGISTRO(txtCodigo_cuenta_superior.Text)
            ' Verifica el tipo de la cuenta superior
            Dim tipo_superior As mCG_TIPOS.CG_TiposCuentaENUM = oCG_TABLA_CUENTAS.SELECT_TIPO(REGISTRO_CUENTA)
            If tipo_superior <> txtTipo.SelectedValue Then
                MessageBox.Show("El tipo de cuenta seleccionado difiere del de la cuenta superior.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtTipo.Focus()
                Exit Sub
            End If
            ' Verificar si la cuenta superior es imputable
            Dim es_imputable As Boolean = oCG_TABLA_CUENTAS.SELECT_IMPUTABLE(REGISTRO_CUENTA)
            ' The parent acts as a group, so it must not be imputable; an imputable account cannot
            ' take children.
            If es_imputable Then
                MessageBox.Show("La cuenta de nivel superior está establecida como imputable. Las cuentas de grupo no deben ser imputables.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtTipo.Focus()
                Exit Sub
            End If
        End If
        ' An adjustment account, when one is given, must exist, must be imputable and must not be
        ' the RECPAM account set in the parameters.
        If Not txtCodigo_cuenta_ajuste.Text = "" Then
            If Not oCG_TABLA_CUENTAS.EXISTE(txtCodigo_cuenta_ajuste.Text) Then
                MostrarError("Código de cuenta de ajuste inexistente.", "ARCHIVOS > CUENTAS > Grabar", "", Nothing)
                txtCodigo_cuenta_ajuste.Focus()
                Exit Sub
            End If
            Dim REGISTRO_CUENTA_AJUSTE As Integer = oCG_TABLA_CUENTAS.REGISTRO(txtCodigo_cuenta_ajuste.Text)
            If Not (oCG_TABLA_CUENTAS.SELECT_IMPUTABLE(REGISTRO_CUENTA_AJUSTE)) Then
                MostrarError("La cuenta de ajuste debe ser imputable.", "ARCHIVOS > CUENTAS > Grabar", "", Nothing)
                txtCodigo_cuenta_ajuste.Focus()
                Exit Sub
            End If
            If txtCodigo_cuenta_ajuste.Text = oCG_TABLA_PARAMETROS.SELECT_CODIGO_RECPAM Then
                MostrarError("No se puede utilizar la cuenta RECPAM como cuenta de ajuste.", "ARCHIVOS > CUENTAS > Grabar", "", Nothing)
                txtCodigo_cuenta_ajuste.Focus()
                Exit Sub
            End If

        End If
        ' An imputable account must have a real value type, not Nulo.
        If chkImputable.Checked AndAlso CByte(txtTipo_valor.SelectedValue) = mCG_TIPOS.CG_TiposValorCuentaENUM.Nulo Then
            MostrarError("Indique el tipo de valor.", "ARCHIVOS > CUENTAS > Grabar", "", Nothing)
            txtTipo_valor.Focus()
            Exit Sub
        End If
        ' A non-imputable account keeps no inflation data, so its value type goes back to Nulo and
        ' its adjustment account is cleared. Setting SelectedValue also runs
        ' txtTipo_valor_SelectedIndexChanged, which disables the adjustment controls.
        If Not chkImputable.Checked Then
            ' This comes after the Nulo check, so a non-imputable account passes even though it
            ' has no value type.
            txtTipo_valor.SelectedValue = mCG_TIPOS.CG_TiposValorCuentaENUM.Nulo
            txtCodigo_cuenta_ajuste.Text = ""
        End If
        ' The RECPAM checks apply only when editing. If the RECPAM code in the parameters is
        ' empty, automatic adjustment cannot be saved. If it equals this account's code, the save
        ' is refused as well.
        If REGISTRO <> 0 Then
            If chkAjuste_automatico.Checked Then
                If oCG_TABLA_PARAMETROS.SELECT_CODIGO_RECPAM = "" Then
                    MostrarError("No ha establecido la cuenta cuenta RECPAM. Ingrese a los Parámetros para establecerla. Luego puede continuar cargando cuentas.", "ARCHIVOS > CUENTAS > Grabar", "", Nothing)
                    Exit Sub
                End If
                If oCG_TABLA_PARAMETROS.SELECT_CODIGO_RECPAM = txtCodigo.Text Then
                    MostrarError("No puede establecer como actualización automática porque está establecida en Parámetros como la cuenta RECPAM.", "ARCHIVOS > CUENTAS > Grabar", "", Nothing)
                    chkAjuste_automatico.Focus()
                    Exit Sub
                End If
            End If
        End If
        ' Monetary accounts never keep an adjustment account. This matches the controls being
        ' disabled for that type.
        If CByte(txtTipo_valor.SelectedValue) = mCG_TIPOS.CG_TiposValorCuentaENUM.Monetario Then
            txtCodigo_cuenta_ajuste.Text = ""
        End If
        ' Only reached once every check above has passed and the fields have been normalized.
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub txtSICOSS_Unidad_tiempo_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' Returns the depth of the given account in the parent chain: 0 for a top-level account, for
    ''' Integer.MinValue, or when no row matches. Each level above it is counted through a recursive
    ''' call.
    ''' </summary>
    Public Function NIVEL(registro_cuenta_superior As Integer) As Byte
        Dim NIVEL_ As Byte
        If Not (registro_cuenta_superior = Integer.MinValue) Then
            Using COMANDO = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                COMANDO.Open()
                Using COMANDO_ = New SqlCommand("SELECT REGISTRO_CUENTA_SUPERIOR FROM CG_TABLA_CUENTAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", COMANDO)
                    COMANDO_.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    COMANDO_.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                    COMANDO_.Parameters.AddWithValue("@REGISTRO", registro_cuenta_superior)
                    Dim LECTOR = COMANDO_.ExecuteReader
                    If LECTOR.Read Then
                        If Not LECTOR(0) Is DBNull.Value Then
                            ' Trace for chain A ← B ← C: NIVEL(A) = 0 because A's parent is null,
                            ' NIVEL(B) = NIVEL(A) + 1 = 1, and NIVEL(C) = NIVEL(B) + 1 = 2.
                            NIVEL_ = CByte(NIVEL(CInt(LECTOR(0))) + 1)
                        Else
                            NIVEL_ = 0
                        End If
                    Else
                        NIVEL_ = 0
                    End If
                    LECTOR.Close()
                    Return NIVEL_
                End Using
            End Using
        End If
        Return 0
    End Function

    Private Sub txtTipo_valor_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles txtTipo_valor.SelectedIndexChanged
        ' SelectedValue is Nothing while the list has no selection, for example during data
        ' binding, and then the enabled state is left unchanged.
        If Not (txtTipo_valor.SelectedValue Is Nothing) Then
            Dim tipo_ As mCG_TIPOS.CG_TiposValorCuentaENUM = CByte(txtTipo_valor.SelectedValue)
            Select Case tipo_
                ' Nulo and Monetario accounts take no adjustment account, so its box and search
                ' button are disabled; Otros enables both. Any other value leaves them as they
                ' are.
                Case mCG_TIPOS.CG_TiposValorCuentaENUM.Nulo, mCG_TIPOS.CG_TiposValorCuentaENUM.Monetario
                    txtCodigo_cuenta_ajuste.Enabled = False
                    cmdBuscar_cuenta_ajuste.Enabled = False
                Case mCG_TIPOS.CG_TiposValorCuentaENUM.Otros
                    txtCodigo_cuenta_ajuste.Enabled = True
                    cmdBuscar_cuenta_ajuste.Enabled = True
            End Select
        End If

    End Sub

    Private Sub cmdBuscar_cuenta_ajuste_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscar_cuenta_ajuste.Click
        ' Unlike the parent search, a cancelled search here clears the adjustment description but
        ' keeps the typed code.
        Dim REGISTRO_ = mCG_Buscar_cuenta.CG_BuscarCuenta()
        If REGISTRO_ = 0 Then
            txtDescripcion_cuenta_ajuste.Text = ""
            Exit Sub
        End If
        txtCodigo_cuenta_ajuste.Text = oCG_TABLA_CUENTAS.SELECT_CODIGO(REGISTRO_)
        txtDescripcion_cuenta_ajuste.Text = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_)
        txtCodigo_cuenta_ajuste.Focus()
        SendTab()
        Exit Sub
    End Sub

    Private Sub txtDescripcion_cuenta_ajuste_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtDescripcion_cuenta_ajuste.LostFocus
        ' Rebuilds the adjustment description from txtCodigo_cuenta_ajuste, the same lookup that
        ' txtCodigo_cuenta_ajuste_LostFocus performs.
        txtDescripcion_cuenta_ajuste.Text = ""
        If oCG_TABLA_CUENTAS.EXISTE(txtCodigo_cuenta_ajuste.Text) Then
            Dim REGISTRO_ = oCG_TABLA_CUENTAS.REGISTRO(txtCodigo_cuenta_ajuste.Text)
            txtDescripcion_cuenta_ajuste.Text = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_)
        End If

    End Sub

    Private Sub txtCodigo_cuenta_ajuste_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtCodigo_cuenta_ajuste.LostFocus
        ' Clears the description first, so an unknown code leaves it blank; a known code shows
        ' that account's description.
        txtDescripcion_cuenta_ajuste.Text = ""
        If oCG_TABLA_CUENTAS.EXISTE(txtCodigo_cuenta_ajuste.Text) Then
            Dim REGISTRO_ = oCG_TABLA_CUENTAS.REGISTRO(txtCodigo_cuenta_ajuste.Text)
            txtDescripcion_cuenta_ajuste.Text = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_)
        End If
    End Sub

    Private Sub txtCodigo_cuenta_ajuste_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_cuenta_ajuste.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' Toggles all inflation fields together. txtTipo_valor_SelectedIndexChanged may then disable
    ''' the adjustment account again for Nulo and Monetario values.
    ''' </summary>
    Private Sub chkImputable_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkImputable.CheckedChanged
        If chkImputable.Checked Then
            txtTipo_valor.Enabled = True
            chkAjuste_automatico.Enabled = True
            txtCodigo_cuenta_ajuste.Enabled = True
        Else
            txtTipo_valor.Enabled = False
            chkAjuste_automatico.Enabled = False
            txtCodigo_cuenta_ajuste.Enabled = False
        End If

    End Sub

    Private Sub txtTipo_valor_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_valor.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub chkAjuste_automatico_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkAjuste_automatico.CheckedChanged

    End Sub
End Class
