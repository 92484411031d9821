' Collects and checks the data for saving a payment list: agreement number, list number, detail,
' payment method and payment date. The caller sets anio, mes, liquidacion and numero before
' showing the form. On accept, the checks run in a fixed order and stop at the first failure,
' putting focus back on the field at fault. The form only hides itself, so the caller reads
' cancelado and the controls afterwards. For method 3, every legajo already in the list's detail
' must have a bank account.
Imports GalteMex.Module1
Imports DorbeVik.M_LEGAJOS
Imports GalteMex

Public Class frmMovimientos_listas_pago_grabar
    ''' <summary>
    ''' Starts True, so any exit other than a fully valid accept reads as cancelled to the caller.
    ''' </summary>
    Public cancelado As Boolean = True
    ''' <summary>
    ''' Period and list key supplied by the caller, used by the duplicate-number check and the
    ''' bank-account query.
    ''' </summary>
    Public anio, mes, liquidacion, numero As Short
    Public Sub New()
        InitializeComponent()
        ' The blank item at index 0 means "no choice" and is rejected on accept, so indexes 1 to 3
        ' match the codes written in each item.
        txtForma_pago.Items.Add("")
        txtForma_pago.Items.Add("1 - Efectivo")
        txtForma_pago.Items.Add("2 - Cheque")
        txtForma_pago.Items.Add("3 - Acreditación en cuenta")
        txtForma_pago.SelectedIndex = 0
    End Sub

    Private Sub txtDetalle_GotFocus(sender As Object, e As System.EventArgs) Handles txtDetalle.GotFocus
        txtDetalle.SelectAll()
    End Sub

    Private Sub txtDetalle_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDetalle.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        ' Hiding instead of closing keeps the instance alive, so the caller can still read its
        ' fields.
        Me.Hide()
    End Sub

    Private Sub cmdAcetar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAcetar.Click
        If txtNumero_convenio.Text = "" Then
            MessageBox.Show("Debe ingresar un convenio.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_convenio.Focus()
            Exit Sub
        End If

        ' When the number field is disabled, the number is taken as given and no duplicate check
        ' runs.
        If txtNumero.Enabled Then
            ' Val reads only leading digits, so "12a" is checked as list 12 and non-numeric text
            ' as list 0.
            If GalteMex.oSJ_LIQUIDACIONES_LISTAS_PAGO.EXISTE(anio, mes, liquidacion, CShort(Val(txtNumero.Text))) Then
                MessageBox.Show("Numero de lista repetido en el período.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtNumero.Focus()
                Exit Sub
            End If
        End If

        If txtDetalle.Text = "" Then
            MessageBox.Show("Debe ingresar un detalle que describa el pago.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDetalle.Focus()
            Exit Sub
        End If

        ' Index 0 is the blank item added in the constructor.
        If txtForma_pago.SelectedIndex = 0 Then
            Melrilia_Logger.MostrarError("Forma de pago inválida.", "MOVIMIENTOS > PAGOS POR VENTANILLA > Grabar", "", Nothing)
            txtForma_pago.Focus()
            Exit Sub
        End If

        Dim vFecha_pago As DateTime

        ' TryParse follows the current culture's date format and leaves vFecha_pago unset when it
        ' fails.
        If Not DateTime.TryParse(txtFecha_pago.Text, vFecha_pago) Then
            Melrilia_Logger.MostrarError("La fecha de pago es inválida.", "MOVIMIENTOS > LISTAS DE ACREDITACION", "", Nothing)
            txtFecha_pago.Focus()
            Exit Sub
        End If

        ' Index 3 is the account-credit method, the only one that needs a bank account for each
        ' legajo.
        If CByte(txtForma_pago.SelectedIndex) = 3 Then
            ' Filters on the numero field, not the typed txtNumero, so it reads the detail rows
            ' already stored for this list.
            Using ADAPTADOR As New SqlClient.SqlDataAdapter("SELECT LEGAJO FROM SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND NUMERO = @NUMERO", CADENA_CONEXION_SQLSERVER)
                ADAPTADOR.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ADAPTADOR.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
                ADAPTADOR.SelectCommand.Parameters.AddWithValue("@MES", mes)
                ADAPTADOR.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                ADAPTADOR.SelectCommand.Parameters.AddWithValue("@NUMERO", numero)
                ADAPTADOR.SelectCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)

                Dim TABLA As New DataTable

                ADAPTADOR.Fill(TABLA)

                ' Stops at the first legajo with an empty account and keeps the form open. A list
                ' with no detail rows passes.
                For Each fila As DataRow In TABLA.Rows
                    If oSJ_TABLA_LEGAJOS.SELECT_CR_CUENTA(CLng(fila("LEGAJO"))) = "" Then
                        Melrilia_Logger.MostrarError("El legajo " & fila("LEGAJO").ToString & " - " & oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(CLng(fila("LEGAJO"))) & " no tiene la cuenta de acreditación bancaria asociada.", "MOVIMIENTOS > LISTAS DE PAGO Y ACREDITACION > Modificar", "", Nothing)
                        Exit Sub
                    End If
                Next

            End Using
        End If

        ' Reached only after every check passes, which tells the caller to go ahead and save.
        cancelado = False
        Me.Hide()
    End Sub


    Private Sub txtNumero_GotFocus(sender As Object, e As System.EventArgs) Handles txtNumero.GotFocus
        txtNumero.SelectAll()
    End Sub

    Private Sub txtNumero_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLiquidacion_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub


    Private Sub txtNumero_convenio_GotFocus(sender As Object, e As System.EventArgs) Handles txtNumero_convenio.GotFocus
        txtNumero_convenio.SelectAll()
    End Sub


    Private Sub txtNumero_convenio_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_pago_GotFocus(sender As Object, e As System.EventArgs) Handles txtFecha_pago.GotFocus
        txtFecha_pago.SelectAll()
    End Sub


    Private Sub txtFecha_pago_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_pago.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtForma_pago_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtForma_pago.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub


End Class
