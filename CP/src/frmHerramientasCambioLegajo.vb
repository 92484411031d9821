Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' Gives an employee another number: every payroll table that keys its rows by the company and the
''' employee number is changed in one transaction, so the file, its pay items, receipts and forms
''' all follow the new number or none does.
''' </summary>
Public Class frmHerramientasCambioLegajo

    ''' <summary>
    ''' The same UPDATE runs on every table in this list, so each table needs LEGAJO and
    ''' REGISTRO_CUIT columns. A table with employee rows that is left out would keep them under the
    ''' old number.
    ''' </summary>
    Private Shared ReadOnly TABLAS_LEGAJO As String() = {
        "SJ_F1357",
        "SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO",
        "SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD",
        "SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE",
        "SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR",
        "SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO",
        "SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE",
        "SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO",
        "SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO",
        "SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE",
        "SJ_LIQUIDACIONES_RECIBOS",
        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS",
        "SJ_LIQUIDACIONES_RECIBOS_FAMILIARES",
        "SJ_LIQUIDACIONES_RECIBOS_GANANCIAS",
        "SJ_TABLA_LEGAJOS",
        "SJ_TABLA_LEGAJOS_CECE",
        "SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD",
        "SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE",
        "SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR",
        "SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO",
        "SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE",
        "SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO",
        "SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO",
        "SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA",
        "SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO",
        "SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD",
        "SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE",
        "SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR",
        "SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO",
        "SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE",
        "SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO",
        "SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO",
        "SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS",
        "SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_FAMILIA",
        "SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES",
        "SJ_TABLA_LEGAJOS_F572_OTROS_EMPLEADORES",
        "SJ_TABLA_LEGAJOS_FAECYS",
        "SJ_TABLA_LEGAJOS_FAMILIARES",
        "SJ_TABLA_LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO",
        "SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION",
        "SJ_TABLA_LEGAJOS_HISTORIAL_LICENCIAS",
        "SJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS",
        "SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO",
        "SJ_TABLA_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS"
    }

    ''' <summary>
    ''' Both the current and the new number accept only whole-number typing.
    ''' </summary>
    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress, txtNuevoLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' F3 opens the employee search. Handled stops the key from also reaching the text box.
    ''' </summary>
    Private Sub txtLegajo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The name is cleared first and filled only for an existing employee. Grabar relies on an
    ''' empty name to mean that no valid employee is selected.
    ''' </summary>
    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) Then
            If oSJ_TABLA_LEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
                txtNombre.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
            End If
        End If
    End Sub

    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click
        ' Buscar returns 0 when nothing is chosen, and then the boxes are left unchanged.
        Dim lLegajo As Long = oSJ_BuscarLegajo.Buscar(True, True)
        If lLegajo <> 0 Then
            txtLegajo.Text = lLegajo.ToString
            txtNombre.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(lLegajo)
            txtNuevoLegajo.Focus()
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        If txtNombre.Text = "" Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        ' Val below 1 rejects 0 and negative numbers. For example, a new number of 0 gives the
        ' error.
        If Not IsNumeric(txtNuevoLegajo.Text) OrElse Val(txtNuevoLegajo.Text) < 1 Then
            MessageBox.Show("Nuevo legajo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNuevoLegajo.Focus()
            Exit Sub
        End If

        Dim legajo As Long = Long.Parse(txtLegajo.Text)
        Dim nuevo As Long = Long.Parse(txtNuevoLegajo.Text)

        ' A number that is already in use is refused, because otherwise two employees' rows would
        ' share one key.
        If oSJ_TABLA_LEGAJOS.EXISTE(nuevo) Then
            MessageBox.Show("El nuevo legajo ya existe.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNuevoLegajo.Focus()
            Exit Sub
        End If

        ' The default button is No, so pressing Enter does not start the change by accident.
        If MessageBox.Show("El legajo " & legajo & " - " & txtNombre.Text & " pasará a ser el legajo " & nuevo & "." & vbNewLine & vbNewLine & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' Every UPDATE below runs in this one transaction. If one of them throws, Commit is
            ' never reached, and disposing the connection rolls the changes back, so no table is
            ' left half-renumbered.
            Dim tr As SqlTransaction = cn.BeginTransaction
            For Each tabla As String In TABLAS_LEGAJO
                ' Only the table name is joined into the text, and it always comes from the fixed
                ' list; the values are parameters. The REGISTRO_CUIT filter keeps employees with
                ' the same number in other companies untouched. A table with no rows for this
                ' employee simply updates zero rows.
                Using cm As New SqlCommand("UPDATE " & tabla & " SET LEGAJO = @NUEVO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cn, tr)
                    cm.Parameters.AddWithValue("@NUEVO", nuevo)
                    cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cm.Parameters.AddWithValue("@LEGAJO", legajo)
                    cm.ExecuteNonQuery()
                End Using
            Next
            ' The commit happens only after every table in the list has been updated.
            tr.Commit()
        End Using
        Me.Cursor = Cursors.Default

        MessageBox.Show("El número de legajo ha sido modificado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' The boxes are cleared so the next change starts from an empty form.
        txtLegajo.Text = ""
        txtNombre.Text = ""
        txtNuevoLegajo.Text = ""
        txtLegajo.Focus()
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ' KeyPreview is on, so F12 saves and ESC closes from any control.
    Private Sub frmHerramientasCambioLegajo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F12
                ' F12 goes through the same click handler, so it gets all of Grabar's checks and
                ' the confirmation.
                cmdGrabar_Click(sender, e)
            Case Keys.Escape
                cmdSalir_Click(sender, e)
        End Select
    End Sub
End Class
