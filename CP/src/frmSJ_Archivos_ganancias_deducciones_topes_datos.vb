' Edits the six deduction ceilings stored for one period in SJ_GANANCIAS_TOPES_DEDUCCIONES. On
' load it reads the row whose PERIODO matches parametro_mes into six text boxes. On save it checks
' permission and that each box is numeric. It then inserts or updates that period through
' oSJ_GANANCIAS_TOPES_DEDUCCIONES inside one transaction. The caller must set parametro_mes before
' showing the form, and reads cancelado after the form hides itself.
Imports System.Data.SqlClient
Imports GalteMex
Imports TellaNo

Public Class frmSJ_Archivos_ganancias_deducciones_topes_datos
    ''' <summary>
    ''' Starts True, so closing the window without a completed save still reads as cancelled; only a
    ''' finished save sets it False.
    ''' </summary>
    Public cancelado As Boolean = True

    Public parametro_tabla As Short
    ''' <summary>
    ''' Period key for both loading and saving. Load replaces Nothing with an empty string, but save
    ''' passes it to EXISTE, INSERT and UPDATE unchanged.
    ''' </summary>
    Public parametro_mes As String

    ''' <summary>
    ''' F12 runs the same save path as the button, including the permission check and validation.
    ''' </summary>
    Private Sub frmSJ_Archivos_ganancias_deducciones_topes_datos_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F12 Then cmdGrabar_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Reads at most one row. If the period has no row yet, the boxes keep their designer values,
    ''' and the first save inserts instead of updating.
    ''' </summary>
    Private Sub frmArchivosGananciasDeduccionesPersonales2_Load(sender As Object, e As EventArgs) Handles Me.Load
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cms As New SqlCommand("SELECT * FROM SJ_GANANCIAS_TOPES_DEDUCCIONES WHERE PERIODO = @periodo", cn)
                cms.Parameters.AddWithValue("@periodo", If(parametro_mes, ""))
                Dim dr As SqlDataReader = cms.ExecuteReader

                If dr.Read() Then
                    ' CDec on a NULL column throws, so all six columns must hold values for the
                    ' load to succeed.
                    txtCuotas_medicas.Text = Format(CDec(dr("cuotas_medicas")), "")
                    txtDonaciones.Text = Format(CDec(dr("donaciones")), "")
                    txtSeguro_vida.Text = Format(CDec(dr("seguro_vida")), "")
                    txtGastos_sepelio.Text = Format(CDec(dr("gastos_sepelio")), "")
                    txtIntereses_hipotecarios.Text = Format(CDec(dr("intereses_hipotecarios")), "")
                    txtPersonal_domestico.Text = Format(CDec(dr("personal_domestico")), "")
                End If

                dr.Close()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The permission check runs before any validation; when it returns False, nothing is validated
    ''' or written.
    ''' </summary>
    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "GANANCIAS - DEDUCCIONES GENERALES TOPES") = False Then
            Exit Sub
        End If

        ' The boxes are checked in screen order. The first non-numeric one gets focus and ends the
        ' save, so one click reports at most one error. Text that passes IsNumeric is later
        ' converted with CDec under the same culture.
        If Not IsNumeric(txtCuotas_medicas.Text) Then
            MessageBox.Show("Porcentaje incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCuotas_medicas.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtDonaciones.Text) Then
            MessageBox.Show("Porcentaje incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDonaciones.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtSeguro_vida.Text) Then
            MessageBox.Show("Monto incorrecto del tope de seguro de vida.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSeguro_vida.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtGastos_sepelio.Text) Then
            MessageBox.Show("Monto incorrecto del tope de gastos de sepelio.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtGastos_sepelio.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtIntereses_hipotecarios.Text) Then
            MessageBox.Show("Monto incorrecto del tope de intereses hipotecarios.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtIntereses_hipotecarios.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtPersonal_domestico.Text) Then
            MessageBox.Show("Monto incorrecto del tope de personal doméstico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPersonal_domestico.Focus()
            Exit Sub
        End If

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' The insert or update receives this transaction, and nothing is kept unless Commit is
            ' reached.
            Dim t As SqlTransaction = cn.BeginTransaction

            ' Existence of the period picks the statement. For example, the first save for a
            ' period inserts a row, and every later save for that same period updates it.
            If oSJ_GANANCIAS_TOPES_DEDUCCIONES.EXISTE(parametro_mes) = False Then
                oSJ_GANANCIAS_TOPES_DEDUCCIONES.INSERT(t, parametro_mes, CDec(txtCuotas_medicas.Text), CDec(txtDonaciones.Text), CDec(txtSeguro_vida.Text), CDec(txtGastos_sepelio.Text), CDec(txtIntereses_hipotecarios.Text), CDec(txtPersonal_domestico.Text))
            Else
                oSJ_GANANCIAS_TOPES_DEDUCCIONES.UPDATE(t, parametro_mes, CDec(txtCuotas_medicas.Text), CDec(txtDonaciones.Text), CDec(txtSeguro_vida.Text), CDec(txtGastos_sepelio.Text), CDec(txtIntereses_hipotecarios.Text), CDec(txtPersonal_domestico.Text))
            End If

            ' If INSERT or UPDATE throws, Commit is skipped and disposing the connection discards
            ' the uncommitted transaction. The success message and flag change after it are then
            ' skipped too.
            t.Commit()
        End Using

        MessageBox.Show("Registro grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' The form hides rather than closes, so the caller can still read cancelado and the form's
        ' fields after ShowDialog returns.
        Me.cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Me.cancelado = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Selecting all on focus lets a typed value replace the existing one instead of being appended
    ''' to it.
    ''' </summary>
    Private Sub txtCuotas_medicas_GotFocus(sender As Object, e As EventArgs) Handles txtCuotas_medicas.GotFocus
        txtCuotas_medicas.SelectAll()
    End Sub

    Private Sub txtDonaciones_GotFocus(sender As Object, e As EventArgs) Handles txtDonaciones.GotFocus
        txtDonaciones.SelectAll()
    End Sub

    Private Sub txtGastos_sepelio_GotFocus(sender As Object, e As EventArgs) Handles txtGastos_sepelio.GotFocus
        txtGastos_sepelio.SelectAll()
    End Sub

    Private Sub txtIntereses_hipotecarios_GotFocus(sender As Object, e As EventArgs) Handles txtIntereses_hipotecarios.GotFocus
        txtIntereses_hipotecarios.SelectAll()
    End Sub

    Private Sub txtPersonal_domestico_GotFocus(sender As Object, e As EventArgs) Handles txtPersonal_domestico.GotFocus
        txtPersonal_domestico.SelectAll()
    End Sub

    Private Sub txtSeguro_vida_GotFocus(sender As Object, e As EventArgs) Handles txtSeguro_vida.GotFocus
        txtSeguro_vida.SelectAll()
    End Sub

    ''' <summary>
    ''' All six boxes pass their keystrokes to KeyPressed with KeyPressedEnum.Dec. The IsNumeric
    ''' checks in cmdGrabar_Click still guard the values before anything is saved.
    ''' </summary>
    Private Sub txtCuotas_medicas_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCuotas_medicas.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtDonaciones_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDonaciones.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtGastos_sepelio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtGastos_sepelio.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtIntereses_hipotecarios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIntereses_hipotecarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtPersonal_domestico_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPersonal_domestico.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtSeguro_vida_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSeguro_vida.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
End Class
