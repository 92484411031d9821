' Edits the personal-deduction amounts for one period, given by parametro_mes. Load reads that
' period's row and shows six amounts with two decimals. Saving, by button or F12, checks the
' user's permission and validates each box, then inserts or updates the row inside one
' transaction. Both the save and cancel paths hide the form instead of closing it, so the caller
' can read cancelado afterwards, and parametro_mes must be set before the form loads.
Imports System.Data.SqlClient
Imports GalteMex
Imports TellaNo
Public Class frmSJ_Archivos_ganancias_deducciones_personales_datos

    ''' <summary>
    ''' Starts True, so any exit other than a completed save reads as cancelled; only
    ''' cmdGrabar_Click sets it to False.
    ''' </summary>
    Public cancelado As Boolean = True
    ''' <summary>
    ''' Period key used both to filter the load query and to pick the row to insert or update; a
    ''' Nothing value is sent to the query as an empty string.
    ''' </summary>
    Public parametro_mes As String

    Private Sub frmSJ_Archivos_ganancias_deducciones_personales_datos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F12 goes through the full save path, including the permission and validation checks.
        If e.KeyCode = Keys.F12 Then cmdGrabar_Click(sender, e)
    End Sub

    Private Sub frmArchivosGananciasDeduccionesPersonales2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnx.Open()
            Using cmd As New SqlCommand("SELECT * FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @periodo", cnx)
                cmd.Parameters.AddWithValue("@periodo", If(parametro_mes, ""))
                Dim reader As SqlDataReader = cmd.ExecuteReader()
                ' Only the first matching row is read; with no row, the boxes keep their designer
                ' values. Each amount is shown as, for example, 1234.5 -> "1234.50".
                If reader.Read Then
                    txtMinimo.Text = Format(CDec(reader("minimo")), "0.00")
                    txtConyuge.Text = Format(CDec(reader("conyuge")), "0.00")
                    txtHijo.Text = Format(CDec(reader("hijo")), "0.00")
                    ' hijo_incapacitado is the only column checked for DBNull here; when it is
                    ' null the box is left unchanged.
                    If Not IsDBNull(reader("hijo_incapacitado")) Then txtHijo_incapacitado.Text = Format(CDec(reader("hijo_incapacitado")), "0.00")
                    txtFamiliar.Text = Format(CDec(reader("familiar")), "0.00")
                    txtEspecial.Text = Format(CDec(reader("especial")), "0.00")
                End If
                reader.Close()
            End Using
        End Using

    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        ' Without add permission the save stops here before any validation or database work.
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "GANANCIAS - DEDUCCIONES PERSONALES") = False Then Exit Sub

        ' The checks run in box order, and the first non-numeric box takes focus and ends the
        ' save, so nothing is written until all six pass.
        If IsNumeric(txtMinimo.Text) = False Then
            MessageBox.Show("Monto inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtMinimo.Focus()
            Exit Sub
        End If

        If IsNumeric(txtConyuge.Text) = False Then
            MessageBox.Show("Monto inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtConyuge.Focus()
            Exit Sub
        End If

        If IsNumeric(txtHijo.Text) = False Then
            MessageBox.Show("Monto inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtHijo.Focus()
            Exit Sub
        End If

        If IsNumeric(txtHijo_incapacitado.Text) = False Then
            MessageBox.Show("Monto inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtHijo_incapacitado.Focus()
            Exit Sub
        End If

        If IsNumeric(txtFamiliar.Text) = False Then
            MessageBox.Show("Monto inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFamiliar.Focus()
            Exit Sub
        End If

        If IsNumeric(txtEspecial.Text) = False Then
            MessageBox.Show("Monto inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtEspecial.Focus()
            Exit Sub
        End If

        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnx.Open()

            ' The transaction is passed to INSERT and UPDATE but not to EXISTE. If either write
            ' throws, Commit is never reached.
            Dim tx As SqlTransaction = cnx.BeginTransaction()

            ' Decides between insert and update by whether a row for this period already exists.
            If oSJ_GANANCIAS_DEDUCCIONES.EXISTE(parametro_mes) = False Then
                oSJ_GANANCIAS_DEDUCCIONES.INSERT(tx, parametro_mes, CDec(txtMinimo.Text), CDec(txtConyuge.Text), CDec(txtHijo.Text), CDec(txtHijo_incapacitado.Text), CDec(txtFamiliar.Text), CDec(txtEspecial.Text))
            Else
                oSJ_GANANCIAS_DEDUCCIONES.UPDATE(tx, parametro_mes, CDec(txtMinimo.Text), CDec(txtConyuge.Text), CDec(txtHijo.Text), CDec(txtHijo_incapacitado.Text), CDec(txtFamiliar.Text), CDec(txtEspecial.Text))
            End If

            tx.Commit()

        End Using

        MessageBox.Show("Registro grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' Hide keeps the instance alive so the caller can still read cancelado after the dialog
        ' returns.
        cancelado = False
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Selecting all on focus makes typing replace the whole amount.
    ''' </summary>
    Private Sub txtEspecial_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEspecial.GotFocus
        txtEspecial.SelectAll()
    End Sub

    Private Sub txtFamiliar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFamiliar.GotFocus
        txtFamiliar.SelectAll()
    End Sub

    Private Sub txtHijo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHijo.GotFocus
        txtHijo.SelectAll()
    End Sub

    Private Sub txtMinimo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMinimo.GotFocus
        txtMinimo.SelectAll()
    End Sub

    Private Sub txtConyuge_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtConyuge.KeyPress
        ' Each keystroke goes to the shared KeyPressed helper in decimal mode.
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtEspecial_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEspecial.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtFamiliar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFamiliar.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtHijo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHijo.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtMinimo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMinimo.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Resets the flag explicitly because an earlier save on the same reused instance may have
        ' set it to False.
        cancelado = True
        Me.Hide()
    End Sub
End Class
