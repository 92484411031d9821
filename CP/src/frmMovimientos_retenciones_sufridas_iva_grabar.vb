' Dialog for entering or editing one IVA retention suffered. When PARAMETRO_REGISTRO is nonzero,
' Load fills the text boxes from the matching row of LI_RETENCIONES_SUFRIDAS_IVA, filtered also by
' the module-level REGISTRO_CUIT; when it is zero the fields start empty. Grabar checks the fields
' in a fixed order and stops at the first failure, showing a message and focusing the bad field;
' only when every check passes does it clear CANCELADO. Both buttons hide the form instead of
' closing it, so its text boxes and CANCELADO stay readable by whoever showed it. The KeyPress
' handlers pass each typed key to KeyPressed with the kind of input the field accepts.
Imports System.Data.SqlClient
Imports GalteMex
Imports Melrilia_Logger

Public Class frmMovimientos_retenciones_sufridas_iva_grabar

    Public signo As Integer
    ''' <summary>
    ''' Zero means a new record; any other value is the REGISTRO key loaded on open, and it also
    ''' turns off the duplicate-certificate check in Grabar.
    ''' </summary>
    Public PARAMETRO_REGISTRO As Integer = 0
    ''' <summary>
    ''' Starts True, so any way of leaving the form other than a fully validated Grabar reports it
    ''' as cancelled.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Private Sub frmMovimientos_retenciones_sufridas_iva_grabar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If PARAMETRO_REGISTRO <> 0 Then
            Using oCONEXION_SQLSERVER As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                oCONEXION_SQLSERVER.Open()
                Using oCONSULTA_SQLSERVER As New SqlCommand("SELECT * FROM LI_RETENCIONES_SUFRIDAS_IVA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", oCONEXION_SQLSERVER)
                    oCONSULTA_SQLSERVER.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
                    oCONSULTA_SQLSERVER.Parameters.AddWithValue("@REGISTRO", PARAMETRO_REGISTRO)
                    Dim oREADER_SQLSERVER As SqlDataReader = oCONSULTA_SQLSERVER.ExecuteReader
                    If oREADER_SQLSERVER.Read() Then
                        ' The loaded values are put back into the same display formats the user
                        ' types, so Grabar can parse them again unchanged.
                        txtFecha.Text = Format(oREADER_SQLSERVER("FECHA"), "dd/MM/yyyy")
                        txtNumero_documento.Text = oREADER_SQLSERVER("NUMERO_DOCUMENTO").ToString
                        txtNumero_certificado.Text = oREADER_SQLSERVER("NUMERO_CERTIFICADO").ToString
                        ' Shows the stored amount with thousands separators and two decimals, e.g.
                        ' 1234.5 becomes "1,234.50".
                        txtImporte.Text = Format(oREADER_SQLSERVER("IMPORTE"), "###,###,##0.00")
                        txtCodigo_regimen.Text = oREADER_SQLSERVER("CODIGO_REGIMEN").ToString
                    Else
                        ' A missing record leaves every field empty and does not close the form.
                        MessageBox.Show("El registro no existe.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    oREADER_SQLSERVER.Close()
                End Using
            End Using
        End If
    End Sub

    Private Sub txtCodigo_regimen_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtImporte_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtNumero_certificado_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_certificado.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    ''' <summary>
    ''' Checks run in order: date, document not empty, valid CUIT, amount, certificate number,
    ''' regime code, period, then duplicate certificate.
    ''' </summary>
    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        'verifica fecha
        Dim f As Date
        If Not Date.TryParse(txtFecha.Text, f) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha.Focus()
            Exit Sub
        End If
        'verifica numero documento
        If txtNumero_documento.Text = "" Then
            MessageBox.Show("Número de documento inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_documento.Focus()
            Exit Sub
        End If
        ' Runs only after the empty check, so CUITL_VALIDO always gets some text.
        If Not CUITL_VALIDO(txtNumero_documento.Text) Then
            MessageBox.Show("CUIT inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_documento.Focus()
            Exit Sub
        End If
        'verifica Importe
        Dim i As Decimal
        If Not Decimal.TryParse(txtImporte.Text, i) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtImporte.Focus()
            Exit Sub
        End If
        'verifica numero de certificado
        Dim n As Int64
        ' The certificate must parse as a 64-bit integer; a number too large for Int64 is rejected
        ' here.
        If Not Int64.TryParse(txtNumero_certificado.Text, n) Then
            MessageBox.Show("Número de certificado inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_certificado.Focus()
            Exit Sub
        End If
        'verifica codigo de régimen
        Dim cr As Int16
        ' An empty or non-numeric regime code fails to parse, which is why the message asks for it
        ' to be given.
        If Not Int16.TryParse(txtCodigo_regimen.Text, cr) Then
            MessageBox.Show("Debe indiciar él código de régimen.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_regimen.Focus()
            Exit Sub
        End If
        'verifica fecha no sea anterior al periodo activado
        If Format(f, "yyyyMM") < Format(LI_ANIO_ACTIVADO, "0000") & Format(LI_MES_ACTIVADO, "00") Then
            MessageBox.Show("La fecha es anterior al período activo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha.Focus()
            Exit Sub
        End If
        If Format(f.Year, "0000") & Format(f.Month, "00") < Format(LI_ANIO_ACTIVADO, "0000") & Format(LI_MES_ACTIVADO, "00") Then
            MostrarError("La fecha de retención no puede ser anterior al período activo.", "MOVIMIENTOS > RETENCIONES SUFRIDAS DE IVA > Grabar", "", Nothing)
            txtFecha.Focus()
            Exit Sub
        End If
        'verifica existencia de nro. de certificado
        If PARAMETRO_REGISTRO = 0 Then
            ' Runs only for new records; it looks up the certificate by document, the active year
            ' and month (not the entered date's) and the certificate text.
            If oLI_RETENCIONES_SUFRIDAS_IVA.EXISTE(txtNumero_documento.Text, LI_ANIO_ACTIVADO, LI_MES_ACTIVADO, txtNumero_certificado.Text) Then
                MostrarError("Número de certificado de retención existente.", "MOVIMIENTOS > RETENCIONES SUFRIDAS DE IVA > Grabar", "", Nothing)
                txtNumero_certificado.Focus()
                Exit Sub
            End If
        End If
        ' Reached only after every check passes; hiding keeps the validated values in the
        ' controls.
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub txtImporte_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImporte.LostFocus
        Dim i As Decimal
        If Decimal.TryParse(txtImporte.Text, i) Then
            ' Reformats only text that parses, e.g. "1234.5" becomes "1,234.50"; unparseable text
            ' is left for Grabar to reject.
            txtImporte.Text = Format(i, "#,###,###,##0.00")
        End If
    End Sub

    ''' <summary>
    ''' Copies the picked date into the text box in the same dd/MM/yyyy form Grabar parses, then
    ''' sends Tab from the date box to move focus on to the next control.
    ''' </summary>
    Private Sub dtpFecha_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFecha.CloseUp
        txtFecha.Text = Format(dtpFecha.Value, "dd/MM/yyyy")
        txtFecha.Focus()
        SendKeys.Send("{TAB}")
    End Sub

    ''' <summary>
    ''' Selecting all lets typing replace the whole value.
    ''' </summary>
    Private Sub txtFecha_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFecha.GotFocus
        txtFecha.SelectAll()
    End Sub

    Private Sub txtFecha_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtNumero_documento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero_documento.GotFocus
        txtNumero_documento.SelectAll()
    End Sub

    Private Sub txtNumero_documento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_regimen_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo_regimen.GotFocus
        txtCodigo_regimen.SelectAll()
    End Sub

    Private Sub txtCodigo_regimen_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_regimen.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
End Class
