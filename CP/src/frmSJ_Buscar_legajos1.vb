Imports System.Data.SqlClient
Imports GalteMex.Module1
Imports GalteMex.mLI_CONS

Public Class frmSJ_Buscar_legajos1

    ''' <summary>
    ''' CANCELADO starts as True so that closing or cancelling the dialog reads as a cancel. Only
    ''' cmdAceptar_Click sets it to False, and it does so after every date has been validated and
    ''' SQL_WHERE is complete.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' SQL_WHERE holds the filter conditions joined by AND, with no leading WHERE or AND. When no
    ''' filter was entered it holds CONST_WHERE_NULO instead. The caller reads it after the form is
    ''' hidden.
    ''' </summary>
    Public SQL_WHERE As String

    ''' <summary>
    ''' Loads the four combo lists over one connection that is opened once. Every list except
    ''' Situacion ends with no selection, so its SelectedValue stays Nothing until the user picks an
    ''' item.
    ''' </summary>
    Private Sub frmBuscarLegajos1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Using CONEXION As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CONEXION.Open()

            ' Tipos de sexo ===================================================
            Using DATAADAPTER As SqlDataAdapter = New SqlDataAdapter("SELECT * FROM SJ_TIPOS_SEXO", CONEXION)
                Dim DATATABLE As New DataTable
                DATAADAPTER.Fill(DATATABLE)

                Dim BS As New BindingSource
                BS.DataSource = DATATABLE
                ' The query has no ORDER BY, so the BindingSource sort supplies the TIPO order.
                BS.Sort = "TIPO"

                txtTipo_sexo.DataSource = BS
                txtTipo_sexo.ValueMember = "TIPO"
                txtTipo_sexo.DisplayMember = "DESCRIPCION"
                ' An index of -1 leaves SelectedValue as Nothing, which cmdAceptar_Click treats as
                ' no sex filter.
                txtTipo_sexo.SelectedIndex = -1
            End Using

            ' Situaciones ===================================================
            Using DATAADAPTER As SqlDataAdapter = New SqlDataAdapter("SELECT CODIGO, LTRIM(STR(CODIGO)) + ' - ' + DESCRIPCION AS DESCRIPCION FROM SJ_TABLA_SITUACIONES_REVISTA ORDER BY CODIGO", CONEXION)
                Dim DATATABLE As New DataTable
                DATAADAPTER.Fill(DATATABLE)

                ' This adds an empty row whose columns are all DBNull. A DataView sorted by CODIGO
                ' places DBNull before every value, so index 0 selects this blank row and its
                ' DBNull SelectedValue means no situation filter.
                Dim dr As DataRow = DATATABLE.NewRow
                DATATABLE.Rows.Add(dr)

                Dim BS As New BindingSource
                BS.DataSource = DATATABLE
                BS.Sort = "CODIGO"

                txtSituacion.DataSource = BS
                txtSituacion.DisplayMember = "DESCRIPCION"
                txtSituacion.ValueMember = "CODIGO"
                txtSituacion.SelectedIndex = 0


            End Using


            ' FUNCIONES ===================================================
            Using DATAADAPTER As SqlDataAdapter = New SqlDataAdapter("SELECT FUNCION FROM SJ_TABLA_LEGAJOS GROUP BY FUNCION", CONEXION)
                Dim DATATABLE As New DataTable
                Dim BS As New BindingSource
                DATAADAPTER.Fill(DATATABLE)
                BS.DataSource = DATATABLE
                BS.Sort = "FUNCION"

                txtFuncion.DisplayMember = "FUNCION"
                txtFuncion.ValueMember = "FUNCION"
                txtFuncion.DataSource = BS
                txtFuncion.SelectedIndex = -1

            End Using
            ' =============================================================================

            ' TIPOS DE CONDICION
            Using DATAADAPTER As SqlDataAdapter = New SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM SJ_TIPOS_CONDICION", CONEXION)
                Dim DATATABLE As New DataTable
                Dim BS As New BindingSource
                DATAADAPTER.Fill(DATATABLE)
                BS.DataSource = DATATABLE
                ' Unlike the other lists, this one is ordered by its description rather than by
                ' its key.
                BS.Sort = "DESCRIPCION"

                txtTipo_condicion.DataSource = BS
                txtTipo_condicion.ValueMember = "TIPO"
                txtTipo_condicion.DisplayMember = "DESCRIPCION"
                txtTipo_condicion.SelectedIndex = -1

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' All four dates are checked before any SQL is built. A bad date switches to tab 1, focuses
    ''' the field and returns while CANCELADO is left unchanged.
    ''' </summary>
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        ' The text "  /  /" is how an empty date mask reads, so only a field that was filled in is
        ' checked with IsDate.
        If Me.txtIngreso_desde.Text <> "  /  /" And Not IsDate(Me.txtIngreso_desde.Text) Then
            Me.TabControl1.SelectedIndex = 1
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtIngreso_desde.Focus()
            Return
        End If
        If Me.txtIngreso_hasta.Text <> "  /  /" And Not IsDate(Me.txtIngreso_hasta.Text) Then
            Me.TabControl1.SelectedIndex = 1
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtIngreso_hasta.Focus()
            Return
        End If
        If Me.txtEgreso_desde.Text <> "  /  /" And Not IsDate(Me.txtEgreso_desde.Text) Then
            Me.TabControl1.SelectedIndex = 1
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtEgreso_desde.Focus()
            Return
        End If


        If Me.txtEgreso_hasta.Text <> "  /  /" And Not IsDate(Me.txtEgreso_hasta.Text) Then
            Me.TabControl1.SelectedIndex = 1
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtEgreso_hasta.Focus()
            Return
        End If

        ' SQL_WHERE is reset here so that pressing Aceptar again does not append to the previous
        ' filter.
        SQL_WHERE = ""

        ' A legajo number takes priority: it jumps straight to Final, and every other field is
        ' ignored.
        If txtLegajo.Text <> "" Then
            SQL_WHERE += " AND SJ_TABLA_LEGAJOS.LEGAJO = " & Int64.Parse(txtLegajo.Text)
            GoTo Final
        End If

        If txtNombre.Text <> "" Then
            ' Single quotes are doubled so the name stays inside the string literal. The trailing
            ' % makes this a prefix match, so "GARC" matches "GARCIA".
            SQL_WHERE += " AND SJ_TABLA_LEGAJOS.NOMBRE LIKE '" & txtNombre.Text.Replace("'", "''") & "%'"
        End If

        If txtNumero_documento.Text <> "" Then
            SQL_WHERE += " AND SJ_TABLA_LEGAJOS.NUMERO_DOCUMENTO = " & Int64.Parse(txtNumero_documento.Text)
        End If

        If txtTipo_sexo.SelectedValue IsNot Nothing Then
            SQL_WHERE += " AND SJ_TABLA_LEGAJOS.TIPO_SEXO = " & CByte(txtTipo_sexo.SelectedValue)
        End If

        If txtEstado_civil.Text <> "" Then
            SQL_WHERE += " AND SJ_TABLA_LEGAJOS.TIPO_ESTADO_CIVIL = '" & txtEstado_civil.Text & "'"
        End If

        ' "  -        -" is how the empty CUIL mask reads.
        If txtCuil.Text <> "  -        -" Then
            ' The dashes are dropped by joining the first 2 characters, the 8 characters from
            ' position 4 and the last character, so "12-34567890-1" becomes "12345678901".
            SQL_WHERE += " AND SJ_TABLA_LEGAJOS.CUIL = '" & Strings.Left(txtCuil.Text, 2) & Mid(txtCuil.Text, 4, 8) & Strings.Right(txtCuil.Text, 1) & "'"
        End If

        ' Only the blank row added in Load yields DBNull, so choosing it skips this filter.
        If txtSituacion.SelectedValue IsNot DBNull.Value Then
            SQL_WHERE += " AND SJ_TABLA_LEGAJOS.CODIGO_SITUACION = " & CShort(txtSituacion.SelectedValue)
        End If

        If txtTipo_condicion.SelectedValue IsNot Nothing Then
            SQL_WHERE += " AND SJ_TABLA_LEGAJOS.TIPO_CONDICION = " & txtTipo_condicion.SelectedValue.ToString
        End If

        If txtFuncion.SelectedValue IsNot Nothing Then
            ' LIKE is used here without an added wildcard, so the pattern is exactly the stored
            ' function name.
            SQL_WHERE += " AND FUNCION LIKE '" & txtFuncion.SelectedValue.ToString.Replace("'", "''") & "'"
        End If

        ' Each category bound is applied on its own, so either end of the range can be left empty.
        If txtCodigo_categoria_desde.Text <> "" Then
            SQL_WHERE += " AND SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA >= " & Int32.Parse(txtCodigo_categoria_desde.Text)
        End If

        If txtCodigo_categoria_hasta.Text <> "" Then
            SQL_WHERE += " AND SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA <= " & Int32.Parse(txtCodigo_categoria_hasta.Text)
        End If

        If txtIngreso_desde.Text <> "  /  /" Then
            ' CDate parses the masked text using the current culture. Formatting the result as
            ' yyyyMMdd then gives SQL Server a date literal that it reads the same way under any
            ' language setting.
            SQL_WHERE += " AND SJ_TABLA_LEGAJOS.FECHA_INGRESO >= '" & Format(CDate(txtIngreso_desde.Text), "yyyyMMdd") & "'"
        End If

        If txtIngreso_hasta.Text <> "  /  /" Then
            SQL_WHERE += " AND SJ_TABLA_LEGAJOS.FECHA_INGRESO <= '" & Format(CDate(txtIngreso_hasta.Text), "yyyyMMdd") & "'"
        End If

        If txtEgreso_desde.Text <> "  /  /" Then
            SQL_WHERE += " AND SJ_TABLA_LEGAJOS.FECHA_EGRESO >= '" & Format(CDate(txtEgreso_desde.Text), "yyyyMMdd") & "'"
        End If

        If txtEgreso_hasta.Text <> "  /  /" Then
            SQL_WHERE += " AND SJ_TABLA_LEGAJOS.FECHA_EGRESO <= '" & Format(CDate(txtEgreso_hasta.Text), "yyyyMMdd") & "'"
        End If

        ' A condition is added only when at least one box is unchecked. With Activos checked and
        ' Bajas unchecked, the clause becomes "(ACTIVO = 1 AND 1 = 1 OR ACTIVO = 0 AND 1 = 0)",
        ' which matches only active rows. With both boxes unchecked, neither branch can be true
        ' and no rows match.
        If (Me.chkActivos.Checked = False) Or (Me.chkBajas.Checked = False) Then
            SQL_WHERE += " AND (SJ_TABLA_LEGAJOS.ACTIVO = 1 AND 1 = " & IIf(chkActivos.Checked, "1", "0").ToString & " OR SJ_TABLA_LEGAJOS.ACTIVO = 0 AND 1 = " & IIf(chkBajas.Checked, "1", "0").ToString & ")"
        End If

