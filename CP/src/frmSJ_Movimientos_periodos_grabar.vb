' Dialog that gathers and checks the header data of a payroll liquidation period: period, number,
' description, dates, concept type, employee group and retention place. It reports the outcome
' through the public cancelado flag. The constructor fills the three combo lists from SQL Server.
' On load, if a period is already in the box, the matching SJ_LIQUIDACIONES row fills the fields.
' Focus and key handlers select text and filter typed characters. The save button runs its checks
' in order and, only when every check and both license checks pass, clears cancelado and hides the
' form; cancel and Escape hide it with cancelado left True.
Imports System.Data.SqlClient
Imports GalteMex
Imports Logger = Melrilia_Logger.Module1


Public Class frmSJ_Movimientos_periodos_grabar

    ''' <summary>
    ''' Starts True, so any exit other than a fully successful save counts as cancelled; only
    ''' cmdGrabar_Click sets it to False.
    ''' </summary>
    Public cancelado As Boolean = True

    ''' <summary>
    ''' Loads the combo lists once, on a single open connection, before the form is shown.
    ''' </summary>
    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregar cualquier inicialización después de la llamada a InitializeComponent().

        Using _Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            _Conn.Open()
            ' Liquidation types are listed without any filter, sorted by description.
            Using _Cmd As New SqlCommand("SELECT * FROM SJ_TABLA_TIPOS_LIQUIDACION ORDER BY DESCRIPCION", _Conn)
                Dim _Drd As SqlClient.SqlDataReader
                _Drd = _Cmd.ExecuteReader
                While _Drd.Read
                    Me.txtGrupo_conceptos.Items.Add(_Drd.Item("descripcion").ToString)
                End While
                _Drd.Close()
            End Using
            ' Employee groups are limited to the current REGISTRO_CUIT.
            Using _Cmd As New SqlCommand("SELECT * FROM SJ_TABLA_GRUPOS_LIQUIDACION WHERE REGISTRO_CUIT = @REGISTRO_CUIT ORDER BY DESCRIPCION", _Conn)
                _Cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                Dim _Drd As SqlClient.SqlDataReader
                _Drd = _Cmd.ExecuteReader
                While _Drd.Read
                    Me.txtGrupo_legajos.Items.Add(_Drd.Item("descripcion").ToString)
                End While
                _Drd.Close()
            End Using
            ' GROUP BY yields each retention place once, so the list offers only places already
            ' used in earlier liquidations.
            Using _Cmd As New SqlCommand("SELECT LUGAR_RETENCION FROM SJ_LIQUIDACIONES GROUP BY LUGAR_RETENCION", _Conn)
                Dim _Drd As SqlClient.SqlDataReader
                _Drd = _Cmd.ExecuteReader
                While _Drd.Read
                    Me.txtLugar_retencion.Items.Add(_Drd.Item("lugar_retencion").ToString)
                End While
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Editing mode: when the period box holds something other than the empty mask "  /", the
    ''' record is looked up by CUIT, year, month and liquidation number, and its values overwrite
    ''' the fields.
    ''' </summary>
    Private Sub frmMovimientosPeriodos2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' cargo datos
        If txtPeriodo.Text <> "  /" Then
            Using _Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                _Conn.Open()
                Using _Cmd As New SqlCommand("SELECT * FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT" & _
                                             " AND ANIO = @ANIO AND MES = @MES" & _
                                             " AND LIQUIDACION = @LIQUIDACION", _Conn)
                    _Cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    ' The period text is split into year and month by the helpers and converted to
                    ' Integer to match the ANIO and MES columns.
                    _Cmd.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                    _Cmd.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                    _Cmd.Parameters.AddWithValue("@LIQUIDACION", txtLiquidacion.Text)
                    Dim _Drd As SqlClient.SqlDataReader
                    _Drd = _Cmd.ExecuteReader
                    ' Only the first row read is used to fill the fields.
                    _Drd.Read()
                    ' The month is zero-padded to fit the MM/yyyy mask; month 3 of year Y becomes
                    ' "03/Y".
                    txtPeriodo.Text = Format(_Drd.Item("mes"), "00") & "/" & _Drd.Item("anio").ToString
                    txtLiquidacion.Text = _Drd.Item("liquidacion").ToString
                    txtDescripcion.Text = _Drd.Item("descripcion").ToString
                    ' Null dates are shown as the blank mask, so the later TryParse treats them as
                    ' not entered.
                    If Not IsDBNull(_Drd.Item("fecha_liquidacion")) Then
                        txtFecha_liquidacion.Text = Format(_Drd.Item("fecha_liquidacion"), "dd/MM/yyyy")
                    Else
                        txtFecha_liquidacion.Text = "__/__/____"
                    End If
                    txtGrupo_conceptos.Text = _Drd.Item("TIPO_LIQUIDACION").ToString
                    txtGrupo_legajos.Text = _Drd.Item("grupo_legajos").ToString
                    If _Drd.Item("FECHA_RETENCION") IsNot DBNull.Value Then
                        txtFecha_retencion.Text = Format(_Drd.Item("FECHA_RETENCION"), "dd/MM/yyyy")
                    Else
                        txtFecha_retencion.Text = "  /  /    "
                    End If
                    txtLugar_retencion.Text = _Drd.Item("lugar_retencion").ToString
                    txtObservaciones.Text = _Drd.Item("comentarios").ToString
                    If _Drd.Item("FECHA_PAGO") IsNot DBNull.Value Then
                        txtFecha_pago.Text = Format(_Drd.Item("FECHA_PAGO"), "dd/MM/yyyy")
                    Else
                        txtFecha_pago.Text = "  /  /   "
                    End If
                End Using
            End Using
        End If
    End Sub

    Private Sub txtLiquidacion_GotFocus(sender As Object, e As EventArgs) Handles txtLiquidacion.GotFocus
        txtLiquidacion.SelectAll()
    End Sub

    Private Sub txtObservaciones_GotFocus(sender As Object, e As EventArgs) Handles txtObservaciones.GotFocus
        txtObservaciones.SelectAll()
    End Sub

    Private Sub txtPeriodo_GotFocus(sender As Object, e As EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtLiquidacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLiquidacion.KeyPress

        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    Private Sub txtObservaciones_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtObservaciones.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtPeriodo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPeriodo.KeyPress

        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    Private Sub txtGrupo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtGrupo_legajos.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub


    Private Sub txtTipo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtGrupo_conceptos.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    ''' <summary>
    ''' Each check, in order, shows a message, moves focus to the offending field and exits, leaving
    ''' cancelado unchanged.
    ''' </summary>
    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click

        Dim _Fecha_Liquidacion As Date

        'controles
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.SelectAll()
            Exit Sub
        End If

        If Trim(txtDescripcion.Text) = "" Then
            MessageBox.Show("Falta la descripción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescripcion.SelectAll()
            Exit Sub
        End If

        ' _Fecha_Liquidacion is kept for the license check at the end.
        If Not DateTime.TryParse(txtFecha_liquidacion.Text, _Fecha_Liquidacion) Then
            MessageBox.Show("Fecha de liquidación incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_liquidacion.Focus()
            Exit Sub
        End If

        ' The comparison is between strings, so it orders correctly only while both sides use the
        ' same zero-padded year/month form; a later month is allowed after confirmation, with No
        ' as the default button.
        If Format(CDate(txtFecha_liquidacion.Text), "yyyy/MM") > GetPeriodoYYYYMM(txtPeriodo.Text) Then
            If MessageBox.Show("El mes de Fecha de liquidación es posterior al período." & _
                               "Ingnorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                txtFecha_liquidacion.Focus()
                Exit Sub
            End If
        End If

        Dim _Fecha_Pago As Date

        If Not DateTime.TryParse(txtFecha_pago.Text, _Fecha_Pago) Then
            MessageBox.Show("Fecha de pago inválida.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_pago.Focus()
            Exit Sub
        End If

        ' The payment date may equal the liquidation date but not precede it.
        If _Fecha_Pago < CDate(txtFecha_liquidacion.Text) Then
            MessageBox.Show("Fecha de pago no puede ser anterior a la fecha de liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_pago.Focus()
            Exit Sub
        End If

        If txtGrupo_conceptos.Text = "" Then
            MessageBox.Show("Falta el tipo de liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtGrupo_conceptos.SelectAll()
            Exit Sub
        End If

        If txtGrupo_legajos.Text = "" Then
            MessageBox.Show("Falta el grupo de legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtGrupo_legajos.SelectAll()
            Exit Sub
        End If


        '---- FECHA RETENCION
        Dim _Fecha_Retencion As Date

        ' The retention date is optional: an unparseable value is accepted once the user confirms.
        If Not DateTime.TryParse(txtFecha_retencion.Text, _Fecha_Retencion) Then
            If Logger.MostrarPregunta("No ha indicado la fecha de retención.  " & vbCrLf & vbCrLf & "Ignorar y continuar?", "MOVIMIENTOS > PERIODOS > Grabar", MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                txtFecha_retencion.Focus()
                Exit Sub
            End If
        End If

        ' controlo que el tipo de liquidación exista
        If Not oSJ_TABLA_GLOBAL_TIPOS_LIQUIDACION.EXISTE(txtGrupo_conceptos.Text) Then
            ' The typed or selected description must exist in the global liquidation-type table,
            ' not just be non-empty.
            MessageBox.Show("Tipo de liquidación inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtGrupo_conceptos.Focus()
            Exit Sub
        End If

        ' controlo la licencia con el último día del período y con la fecha de liquidación
        If oControlLicencia.CONTROL_LICENCIA(DateSerial(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text) + 1, 0)) Then
            ' The outer check used DateSerial(year, month + 1, 0), day 0 of the next month, which
            ' is the last day of the period month; for month 12 of year Y that is DateSerial(Y,
            ' 13, 0), 31 December of Y. Both that day and the liquidation date must pass.
            If oControlLicencia.CONTROL_LICENCIA(_Fecha_Liquidacion) Then
                cancelado = False
                ' The form is hidden rather than closed, so its instance and field values stay
                ' available after it returns.
                Me.Hide()
            End If
        End If

    End Sub

    Private Sub txtDescripcion_GotFocus(sender As Object, e As EventArgs) Handles txtDescripcion.GotFocus
        txtDescripcion.SelectAll()
    End Sub

    Private Sub txtDescripcion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Sets the flag explicitly, so a form reused after an earlier successful save still
        ' reports cancelled.
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub txtLiquidacion_LostFocus(sender As Object, e As EventArgs) Handles txtLiquidacion.LostFocus
        ' A numeric entry is rewritten with two digits, so "7" becomes "07"; non-numeric text is
        ' left as typed.
        If IsNumeric(txtLiquidacion.Text) Then
            txtLiquidacion.Text = Format(Int16.Parse(txtLiquidacion.Text), "00")
        End If
    End Sub

    Private Sub txtPeriodo_LostFocus(sender As Object, e As EventArgs) Handles txtPeriodo.LostFocus
        ' Fills the retention date only while that box still holds the empty mask, so a date the
        ' user entered is never replaced.
        If txtFecha_retencion.Text = "  /  /" Then
            ' The period is read as MM/yyyy: characters 1–2 give the month and 4–7 the year, and
            ' the first of that month is tested to confirm the period is valid.
            If IsDate("01/" & Mid(txtPeriodo.Text, 1, 2) & "/" & Mid(txtPeriodo.Text, 4, 4)) Then
                ' Day 0 of the period month is the last day of the previous month, so period 05/Y
                ' fills 30/04/Y.
                txtFecha_retencion.Text = Format(DateSerial(Int32.Parse(Mid(txtPeriodo.Text, 4, 4)), Int32.Parse(Mid(txtPeriodo.Text, 1, 2)), 0), "dd/MM/yyyy")
            End If
        End If
    End Sub

    Private Sub txtFecha_retencion_GotFocus(sender As Object, e As EventArgs) Handles txtFecha_retencion.GotFocus
        txtFecha_retencion.SelectAll()
    End Sub

    Private Sub txtFecha_retencion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_retencion.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLugar_retencion_GotFocus(sender As Object, e As EventArgs) Handles txtLugar_retencion.GotFocus
        txtLugar_retencion.SelectAll()
    End Sub

    Private Sub txtLugar_retencion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLugar_retencion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtLugar_retencion_KeyPress1(sender As Object, e As KeyPressEventArgs) Handles txtLugar_retencion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    ''' <summary>
    ''' Replaces the text with the description exactly as stored, so a row found under a
    ''' case-insensitive match keeps its stored casing; if nothing matches, the text is left as it
    ''' is.
    ''' </summary>
    Private Sub txtTipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtGrupo_conceptos.SelectedIndexChanged
        'obtengo la descripcion correcta por si hay una distinta mayuscula/minuscula
        Using _Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            _Conn.Open()
            Using _Cmd As New SqlCommand("SELECT DESCRIPCION FROM SJ_TABLA_TIPOS_LIQUIDACION WHERE DESCRIPCION = @DESCRIPCION", _Conn)
                _Cmd.Parameters.AddWithValue("@DESCRIPCION", txtGrupo_conceptos.Text)
                Dim _Drd As SqlClient.SqlDataReader
                _Drd = _Cmd.ExecuteReader
                If _Drd.Read Then
                    txtGrupo_conceptos.Text = _Drd.Item(0).ToString
                End If
                _Drd.Close()
            End Using
        End Using
    End Sub

    Private Sub txtFecha_liquidacion_GotFocus(sender As Object, e As EventArgs) Handles txtFecha_liquidacion.GotFocus
        txtFecha_liquidacion.SelectAll()
    End Sub

    Private Sub txtFecha_liquidacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_liquidacion.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_pago_GotFocus(sender As Object, e As EventArgs) Handles txtFecha_pago.GotFocus
        txtFecha_pago.SelectAll()
    End Sub

    Private Sub txtFecha_pago_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_pago.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Escape goes through the same path as the cancel button, setting cancelado to True and hiding
    ''' the form.
    ''' </summary>
    Private Sub frmSJ_Movimientos_periodos_grabar_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            cmdCancelar_Click(sender, e)
        End If


    End Sub
End Class
