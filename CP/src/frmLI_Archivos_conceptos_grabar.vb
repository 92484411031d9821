' A dialog for entering or editing one concept record of the current REGISTRO_CUIT: its code,
' description, IVA percentage type, fiscal debit and credit types, activity, and purchase and
' sales account codes. The constructor fills the four combo boxes from lookup tables. Load then
' reads the existing row when PARAMETRO_CODIGO is set, so the caller must set that field after
' construction and before showing the form. Saving only validates, sets CANCELADO to False and
' hides the form, leaving the caller to read the control values and write them.
Option Explicit On

Imports GalteMex
Imports GalteMex.mLI_TIPOS
Imports System.Data
Imports System.Data.SqlClient
Imports GalteMex.Module1
Imports Melrilia_Logger.mLogger


Public Class frmLI_Archivos_conceptos_grabar

    ''' <summary>
    ''' Starts True and is cleared only by a successful cmdGrabar_Click, so closing the dialog any
    ''' other way reports it as cancelled.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Empty means a new concept; any other value is the code of the concept to edit, which drives
    ''' both Load and the duplicate check on save.
    ''' </summary>
    Public PARAMETRO_CODIGO As String = ""

    ''' <summary>
    ''' F12 runs the same validation as the save button.
    ''' </summary>
    Private Sub frmArchivos_compras_conceptos_gastos2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then cmdGrabar_Click(sender, e)
    End Sub


    Public Sub New()

        Me.InitializeComponent()

        ' This list gets no extra empty row, unlike the debit, credit and activity lists below.
        Using SqlDataAdapter1 As New SqlClient.SqlDataAdapter("SELECT * FROM LI_TIPOS_PORCENTAJE_IVA ORDER BY TIPO", CADENA_CONEXION_SQLSERVER)
            Dim DataTable1 As New DataTable()

            SqlDataAdapter1.Fill(DataTable1)

            Me.txtTipo_porcentaje_iva.DisplayMember = "DESCRIPCION"
            Me.txtTipo_porcentaje_iva.ValueMember = "TIPO"
            Me.txtTipo_porcentaje_iva.DataSource = DataTable1
        End Using

        Using SqlDataAdapter1 As New SqlClient.SqlDataAdapter("SELECT * FROM LI_TIPOS_DEBITO_FISCAL_IVA ORDER BY TIPO", CADENA_CONEXION_SQLSERVER)
            Dim DataTable1 As New DataTable

            SqlDataAdapter1.Fill(DataTable1)

            ' Appends a row whose TIPO is the Nulo enum value and whose DESCRIPCION is null,
            ' giving the user a "none" choice; it is then preselected as the default.
            DataTable1.Rows.Add(DataTable1.NewRow)
            DataTable1.Rows.Item(DataTable1.Rows.Count - 1)("tipo") = mLI_TIPOS.LI_TiposDebitoFiscalIVAENUM.Nulo

            Dim BindingSource As New BindingSource
            BindingSource.DataSource = DataTable1
            ' Sorting the BindingSource rather than relying on the query order places the appended
            ' Nulo row by its TIPO value among the real rows.
            BindingSource.Sort = "TIPO"

            Me.txtTipo_debito_fiscal_iva.DisplayMember = "DESCRIPCION"
            Me.txtTipo_debito_fiscal_iva.ValueMember = "TIPO"
            Me.txtTipo_debito_fiscal_iva.DataSource = BindingSource
            Me.txtTipo_debito_fiscal_iva.SelectedValue = mLI_TIPOS.LI_TiposDebitoFiscalIVAENUM.Nulo
        End Using

        Using SqlDataAdapter2 As New SqlClient.SqlDataAdapter("SELECT * FROM LI_TIPOS_CREDITO_FISCAL_IVA ORDER BY TIPO", CADENA_CONEXION_SQLSERVER)
            Dim DataTable2 As New DataTable
            SqlDataAdapter2.Fill(DataTable2)

            ' Same Nulo row and default selection as for the debit list, using the credit enum.
            DataTable2.Rows.Add(DataTable2.NewRow)
            DataTable2.Rows.Item(DataTable2.Rows.Count - 1)("tipo") = mLI_TIPOS.LI_TiposCreditoFiscalIVAENUM.Nulo

            Dim BindingSource As New BindingSource
            BindingSource.DataSource = DataTable2
            BindingSource.Sort = "TIPO"

            Me.txtTipo_credito_fiscal_iva.DisplayMember = "DESCRIPCION"
            Me.txtTipo_credito_fiscal_iva.ValueMember = "TIPO"
            Me.txtTipo_credito_fiscal_iva.DataSource = BindingSource
            Me.txtTipo_credito_fiscal_iva.SelectedValue = mLI_TIPOS.LI_TiposCreditoFiscalIVAENUM.Nulo
        End Using


        ' carga registro cuit actividad anterior

        Using SqlDataAdapter1 As New SqlClient.SqlDataAdapter("SELECT * FROM LI_TABLA_ACTIVIDADES WHERE REGISTRO_CUIT = @REGISTRO_CUIT ORDER BY CODIGO", CADENA_CONEXION_SQLSERVER)
            ' Only activities of the current REGISTRO_CUIT are offered, so a concept can only
            ' point at its own company's activities.
            SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            Dim DataTable1 As New DataTable()

            SqlDataAdapter1.Fill(DataTable1)

            ' The appended row has every column null, including REGISTRO, so choosing it means no
            ' activity; SelectedIndex 0 then picks the first row in CODIGO order.
            DataTable1.Rows.Add(DataTable1.NewRow)
            Dim BindingSource As New BindingSource
            BindingSource.DataSource = DataTable1
            BindingSource.Sort = "CODIGO"

            Me.txtRegistro_actividad.DataSource = BindingSource
            Me.txtRegistro_actividad.DisplayMember = "DESCRIPCION"
            Me.txtRegistro_actividad.ValueMember = "REGISTRO"
            Me.txtRegistro_actividad.SelectedIndex = 0
        End Using

    End Sub

    Private Sub frmLI_Archivos_conceptos_grabar_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Edit mode only; for a new concept the defaults chosen in the constructor stay.
        If PARAMETRO_CODIGO <> "" Then

            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()

                Using cmd = New SqlCommand("SELECT * FROM LI_TABLA_CONCEPTOS " & "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", cn)
                    cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cmd.Parameters.AddWithValue("@CODIGO", PARAMETRO_CODIGO)
                    Using dr = cmd.ExecuteReader
                        ' A missing row means the code was deleted or belongs to another
                        ' REGISTRO_CUIT; the form closes, and CANCELADO is still True.
                        If Not dr.Read() Then
                            MessageBox.Show("Registro inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Me.Close()
                            Exit Sub
                        End If

                            ' The code is the record key, so it stays locked while editing.
                            Me.txtCodigo.Enabled = False

                            Me.txtCodigo.Text = dr.Item("codigo").ToString
                            Me.txtDescripcion.Text = dr.Item("descripcion").ToString
                            ' Stored values select the matching items loaded by the constructor;
                            ' the Nulo rows added there let a stored Nulo type match an item.
                            Me.txtTipo_porcentaje_iva.SelectedValue = (dr.Item("tipo_porcentaje_iva"))
                            Me.txtTipo_debito_fiscal_iva.SelectedValue = (dr.Item("TIPO_DEBITO_FISCAL_IVA"))
                            Me.txtTipo_credito_fiscal_iva.SelectedValue = (dr.Item("TIPO_CREDITO_FISCAL_IVA"))
                            Me.txtRegistro_actividad.SelectedValue = (dr.Item("REGISTRO_ACTIVIDAD"))

                            Me.txtCodigo_cuenta_compras.Text = dr.Item("CUENTA_COMPRAS").ToString
                            ' The description is filled only when the stored account still exists
                            ' in the accounts table.
                            If oCG_TABLA_CUENTAS.EXISTE(dr.Item("CUENTA_COMPRAS").ToString) Then
                                txtDescripcion_cuenta_compras.Text = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(oCG_TABLA_CUENTAS.REGISTRO(dr.Item("CUENTA_COMPRAS").ToString))
                            End If

                        Me.txtCodigo_cuenta_ventas.Text = dr.Item("CUENTA_VENTAS").ToString
                        If oCG_TABLA_CUENTAS.EXISTE(dr.Item("CUENTA_VENTAS").ToString) Then
                            Me.txtDescripcion_cuenta_ventas.Text = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(oCG_TABLA_CUENTAS.REGISTRO(dr.Item("CUENTA_VENTAS").ToString))
                        End If

                        dr.Close()

                        Me.txtCodigo.Enabled = False

                        Exit Sub
                    End Using
                End Using
            End Using

        End If

    End Sub

    Private Sub txtCodigo_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo.GotFocus
        Me.txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress

        ' Keystroke filtering is delegated to KeyPressed in Entero mode, matching the integer
        ' parse done on save.
        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus

        Me.txtCodigo.Text = Me.txtCodigo.Text.Trim

    End Sub

    Private Sub txtDescripcion_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDescripcion.KeyDown
        ' Enter is swallowed in the description box.
        If e.KeyCode = Keys.Enter Then e.Handled = True
    End Sub

    Private Sub txtDescripcion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescripcion.KeyPress
        ' Mayusculas mode is passed so KeyPressed applies its uppercase handling to the
        ' description.
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtDescripcion_LostFocus(sender As Object, e As EventArgs) Handles txtDescripcion.LostFocus
        Me.txtDescripcion.Text = Me.txtDescripcion.Text.Trim
    End Sub

    ''' <summary>
    ''' Checks run in order: numeric code, non-empty description, duplicate code (new records only),
    ''' IVA percentage chosen. Each failure shows a message, focuses the offending field and exits
    ''' with CANCELADO still True. Hide instead of Close keeps the controls readable by the caller.
    ''' </summary>
    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click

        Dim RET As Integer

        ' For example "0012" parses and passes, while "12a" or "12.5" fails; RET itself is not
        ' used afterwards.
        If Not Int32.TryParse(Me.txtCodigo.Text, RET) Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtCodigo.Focus()
            Exit Sub
        End If

        If Me.txtDescripcion.Text = "" Then
            MessageBox.Show("Falta la descripción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtDescripcion.Focus()
            Exit Sub
        End If

        ' In edit mode the code cannot change, so the duplicate check would only find the record
        ' itself.
        If PARAMETRO_CODIGO = "" Then
            If oLI_TABLA_CONCEPTOS.EXISTE(txtCodigo.Text) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtCodigo.Focus()
                Exit Sub
            End If
        End If

        ' Nothing here means no item is selected in the IVA percentage list.
        If Me.txtTipo_porcentaje_iva.SelectedValue Is Nothing Then
            MessageBox.Show("Seleccione el pocentaje de IVA.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtTipo_porcentaje_iva.Focus()
            Exit Sub
        End If

        CANCELADO = False

        Me.Hide()

    End Sub

    Private Sub txtDescripcion_TextChanged(sender As Object, e As EventArgs) Handles txtDescripcion.TextChanged
        ' Shows a live counter such as "42 de 255"; the length itself is not limited by this
        ' handler.
        Me.txtLongitud_descripcion.Text = Me.txtDescripcion.Text.Length & " de 255"

    End Sub

    Private Sub txtTipo_porcentaje_iva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_porcentaje_iva.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtTipo_credito_fiscal_iva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_credito_fiscal_iva.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdBuscarCuenta_Click(sender As Object, e As EventArgs) Handles cmdBuscarCuentaCompras.Click
        ' CG_BuscarCuenta returns the chosen account's record number, and 0 means nothing was
        ' picked.
        Dim RET As Integer = CG_BuscarCuenta()
        If RET = 0 Then Exit Sub
        txtCodigo_cuenta_compras.Text = oCG_TABLA_CUENTAS.SELECT_CODIGO(RET)
        txtDescripcion_cuenta_compras.Text = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(RET)
        ' Focusing the code box and sending TAB moves focus out of it again, which fires its
        ' LostFocus handler and re-runs the account lookup.
        txtCodigo_cuenta_compras.Focus()
        SendKeys.Send("{TAB}")
    End Sub

    Private Sub cmdBuscarCuentaVentas_Click(sender As Object, e As EventArgs) Handles cmdBuscarCuentaVentas.Click
        Dim RET As Integer = CG_BuscarCuenta()
        If RET = 0 Then Exit Sub
        txtCodigo_cuenta_ventas.Text = oCG_TABLA_CUENTAS.SELECT_CODIGO(RET)
        txtDescripcion_cuenta_ventas.Text = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(RET)
        txtCodigo_cuenta_ventas.Focus()
        SendKeys.Send("{TAB}")
    End Sub

    Private Sub txtCodigo_cuenta_compras_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_cuenta_compras.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    Private Sub txtCodigo_cuenta_ventas_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_cuenta_ventas.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    Private Sub txtCodigo_cuenta_compras_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo_cuenta_compras.LostFocus
        ' An unknown or empty account code clears the description so it never shows a stale
        ' account name.
        If Not oCG_TABLA_CUENTAS.EXISTE(txtCodigo_cuenta_compras.Text) Then
            txtDescripcion_cuenta_compras.Text = ""
            Exit Sub
        End If
        ' Codes are turned into record numbers before the description lookup, the same path
        ' cmdBuscarCuenta_Click takes with the record number it gets back.
        Dim REGISTRO_CUENTA As Integer = oCG_TABLA_CUENTAS.REGISTRO(txtCodigo_cuenta_compras.Text)
        txtDescripcion_cuenta_compras.Text = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA)

    End Sub

    Private Sub txtCodigo_cuenta_ventas_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo_cuenta_ventas.LostFocus
        ' Same lookup as for the purchase account, applied to the sales account fields.
        If Not oCG_TABLA_CUENTAS.EXISTE(txtCodigo_cuenta_ventas.Text) Then
            txtDescripcion_cuenta_ventas.Text = ""
            Exit Sub
        End If
        Dim REGISTRO_CUENTA As Integer = oCG_TABLA_CUENTAS.REGISTRO(txtCodigo_cuenta_ventas.Text)
        txtDescripcion_cuenta_ventas.Text = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(REGISTRO_CUENTA)

    End Sub

    Private Sub txtTipo_debito_fiscal_iva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_debito_fiscal_iva.KeyPress
        ' The debit, credit, IVA percentage and activity combos all pass Otros mode to KeyPressed.
        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub txtRegistro_actividad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRegistro_actividad.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
End Class