Final:
        If SQL_WHERE = "" Then
            SQL_WHERE = CONST_WHERE_NULO
        Else
            ' Every clause begins with " AND ", so dropping the first 5 characters removes the
            ' leading connector. For example, " AND X = 1 AND Y = 2" becomes "X = 1 AND Y = 2".
            SQL_WHERE = SQL_WHERE.Substring(5)
        End If

        Me.CANCELADO = False
        ' The form is hidden rather than closed, so the caller can still read CANCELADO and
        ' SQL_WHERE afterwards.
        Me.Hide()
    End Sub

    Private Sub frmBuscarLegajos1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F12 runs the same validation and filter building as the Aceptar button.
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub txtLegajo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_categoria_desde_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo_categoria_desde.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' Suppressing the key stops F3 from reaching the text box before the category search
            ' opens.
            e.SuppressKeyPress = True
            Call cmdBuscarCategoriaDesde_Click(sender, e)
        End If
    End Sub

    Private Sub txtCodigo_categoria_desde_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_categoria_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_categoria_hasta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo_categoria_hasta.KeyDown
        If e.KeyCode = Keys.F3 Then
            e.SuppressKeyPress = True
            Call cmdBuscarCategoriaHasta_Click(sender, e)
        End If
    End Sub

    Private Sub txtCodigo_categoria_hasta_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_categoria_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdBuscarCategoriaDesde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarCategoriaDesde.Click
        ' Buscar returns an Integer, and comparing it with Nothing compares it with 0. A result of
        ' 0 is therefore treated as no selection, and the field keeps its text.
        Dim CODIGO As Integer = oSJ_Buscar_categoria.Buscar()
        If CODIGO <> Nothing Then
            txtCodigo_categoria_desde.Text = CODIGO.ToString
            txtCodigo_categoria_desde.Focus()
        End If
    End Sub

    Private Sub cmdBuscarCategoriaHasta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarCategoriaHasta.Click
        ' The search works as it does for the lower bound, but the result fills the upper bound of
        ' the category range.
        Dim CODIGO As Integer = oSJ_Buscar_categoria.Buscar()
        If CODIGO <> Nothing Then
            txtCodigo_categoria_hasta.Text = CODIGO.ToString
            txtCodigo_categoria_hasta.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Cancelling leaves SQL_WHERE exactly as the last Aceptar left it. Callers must check
    ''' CANCELADO before using SQL_WHERE.
    ''' </summary>
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The CUIL and date fields use the same Entero mode as the plain numeric fields.
    ''' </summary>
    Private Sub txtCuil_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCuil.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtEgreso_desde_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEgreso_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtEgreso_hasta_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEgreso_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtEstado_civil_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEstado_civil.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtFuncion_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFuncion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtIngreso_desde_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIngreso_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtIngreso_hasta_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIngreso_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtNumero_documento_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub


    ''' <summary>
    ''' The handler name differs from the control it handles, which is the txtTipo_sexo combo.
    ''' </summary>
    Private Sub txtSexo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_sexo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub


    Private Sub txtSituacion_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSituacion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtNombre_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNombre.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub


End Class
