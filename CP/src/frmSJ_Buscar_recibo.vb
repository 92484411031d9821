' Provides a search dialog that turns the user's choices into a SQL WHERE fragment over
' SJ_LIQUIDACIONES_RECIBOS columns. Load fills four combo boxes from lookup tables, and the text
' boxes can be filled by hand or through lookup objects such as oSJ_Buscar_categoria. Accepting
' with the button or F12 rebuilds SQL_WHERE, sets CANCELADO to False and hides the form.
' Cancelling sets CANCELADO to True and also hides the form. Because the form is hidden rather
' than closed, a caller can read both public fields after it disappears.
Imports System.Data.SqlClient
Imports GalteMex
Imports GalteMex.Module1

Public Class frmSJ_Buscar_recibo

    ''' <summary>
    ''' Starts True and is set to False only by cmdAceptar_Click; cmdCancelar_Click sets it back to
    ''' True.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Rebuilt from "1 = 1" on every accept, so each filter can be appended as " AND ..." whether
    ''' or not an earlier one was added; input values are concatenated into the text, not passed as
    ''' parameters.
    ''' </summary>
    Public SQL_WHERE As String

    Private Sub frmBuscarLegajos1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Using daTipo_Sexo As New SqlDataAdapter("SELECT * FROM SJ_TIPOS_SEXO", CADENA_CONEXION_SQLSERVER)

            Dim dt As New DataTable
            daTipo_Sexo.Fill(dt)
            Dim bs As New BindingSource
            bs.DataSource = dt
            bs.Sort = "TIPO"
            ' SelectedIndex -1 leaves the box with no selection and empty Text, which is how
            ' cmdAceptar_Click knows not to filter by TIPO_SEXO.
            txtTipo_sexo.DataSource = bs
            txtTipo_sexo.ValueMember = "TIPO"
            txtTipo_sexo.DisplayMember = "DESCRIPCION"
            txtTipo_sexo.SelectedIndex = -1


        End Using

        Using daTipo_Estado_Civil As New SqlDataAdapter("SELECT * FROM SJ_TIPOS_ESTADO_CIVIL", CADENA_CONEXION_SQLSERVER)

            Dim dt As New DataTable
            daTipo_Estado_Civil.Fill(dt)
            ' The added row has DBNull in every column and serves as the "no filter" choice.
            dt.Rows.Add(dt.NewRow)
            Dim bs As New BindingSource
            bs.DataSource = dt
            bs.Sort = "TIPO"
            txtTipo_estado_Civil.DataSource = bs
            txtTipo_estado_civil.ValueMember = "TIPO"
            txtTipo_estado_civil.DisplayMember = "DESCRIPCION"
            ' Index 0 is the blank row, since DBNull sorts ahead of real values in an ascending
            ' DataView sort; its empty display text skips the filter in cmdAceptar_Click.
            txtTipo_estado_Civil.SelectedIndex = 0
        End Using

        ' The display column joins the trimmed code and the description, so code 5 shows as "5 - "
        ' followed by its description; a blank row is appended below for "no filter".
        Using daSituaciones_revista As New SqlDataAdapter("SELECT CODIGO, LTRIM(STR(CODIGO)) + ' - ' + DESCRIPCION AS DESCRIPCION FROM SJ_TABLA_SITUACIONES_REVISTA ORDER BY CODIGO", CADENA_CONEXION_SQLSERVER)

            Dim dt As New DataTable
            daSituaciones_revista.Fill(dt)
            Dim r = dt.NewRow
            dt.Rows.Add(r)
            Dim bs As New BindingSource
            bs.DataSource = dt
            bs.Sort = "CODIGO"
            txtSituacion.DataSource = bs
            txtSituacion.DisplayMember = "DESCRIPCION"
            txtSituacion.ValueMember = "CODIGO"
            ' Index 0 is the blank row whose CODIGO is DBNull, which cmdAceptar_Click tests to
            ' skip the situation filter.
            txtSituacion.SelectedIndex = 0
        End Using

        Using daCondicion As New SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM SJ_TIPOS_CONDICION", CADENA_CONEXION_SQLSERVER)
            Dim dt As New DataTable
            daCondicion.Fill(dt)
            Dim bs As New BindingSource
            bs.DataSource = dt
            bs.Sort = "DESCRIPCION"
            txtTipo_condicion.DataSource = bs
            txtTipo_condicion.ValueMember = "TIPO"
            txtTipo_condicion.DisplayMember = "DESCRIPCION"
            ' This box has no blank row; with index -1, SelectedValue is Nothing, which is the "no
            ' filter" test in cmdAceptar_Click.
            txtTipo_condicion.SelectedIndex = -1
        End Using

    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        SQL_WHERE = "1 = 1"

        'PERIODO
        If Me.txtLiquidacion.Text <> "  /    -" Then
            ' The test above compares against the text of the empty mask. A filled box has the
            ' form that cmdBuscarPeriodo_Click writes, month/year-LIQUIDACION, and the helpers
            ' split it into the three key columns.
            SQL_WHERE += " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(txtLiquidacion.Text)
            SQL_WHERE += " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(txtLiquidacion.Text)
            SQL_WHERE += " AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = " & GetLiquidacionPeriodo(txtLiquidacion.Text)
        End If

        ' Val reads the leading digits and CLng converts them, so "123" filters LEGAJO = 123.
        If Me.txtLegajo.Text <> "" Then SQL_WHERE += " AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " & CLng(Val(Me.txtLegajo.Text))

        ' Emptiness is checked on Text, but the value written is the selected TIPO converted to
        ' Byte.
        If Me.txtTipo_sexo.Text <> "" Then SQL_WHERE += " AND SJ_LIQUIDACIONES_RECIBOS.TIPO_SEXO = " & CByte(txtTipo_sexo.SelectedValue)
        If Me.txtTipo_estado_civil.Text <> "" Then SQL_WHERE += " AND SJ_LIQUIDACIONES_RECIBOS.TIPO_ESTADO_CIVIL = " & CByte(Me.txtTipo_estado_civil.SelectedValue)
        If txtSituacion.SelectedValue IsNot DBNull.Value Then SQL_WHERE += " AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = " & CShort(txtSituacion.SelectedValue)
        If txtTipo_condicion.SelectedValue IsNot Nothing Then SQL_WHERE += " AND SJ_LIQUIDACIONES_RECIBOS.TIPO_CONDICION = " & txtTipo_condicion.SelectedValue.ToString

        ' Both bounds are inclusive and independent, so either one alone gives an open range.
        ' Integer.Parse throws a FormatException on text that is not an integer.
        If Me.txtCodigo_categoria_desde.Text <> "" Then SQL_WHERE += " AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA >= " & Integer.Parse(Me.txtCodigo_categoria_desde.Text)
        If Me.txtCodigo_categoria_hasta.Text <> "" Then SQL_WHERE += " AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA <= " & Integer.Parse(Me.txtCodigo_categoria_hasta.Text)

        If Me.txtCodigo_area.Text <> "" Then SQL_WHERE += " AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = " & CLng(Val(Me.txtCodigo_area.Text))
        If Me.txtCodigo_particion.Text <> "" Then SQL_WHERE += " AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION = " & CLng(Val(Me.txtCodigo_particion.Text))


        ' Both sides compare as "YYYY/MM" strings. For example, ANIO 2023 and MES 3 become
        ' '2023/03', and MesConDosDigitos pads the typed bound the same way, so string order
        ' matches date order.
        If Me.txtMes_desde.Text <> "    /" Then SQL_WHERE += " AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= '" & MesConDosDigitos(Me.txtMes_desde.Text) & "'"
        If Me.txtMes_hasta.Text <> "    /" Then SQL_WHERE += " AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= '" & MesConDosDigitos(Me.txtMes_hasta.Text) & "'"

        ' The state is set before hiding so the caller sees an accepted search as soon as the form
        ' is gone.
        CANCELADO = False
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Zero-pads the month after the "/" so a bound typed as "2023/3" compares as "2023/03".
    ''' </summary>
    Private Function MesConDosDigitos(ByVal texto As String) As String
        ' Without a "/", the text is returned unchanged. Trailing mask spaces are trimmed before
        ' padding, so "2023/3 " gives "2023/03" and an empty month "2023/" gives "2023/00".
        Dim i As Integer = texto.LastIndexOf("/"c)
        If i < 0 Then Return texto
        Return texto.Substring(0, i + 1) & texto.Substring(i + 1).Trim.PadLeft(2, "0"c)
    End Function

    Private Sub frmBuscarLegajos1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' F12 runs the same code as the accept button.
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        End If

    End Sub

    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        ' Numeric boxes use the Entero mode of KeyPressed, while the combos and the period box use
        ' Otros.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_categoria_desde_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo_categoria_desde.KeyDown

        If e.KeyCode = Keys.F3 Then
            ' The key is suppressed so the F3 press does not reach the text box before the
            ' category lookup opens.
            e.SuppressKeyPress = True
            cmdBuscarCategoriaDesde_Click(sender, e)
        End If

    End Sub

    Private Sub txtCodigo_categoria_desde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_categoria_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_categoria_hasta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo_categoria_hasta.KeyDown

        If e.KeyCode = Keys.F3 Then
            e.SuppressKeyPress = True
            cmdBuscarCategoriaHasta_Click(sender, e)
        End If

    End Sub

    Private Sub txtCodigo_categoria_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_categoria_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdBuscarCategoriaDesde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarCategoriaDesde.Click

        ' A result of 0 means nothing was chosen, and the box is left as it was.
        Dim codigo_categoria As Integer = oSJ_Buscar_categoria.Buscar

        If codigo_categoria <> 0 Then
            Me.txtCodigo_categoria_desde.Text = codigo_categoria.ToString
            Me.txtCodigo_categoria_desde.Focus()
        End If
    End Sub

    Private Sub cmdBuscarCategoriaHasta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarCategoriaHasta.Click

        Dim codigo_categoria As Integer = oSJ_Buscar_categoria.Buscar

        If codigo_categoria <> 0 Then
            Me.txtCodigo_categoria_hasta.Text = codigo_categoria.ToString
            Me.txtCodigo_categoria_hasta.Focus()
        End If
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        ' SQL_WHERE keeps whatever the last accept built; only the flag tells the caller to ignore
        ' it.
        CANCELADO = True
        Me.Hide()

    End Sub

    Private Sub txtEstado_civil_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_estado_civil.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtSexo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_sexo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtSituacion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSituacion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtMes_desde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMes_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtMes_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMes_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click

        Dim legajo As Long = oSJ_BuscarLegajo.Buscar(True, False)
        If legajo <> 0 Then
            Me.txtLegajo.Text = legajo.ToString
            Me.txtLegajo.Focus()
            ' The TAB moves focus past the legajo box once the lookup fills it.
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub cmdBuscarPeriodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarPeriodo.Click

        ' An empty string means no period was picked. The chosen parts are then read back from the
        ' lookup object's MES, ANIO and LIQUIDACION.
        Dim periodo = oSJ_Buscar_periodo.Buscar(True, True)

        If periodo <> "" Then
            ' Each part is zero-padded to match the mask, so month 3, year 2023 and LIQUIDACION 1
            ' give "03/2023-01".
            Me.txtLiquidacion.Text = Format(oSJ_Buscar_periodo.MES, "00") & "/" & Format(oSJ_Buscar_periodo.ANIO, "0000") & "-" & Format(oSJ_Buscar_periodo.LIQUIDACION, "00")
            Me.txtDescripcion_liquidacion.Text = oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(oSJ_Buscar_periodo.ANIO, oSJ_Buscar_periodo.MES, oSJ_Buscar_periodo.LIQUIDACION)
            Me.txtLiquidacion.Focus()
            ' Leaving the box raises txtLiquidacion_LostFocus, which clears the description and
            ' fills it again from the same period.
            SendTab()
        End If

    End Sub

    Private Sub txtLiquidacion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLiquidacion.GotFocus
        Me.txtLiquidacion.SelectAll()
    End Sub

    Private Sub txtLiquidacion_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLiquidacion.LostFocus

        ' The description is cleared first so an old one never stays beside an invalid or unknown
        ' period.
        Me.txtDescripcion_liquidacion.Text = ""

        If PeriodoOk(txtLiquidacion.Text) Then
            ' The period is checked for a valid form and then for existence before its description
            ' is loaded.
            If oSJ_LIQUIDACIONES.EXISTE(GetAnioPeriodo(txtLiquidacion.Text), GetMesPeriodo(txtLiquidacion.Text), GetLiquidacionPeriodo(txtLiquidacion.Text)) Then
                Me.txtDescripcion_liquidacion.Text = oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtLiquidacion.Text), GetMesPeriodo(txtLiquidacion.Text), GetLiquidacionPeriodo(txtLiquidacion.Text))
            End If
        End If

    End Sub

    Private Sub cmdBuscar_codigo_area_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar_codigo_area.Click

        Dim codigo_AREA = oSJ_Buscar_area.Buscar

        If codigo_AREA <> 0 Then
            Me.txtCodigo_area.Text = codigo_AREA.ToString
            Me.txtCodigo_area.Focus()
        End If

    End Sub

    Private Sub cmdBuscar_codigo_particion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar_codigo_particion.Click

        Dim codigo_area As Short

        ' Partitions are looked up per area, so a numeric area is required first; otherwise an
        ' error is shown and nothing changes.
        If Not Short.TryParse(Me.txtCodigo_area.Text, codigo_area) Then
            Melrilia_Logger.Module1.MostrarError("Indique un área antes de la partición de Area.", "BUSCAR > RECIBOS", "", Nothing)
            Return
        End If

        ' A result of 0 means no partition was chosen, and the box is left untouched.
        Dim codigo_particion = oSJ_Buscar_area_particion.Buscar(codigo_area)

        If codigo_particion <> 0 Then

            Me.txtCodigo_particion.Text = codigo_particion.ToString
            Me.txtCodigo_particion.Focus()
        End If


    End Sub

    Private Sub txtLiquidacion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLiquidacion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCodigo_area_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo_area.GotFocus
        ' The whole text is selected on focus so that typing replaces the old code instead of
        ' appending to it.
        Me.txtCodigo_area.SelectAll()
    End Sub

    Private Sub txtCodigo_particion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo_particion.GotFocus
        Me.txtCodigo_particion.SelectAll()
    End Sub

    Private Sub txtCodigo_particion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_particion.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_area_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_area.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtTipo_condicion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_condicion.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub
End Class
