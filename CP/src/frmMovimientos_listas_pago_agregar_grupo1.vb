' Lets the user pick a group of employees from one settlement's receipts by optional filters and
' passes the matches on for amount entry. The caller sets anio, mes and liquidacion, then shows
' the form. On accept the form queries the receipts into dtOutput and hands that table to a
' selection form, then to a value form for Calculo and Valor. Only when both dialogs are confirmed
' does cancelado become False before the form hides, so the caller reads cancelado first and the
' other public fields only after that. The lookup buttons, F3 and LostFocus keep each code box and
' its description box in step.
Imports GalteMex

Public Class frmMovimientos_listas_pago_agregar_grupo1

    '################################################################################################################################
    '
    '   VARIABLES PUBLICAS
    '
    '################################################################################################################################
    Public anio As Short
    ''' <summary>
    ''' Together with anio above and liquidacion, these pick the settlement whose receipts are
    ''' queried; they go straight into the SQL text, so they must be set before accept is pressed.
    ''' </summary>
    Public mes As Short
    Public liquidacion As Short
    ''' <summary>
    ''' Starts True and is set False only after both follow-up dialogs are confirmed; the cancel
    ''' button sets it back to True.
    ''' </summary>
    Public cancelado As Boolean = True
    ''' <summary>
    ''' Is cleared and refilled on every accepted search; the selection form receives this same
    ''' DataTable object, not a copy.
    ''' </summary>
    Public dtOutput As New DataTable
    ''' <summary>
    ''' Holds the selected index of the value form's txtCalculo; it seeds that dialog and stores the
    ''' confirmed choice, so a repeated search reopens it with the last choice (0 at first).
    ''' </summary>
    Public Calculo As Integer
    ''' <summary>
    ''' Shown in the value form as text and parsed back after confirmation; starts at 0.
    ''' </summary>
    Public Valor As Decimal

    '################################################################################################################################
    '
    '   EVENTOS DEL FORMULARIO
    '
    '################################################################################################################################


    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Hiding rather than closing keeps the instance alive so the caller can still read
        ' cancelado.
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub frmMovimientosCrMacroAgregarGrupo1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '   SITUACION DE REVISTA
        txtSituacion.Items.Add("")
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim adapter As New SqlClient.SqlDataAdapter(" SELECT * FROM SJ_TABLA_SITUACIONES_REVISTA", cn)
            Dim dt As New DataTable
            adapter.Fill(dt)

            ' The added row has null CODIGO and DESCRIPCION, giving the combo a blank "no
            ' situation" entry.
            Dim dr As DataRow = dt.NewRow
            dt.Rows.Add(dr)

            Dim bs As New BindingSource

            bs.DataSource = dt
            ' In an ascending sort a null DESCRIPCION goes before every text value, so the blank
            ' row ends up at index 0.
            bs.Sort = "DESCRIPCION"
            txtSituacion.DisplayMember = "DESCRIPCION"
            txtSituacion.ValueMember = "CODIGO"
            txtSituacion.DataSource = bs
            ' Selecting the blank row leaves SelectedValue as DBNull, which cmdAceptar_Click reads
            ' as "no situation filter".
            txtSituacion.SelectedIndex = 0
        End Using
    End Sub

    ''' <summary>
    ''' Validates the inputs, builds the query, then chains the selection and value dialogs; any
    ''' failure or empty result leaves the form open with cancelado unchanged.
    ''' </summary>
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        ' Seeding with "1 = 1" lets every filter be appended as " AND ..." whichever ones are
        ' present; e.g. only a category from 10 gives "1 = 1 AND ...CODIGO_CATEGORIA >=
        ' @categoria_desde".
        Dim where As String = "1 = 1"
        Dim parametros As New List(Of SqlClient.SqlParameter)

        '   VERIFICO EL NUMERO DE LISTA DE ACREDITACION
        If txtLista_cr1.Text <> "" AndAlso Not IsNumeric(txtLista_cr1.Text) Then
            MessageBox.Show("Número de lista inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtLista_cr1.Focus()
            Exit Sub
        End If

        '   VERIFICO EL CODIGO DE CATEGORIA
        If txtCategoriaDesde1.Text <> "" AndAlso Not IsNumeric(txtCategoriaDesde1.Text) Then
            MessageBox.Show("Código de categoría inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtCategoriaDesde1.Focus()
            Exit Sub
        End If

        '   VERIFICO EL CODIGO DE CATEGORIA
        If txtCategoriaHasta1.Text <> "" AndAlso Not IsNumeric(txtCategoriaHasta1.Text) Then
            MessageBox.Show("Código de categoría inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtCategoriaHasta1.Focus()
            Exit Sub
        End If


        '   VERIFICO EL CODIGO DE AREA
        If txtAreaDesde1.Text <> "" AndAlso Not IsNumeric(txtAreaDesde1.Text) Then
            MessageBox.Show("Código de categoría inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtAreaDesde1.Focus()
            Exit Sub
        End If


        '   VERIFICO EL CODIGO DE AREA
        If txtAreaHasta1.Text <> "" AndAlso Not IsNumeric(txtAreaHasta1.Text) Then
            MessageBox.Show("Código de categoría inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtAreaHasta1.Focus()
            Exit Sub
        End If


        '   VERIFICO LA DESCRIPCION DEL GRUPO
        If txtDescripcion_grupo.Text = "" Then
            MessageBox.Show("Describa el grupo seleccionado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtDescripcion_grupo.Focus()
            Exit Sub
        End If

        '   PREPARO EL WHERE

        If txtLista_cr1.Text <> "" Then
            where &= " AND SJ_TABLA_LISTAS_ACREDITACION.CODIGO = @lista"
            ' Filter values travel as Decimal parameters; only the user-entered filters use
            ' parameters.
            parametros.Add(New SqlClient.SqlParameter("@lista", CDec(txtLista_cr1.Text)))
        End If

        If txtSituacion.SelectedValue IsNot DBNull.Value Then
            where &= " AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @situacion"
            parametros.Add(New SqlClient.SqlParameter("@situacion", txtSituacion.SelectedValue.ToString))
        End If

        ' Each bound is inclusive and can be given alone; e.g. from 5 with no upper bound gives
        ' CODIGO_CATEGORIA >= 5, while from 9 to 3 matches nothing and ends in the "no matches"
        ' message.
        If txtCategoriaDesde1.Text <> String.Empty Then
            where &= " AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA >= @categoria_desde"
            parametros.Add(New SqlClient.SqlParameter("@categoria_desde", CDec(txtCategoriaDesde1.Text)))
        End If

        If txtCategoriaHasta1.Text <> String.Empty Then
            where &= " AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA <= @categoria_hasta"
            parametros.Add(New SqlClient.SqlParameter("@categoria_hasta", CDec(txtCategoriaHasta1.Text)))
        End If

        If txtAreaDesde1.Text <> String.Empty Then
            where &= " AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA >= @area_desde"
            parametros.Add(New SqlClient.SqlParameter("@area_desde", CDec(txtAreaDesde1.Text)))
        End If

        If txtAreaHasta1.Text <> String.Empty Then
            where &= " AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA <= @area_hasta"
            parametros.Add(New SqlClient.SqlParameter("@area_hasta", CDec(txtAreaHasta1.Text)))
        End If


        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' SALDO is NETO minus the IMPORTE sum already in pay-list detail for the same CUIT,
            ' year, month, settlement and legajo, with ISNULL turning "no detail rows" into 0;
            ' e.g. NETO 1000 with details 300 and 200 gives 500, and with none gives 1000. The
            ' INNER JOIN drops receipts without a matching legajo row, and the LEFT JOIN keeps
            ' employees without an accreditation list unless @lista is filtered.
            Dim sql As String = "SELECT " & vbCrLf &
            "SJ_TABLA_LEGAJOS.LEGAJO, " & vbCrLf &
            "SJ_TABLA_LEGAJOS.NOMBRE, " & vbCrLf &
            "SJ_TABLA_LEGAJOS.NUMERO_DOCUMENTO, " & vbCrLf &
            "SJ_TABLA_LEGAJOS.CUIL, " & vbCrLf &
            "SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA, " & vbCrLf &
            "SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, " & vbCrLf &
            "SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, " & vbCrLf &
            "SJ_LIQUIDACIONES_RECIBOS.NETO, " & vbCrLf &
            "SJ_LIQUIDACIONES_RECIBOS.NETO - ISNULL((SELECT SUM(IMPORTE) FROM SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO),0) AS SALDO " & vbCrLf &
            "FROM SJ_LIQUIDACIONES_RECIBOS " & vbCrLf &
            "INNER JOIN SJ_TABLA_LEGAJOS ON " & vbCrLf &
            "SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " & vbCrLf &
            "SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO " & vbCrLf &
            "LEFT JOIN SJ_TABLA_LISTAS_ACREDITACION ON " & vbCrLf &
            "SJ_TABLA_LISTAS_ACREDITACION.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND " & vbCrLf &
            "SJ_TABLA_LISTAS_ACREDITACION.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_LISTA_CR " & vbCrLf &
            "WHERE " & where & " AND " & vbCrLf &
            "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & vbCrLf &
            "SJ_LIQUIDACIONES_RECIBOS.ANIO = " & anio & " AND " & vbCrLf &
            "SJ_LIQUIDACIONES_RECIBOS.MES = " & mes & " AND " & vbCrLf &
            "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = " & liquidacion & " " & vbCrLf &
            "ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE"
            Using adapter As New SqlClient.SqlDataAdapter(sql, cn)
                adapter.SelectCommand.Parameters.AddRange(parametros.ToArray)
                ' Clear removes earlier rows so a repeated search does not append to the last
                ' result.
                dtOutput.Clear()
                adapter.Fill(dtOutput)
            End Using
        End Using

        ' With no rows the form stays open so the filters can be changed.
        If dtOutput.Rows.Count = 0 Then
            MessageBox.Show("No se encontraron coincidencias.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        With frmMovimientos_listas_pago_agregar_grupo2
            .dt = dtOutput
            .ShowDialog()

            ' The value dialog opens only if the user confirmed the selection form.
            If .cancelado = False Then

                With frmMovimientos_listas_pago_agregar_valor
                    ' The previous choice is pre-loaded; both ToString here and Decimal.Parse
                    ' below use the current culture, so the value survives the round trip.
                    .txtCalculo.SelectedIndex = Calculo
                    .txtValor.Text = Valor.ToString
                    .ShowDialog()
                    If .cancelado = False Then
                        Calculo = .txtCalculo.SelectedIndex
                        Valor = Decimal.Parse(.txtValor.Text)
                        cancelado = False
                        ' This is the only path that reports success: cancelado is False and the
                        ' form is hidden for the caller.
                        Me.Hide()
                    End If
                End With

            End If

            ' The selection form's default instance is disposed whatever the outcome, so the next
            ' access to it creates a fresh one; the value form is not disposed here.
            .Dispose()
        End With
    End Sub

   
    Private Sub cmdBuscarCategoriaDesde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarCategoriaDesde.Click
        ' A result of 0 counts as "nothing chosen" and leaves both boxes untouched.
        Dim categoria As Integer = oSJ_Buscar_categoria.Buscar
        If categoria <> 0 Then
            txtCategoriaDesde1.Text = categoria.ToString
            txtCategoriaDesde2.Text = oSJ_TABLA_CATEGORIAS.SELECT_DESCRIPCION(CInt(txtCategoriaDesde1.Text))
            ' Focus goes back to the code box before SendTab, so the tab starts from that box.
            txtCategoriaDesde1.Focus()
            SendTab()
        End If
    End Sub

    Private Sub cmdBuscarCategoriaHasta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarCategoriaHasta.Click
        Dim categoria As Integer = oSJ_Buscar_categoria.Buscar
        If categoria <> 0 Then
            txtCategoriaHasta1.Text = categoria.ToString
            txtCategoriaHasta2.Text = oSJ_TABLA_CATEGORIAS.SELECT_DESCRIPCION(CInt(txtCategoriaHasta1.Text))
            txtCategoriaHasta1.Focus()
            SendTab()
        End If
    End Sub

    Private Sub txtLista_cr1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLista_cr1.GotFocus
        ' Selecting all on entry makes typing replace the old code.
        txtLista_cr1.SelectAll()
    End Sub
    Private Sub txtLista_cr1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLista_cr1.KeyDown
        ' F3 opens the same lookup as the button beside the box.
        If e.KeyCode = Keys.F3 Then cmdBuscarListaCr_Click(sender, e)
    End Sub
    Private Sub txtLista_cr1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLista_cr1.KeyPress
        ' All four code boxes and the list box use KeyPressedEnum.Entero, while the description
        ' and situation boxes use Otros.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub


    Private Sub txtAreaDesde1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAreaDesde1.GotFocus
        txtAreaDesde1.SelectAll()
    End Sub
    Private Sub txtAreaDesde1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAreaDesde1.KeyDown
        If e.KeyCode = Keys.F3 Then cmdBuscarAreaDesde_Click(sender, e)
    End Sub
    Private Sub txtAreaDesde1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAreaDesde1.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtAreaHasta1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAreaHasta1.GotFocus
        txtAreaHasta1.SelectAll()
    End Sub
    Private Sub txtAreaHasta1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAreaHasta1.KeyDown
        If e.KeyCode = Keys.F3 Then cmdBuscarAreaHasta_Click(sender, e)
    End Sub
    Private Sub txtAreaHasta1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAreaHasta1.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCategoriaDesde1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCategoriaDesde1.GotFocus
        txtCategoriaDesde1.SelectAll()
    End Sub
    Private Sub txtCategoriaDesde1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCategoriaDesde1.KeyDown
        If e.KeyCode = Keys.F3 Then cmdBuscarCategoriaDesde_Click(sender, e)
    End Sub
    Private Sub txtCategoriaDesde1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCategoriaDesde1.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCategoriaHasta1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCategoriaHasta1.GotFocus
        txtCategoriaHasta1.SelectAll()
    End Sub
    Private Sub txtCategoriaHasta1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCategoriaHasta1.KeyDown
        If e.KeyCode = Keys.F3 Then cmdBuscarCategoriaHasta_Click(sender, e)
    End Sub
    Private Sub txtCategoriaHasta1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCategoriaHasta1.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtDescripcion_grupo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcion_grupo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
    Private Sub cmdBuscarAreaDesde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarAreaDesde.Click
        With frmBuscarArea1
            .ShowDialog()
            ' The picked code is copied only when the search form was not cancelled; it is
            ' disposed either way, like the selection form.
            If Not .Cancelado Then
                txtAreaDesde1.Text = .Codigo.ToString
                txtAreaDesde2.Text = oSJ_TABLA_AREAS.SELECT_DESCRIPCION(.Codigo)
                txtAreaDesde1.Focus()
                SendTab()
            End If
            .Dispose()
        End With
    End Sub
    Private Sub cmdBuscarAreaHasta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarAreaHasta.Click
        With frmBuscarArea1
            .ShowDialog()
            If Not .Cancelado Then
                txtAreaHasta1.Text = .Codigo.ToString
                txtAreaHasta2.Text = oSJ_TABLA_AREAS.SELECT_DESCRIPCION(.Codigo)
                txtAreaHasta1.Focus()
                SendTab()
            End If
            .Dispose()
        End With
    End Sub
    Private Sub txtSituacion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSituacion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' Unlike the category and area lookups, this one fills both boxes but does not move focus.
    ''' </summary>
    Private Sub cmdBuscarListaCr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarListaCr.Click
        With frmSJ_Buscar_lista_acreditacion
            .ShowDialog()
            If Not .CANCELADO Then
                txtLista_cr1.Text = .CODIGO.ToString
                txtLista_cr2.Text = oSJ_TABLA_LISTAS_ACREDITACION.SELECT_DESCRIPCION(.CODIGO)
            End If
            .Dispose()
        End With
    End Sub
    Private Sub txtLista_cr1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLista_cr1.LostFocus
        ' The description is blanked first, so empty or non-numeric text leaves it empty instead
        ' of stale.
        txtLista_cr2.Text = ""
        If IsNumeric(txtLista_cr1.Text) Then
            ' List and area codes are parsed as Short, while category codes are parsed as Integer.
            txtLista_cr2.Text = oSJ_TABLA_LISTAS_ACREDITACION.SELECT_DESCRIPCION(Short.Parse(txtLista_cr1.Text))
        End If
    End Sub
    Private Sub txtCategoriaDesde1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCategoriaDesde1.LostFocus
        txtCategoriaDesde2.Text = ""
        If IsNumeric(txtCategoriaDesde1.Text) Then
            txtCategoriaDesde2.Text = oSJ_TABLA_CATEGORIAS.SELECT_DESCRIPCION(Integer.Parse(txtCategoriaDesde1.Text))
        End If
    End Sub
    Private Sub txtCategoriaHasta1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCategoriaHasta1.LostFocus
        txtCategoriaHasta2.Text = ""
        If IsNumeric(txtCategoriaHasta1.Text) Then
            txtCategoriaHasta2.Text = oSJ_TABLA_CATEGORIAS.SELECT_DESCRIPCION(Integer.Parse(txtCategoriaHasta1.Text))
        End If
    End Sub

    Private Sub txtAreaDesde1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAreaDesde1.LostFocus
        txtAreaDesde2.Text = ""
        If IsNumeric(txtAreaDesde1.Text) Then
            txtAreaDesde2.Text = oSJ_TABLA_AREAS.SELECT_DESCRIPCION(Short.Parse(txtAreaDesde1.Text))
        End If
    End Sub

    Private Sub txtAreaHasta1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAreaHasta1.LostFocus
        txtAreaHasta2.Text = ""
        If IsNumeric(txtAreaHasta1.Text) Then
            txtAreaHasta2.Text = oSJ_TABLA_AREAS.SELECT_DESCRIPCION(Short.Parse(txtAreaHasta1.Text))
        End If
    End Sub
End Class
