' Captures one purchase-invoice concept line: a concept code, an IVA percentage type, a
' fiscal-credit type, and the gravado, exento, no gravado, IVA, IVA computable and total amounts.
' The constructor binds the two combo boxes to lookup tables and loads the automatic-IVA mode.
' Each amount box reformats itself on LostFocus and, when needed, calls TOTALIZA. TOTALIZA derives
' the missing amounts from the selected percentage and rewrites every amount box. Any change to
' the IVA text is copied into IVA computable through TextChanged. Aceptar validates everything,
' clears CANCELADO and hides the form, while Cancelar sets CANCELADO and hides it, so the controls
' stay readable after either one.
Imports System.Data.SqlClient
Imports GalteMex.Module1
Imports GalteMex
Imports GalteMex.mLI_TIPOS
Imports Melrilia_Logger.Module1

Public Class frmLI_Movimientos_compras_facturas_grabar_concepto_A
    ''' <summary>
    ''' Starts True, so any way of leaving the form other than a successful cmdAceptar_Click reads
    ''' as cancelled. Only that method sets it to False.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Chooses the TOTALIZA branch. When True, IVA or gravado is derived from the percentage; when
    ''' False, the typed amounts are only summed into the total. F2 in the KeyDown handler flips it.
    ''' </summary>
    Private CALCULO_IVA_AUTOMATICO As Boolean

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Using DA As New SqlClient.SqlDataAdapter("SELECT * FROM LI_TIPOS_PORCENTAJE_IVA ORDER BY TIPO", CADENA_CONEXION_SQLSERVER)
            Dim DT As New DataTable
            DA.Fill(DT)
            txtTipo_porcentaje_iva.DisplayMember = "DESCRIPCION"
            txtTipo_porcentaje_iva.ValueMember = "TIPO"
            txtTipo_porcentaje_iva.DataSource = DT
            ' Leaving no row selected keeps SelectedValue at Nothing. TOTALIZA then exits early,
            ' cmdAceptar_Click insists on a choice, and txtCodigo_LostFocus is free to fill in the
            ' concept's default.
            txtTipo_porcentaje_iva.SelectedIndex = -1
        End Using
        Using DA As New SqlClient.SqlDataAdapter("SELECT * FROM LI_TIPOS_CREDITO_FISCAL_IVA ORDER BY TIPO", CADENA_CONEXION_SQLSERVER)
            Dim DT As New DataTable
            DA.Fill(DT)
            txtTipo_credito_fiscal_iva.DisplayMember = "DESCRIPCION"
            txtTipo_credito_fiscal_iva.ValueMember = "TIPO"
            txtTipo_credito_fiscal_iva.DataSource = DT
            ' SelectedIndex -1 is what cmdAceptar_Click tests to demand a fiscal-credit type, and
            ' it lets txtCodigo_LostFocus supply the concept's default.
            txtTipo_credito_fiscal_iva.SelectedIndex = -1
        End Using

        ' The initial mode comes from a stored parameter. Pressing F2 changes only this field, for
        ' as long as this form instance lives.
        CALCULO_IVA_AUTOMATICO = oPARAMETROS.SELECT_LI_CALCULO_IVA_VENTAS_AUTOMATICO()
        If CALCULO_IVA_AUTOMATICO = True Then
            ModoAutomaticoToolStripStatusLabel2.Text = "ACTIVADO"
        Else
            ModoAutomaticoToolStripStatusLabel2.Text = "DESACTIVADO"
        End If

        ' Zeros let every amount box parse from the start, so the all-fields-parse checks in
        ' TOTALIZA and the LostFocus handlers can pass on the first edit. Setting txtImporte_iva
        ' also raises its TextChanged, which writes 0.00 into txtImporte_iva_computable.
        txtImporte_gravado.Text = Format(0, "###,###,##0.00")
        txtImporte_exento.Text = Format(0, "###,###,##0.00")
        txtImporte_no_gravado.Text = Format(0, "###,###,##0.00")
        txtImporte_iva.Text = Format(0, "###,###,##0.00")
        txtImporte_total.Text = Format(0, "###,###,##0.00")

    End Sub


    ''' <summary>
    ''' F12 runs the same validation as the Aceptar button. F2 only flips the mode and updates the
    ''' status label; nothing is recalculated until TOTALIZA runs again.
    ''' </summary>
    Private Sub frmLI_Movimientos_compras_facturas_grabar_concepto_A_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        ElseIf e.KeyCode = Keys.F2 Then
            CALCULO_IVA_AUTOMATICO = Not (CALCULO_IVA_AUTOMATICO)
            If CALCULO_IVA_AUTOMATICO = True Then
                ModoAutomaticoToolStripStatusLabel2.Text = "ACTIVADO"
            Else
                ModoAutomaticoToolStripStatusLabel2.Text = "DESACTIVADO"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Selecting the whole formatted value means typing replaces it instead of appending to it.
    ''' </summary>
    Private Sub txtImporte_gravado_GotFocus(sender As Object, e As EventArgs) Handles txtImporte_gravado.GotFocus
        txtImporte_gravado.SelectAll()
    End Sub
    Private Sub txtImporte_no_gravado_GotFocus(sender As Object, e As EventArgs) Handles txtImporte_no_gravado.GotFocus
        txtImporte_no_gravado.SelectAll()
    End Sub

    Private Sub txtImporte_exento_GotFocus(sender As Object, e As EventArgs) Handles txtImporte_exento.GotFocus
        txtImporte_exento.SelectAll()
    End Sub
    Private Sub txtImporte_total_GotFocus(sender As Object, e As EventArgs) Handles txtImporte_total.GotFocus
        txtImporte_total.SelectAll()
    End Sub
    ''' <summary>
    ''' Keystroke filtering is delegated to the shared KeyPressed helper in decimal mode, the same
    ''' as for the other amount boxes.
    ''' </summary>
    Private Sub txtImporte_gravado_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte_gravado.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub txtImporte_no_gravado_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte_no_gravado.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub txtImporte_exento_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte_exento.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)

    End Sub
    ''' <summary>
    ''' Reformats the gravado amount and recalculates only when the four parts no longer add up to
    ''' the total. With a hypothetical 21 percent rate, typing 100 with everything else at 0 gives a
    ''' mismatch, so TOTALIZA sets IVA to 21.00 and the total to 121.00. Text that does not parse is
    ''' left as typed and caught later by cmdAceptar_Click.
    ''' </summary>
    Private Sub txtImporte_gravado_LostFocus(sender As Object, e As EventArgs) Handles txtImporte_gravado.LostFocus
        Dim IMPORTE_GRAVADO As Decimal
        Dim IMPORTE_EXENTO As Decimal
        Dim IMPORTE_NO_GRAVADO As Decimal
        Dim IMPORTE_IVA As Decimal
        Dim IMPORTE_TOTAL As Decimal

        If Decimal.TryParse(txtImporte_gravado.Text, IMPORTE_GRAVADO) Then
            txtImporte_gravado.Text = Format(IMPORTE_GRAVADO, "###,###,##0.00")
            If Decimal.TryParse(txtImporte_exento.Text, IMPORTE_EXENTO) = True AndAlso
                Decimal.TryParse(txtImporte_no_gravado.Text, IMPORTE_NO_GRAVADO) = True AndAlso
                Decimal.TryParse(txtImporte_iva.Text, IMPORTE_IVA) = True AndAlso
                Decimal.TryParse(txtImporte_total.Text, IMPORTE_TOTAL) = True Then
                ' This sum check avoids rewriting the boxes when focus merely passes through a
                ' field whose value is still consistent.
                If IMPORTE_TOTAL <> IMPORTE_GRAVADO + IMPORTE_EXENTO + IMPORTE_NO_GRAVADO + IMPORTE_IVA Then
                    TOTALIZA("IMPORTE GRAVADO")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike gravado, IVA and total, this handler calls TOTALIZA on every successful parse,
    ''' without a sum check.
    ''' </summary>
    Private Sub txtImporte_no_gravado_LostFocus(sender As Object, e As EventArgs) Handles txtImporte_no_gravado.LostFocus
        Dim IMPORTE_NO_GRAVADO As Decimal
        If Decimal.TryParse(txtImporte_no_gravado.Text, IMPORTE_NO_GRAVADO) Then
            txtImporte_no_gravado.Text = Format(IMPORTE_NO_GRAVADO, "###,###,##0.00")
            TOTALIZA("IMPORTE NO GRAVADO")
        End If
    End Sub

    Private Sub txtImporte_exento_LostFocus(sender As Object, e As EventArgs) Handles txtImporte_exento.LostFocus
        Dim IMPORTE_EXENTO As Decimal
        If Decimal.TryParse(txtImporte_exento.Text, IMPORTE_EXENTO) Then
            txtImporte_exento.Text = Format(IMPORTE_EXENTO, "###,###,##0.00")
            TOTALIZA("IMPORTE EXENTO")
        End If

    End Sub
    Private Sub txtImporte_total_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte_total.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    ''' <summary>
    ''' An edited total is split backwards into gravado and IVA by the "IMPORTE TOTAL" branch of
    ''' TOTALIZA, but only when it disagrees with the current sum of the parts.
    ''' </summary>
    Private Sub txtImporte_total_LostFocus(sender As Object, e As EventArgs) Handles txtImporte_total.LostFocus
        Dim IMPORTE_GRAVADO As Decimal
        Dim IMPORTE_EXENTO As Decimal
        Dim IMPORTE_NO_GRAVADO As Decimal
        Dim IMPORTE_IVA As Decimal
        Dim IMPORTE_TOTAL As Decimal
        If Decimal.TryParse(txtImporte_total.Text, IMPORTE_TOTAL) Then
            txtImporte_total.Text = Format(IMPORTE_TOTAL, "###,###,##0.00")
            If Decimal.TryParse(txtImporte_gravado.Text, IMPORTE_GRAVADO) = True AndAlso
                Decimal.TryParse(txtImporte_exento.Text, IMPORTE_EXENTO) = True AndAlso
                Decimal.TryParse(txtImporte_no_gravado.Text, IMPORTE_NO_GRAVADO) = True AndAlso
                Decimal.TryParse(txtImporte_iva.Text, IMPORTE_IVA) = True Then
                If IMPORTE_TOTAL <> IMPORTE_GRAVADO + IMPORTE_EXENTO + IMPORTE_NO_GRAVADO + IMPORTE_IVA Then
                    TOTALIZA("IMPORTE TOTAL")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order, and the first failure shows a message, focuses the offending
    ''' control and stops. Because every amount has parsed by the time the later Decimal.Parse calls
    ''' run, those calls cannot throw.
    ''' </summary>
    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Dim IMPORTE As Decimal
        If txtTipo_porcentaje_iva.SelectedValue Is Nothing Then
            MessageBox.Show("Seleccione el porcentaje de iva.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtTipo_porcentaje_iva.Focus()
            Exit Sub
        End If

        If Decimal.TryParse(txtImporte_gravado.Text, IMPORTE) = False Then
            MessageBox.Show("Importe gravado inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtImporte_gravado.Focus()
            Exit Sub
        End If

        If Decimal.TryParse(txtImporte_exento.Text, IMPORTE) = False Then
            MessageBox.Show("Importe exento inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtImporte_exento.Focus()
            Exit Sub
        End If

        If Decimal.TryParse(txtImporte_no_gravado.Text, IMPORTE) = False Then
            MessageBox.Show("Importe no gravado inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtImporte_no_gravado.Focus()
            Exit Sub
        End If

        If Decimal.TryParse(txtImporte_iva.Text, IMPORTE) = False Then
            MessageBox.Show("Importe IVA inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtImporte_iva.Focus()
            Exit Sub
        End If
        If Decimal.TryParse(txtImporte_iva_computable.Text, IMPORTE) = False Then
            MessageBox.Show("Importe IVA Computable inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtImporte_iva_computable.Focus()
            Exit Sub
        End If

        If Decimal.TryParse(txtImporte_total.Text, IMPORTE) = False Then
            MessageBox.Show("Importe total.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtImporte_total.Focus()
            Exit Sub
        End If

        ' An Exento or No_gravado percentage type is rejected while the gravado amount is nonzero,
        ' so a zero-rate line cannot carry taxable base.
        If (CByte(txtTipo_porcentaje_iva.SelectedValue) = LI_TiposPorcentajeIVAENUM.Exento Or
            CByte(txtTipo_porcentaje_iva.SelectedValue) = LI_TiposPorcentajeIVAENUM.No_gravado) And Decimal.Parse(txtImporte_gravado.Text) <> 0 Then
            MostrarError("Para ventas exentas no ingrese importes gravados.",
                         "Concepto de venta.",
                         "Cambie el porcentaje de IVA o ingrese cero en el importe gravado.",
                         Nothing)

            txtImporte_gravado.Focus()
            Exit Sub


        End If

        If txtTipo_credito_fiscal_iva.SelectedIndex < 0 Then
            MostrarError("Indique el tipo de crédito fiscal.", "MOVIMIENTOS > COMPRAS > GRABAR CONCEPTO", "", Nothing)
            txtTipo_credito_fiscal_iva.Focus()
            Exit Sub
        End If

        ' When the active period's flag is False, IVA and IVA computable are expected to match. A
        ' difference asks for confirmation with No as the default button, and No returns focus to
        ' IVA computable.
        If oLI_PERIODOS.SELECT_NO_CALCULAR_IVA_COMPUTABLE(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) = False Then
            If Decimal.Parse(txtImporte_iva.Text) <> Decimal.Parse(txtImporte_iva_computable.Text) Then
                If MostrarPregunta("Los importes de IVA e IVA Computable son diferentes." & vbCrLf & vbCrLf & "Ignorar y continuar?", "", MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                    txtImporte_iva_computable.Focus()
                    Exit Sub
                End If
            End If
        End If

        ' Hiding rather than closing keeps the form and its controls alive, so the entered values
        ' can still be read along with CANCELADO.
        CANCELADO = False
        Me.Hide()

    End Sub


    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub txtDescripcion_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
        End If

    End Sub
    Private Sub txtDescripcion_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtTipo_porcentaje_iva_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_porcentaje_iva.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' A new percentage recomputes IVA from the current gravado in automatic mode. In manual mode
    ''' it only re-sums the total.
    ''' </summary>
    Private Sub txtTipo_porcentaje_iva_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtTipo_porcentaje_iva.SelectedIndexChanged
        TOTALIZA("PORCENTAJE IVA")
    End Sub

    Private Sub txtImporte_iva_GotFocus(sender As Object, e As EventArgs) Handles txtImporte_iva.GotFocus
        txtImporte_iva.SelectAll()
    End Sub

    Private Sub txtImporte_iva_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte_iva.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtTipo_credito_fiscal_iva_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_credito_fiscal_iva.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' An empty string from the search means nothing was chosen. Otherwise focusing txtCodigo and
    ''' sending TAB moves focus off it, which fires txtCodigo_LostFocus to load the concept.
    ''' </summary>
    Private Sub cmdBuscarConcepto_Click(sender As Object, e As EventArgs) Handles cmdBuscarConcepto.Click
        Dim CODIGO_CONCEPTO As String = oLI_Buscar_conceptos.Buscar()
        If CODIGO_CONCEPTO <> "" Then
            txtCodigo.Text = CODIGO_CONCEPTO
            txtCodigo.Focus()
            SendKeys.Send("{TAB}")
        End If

    End Sub
    Private Sub txtCodigo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Trims the code and blanks the description when the concept does not exist. Otherwise it
    ''' loads the description and reads the concept row, filtered by the current REGISTRO_CUIT and
    ''' the code, to supply default IVA and fiscal-credit types.
    ''' </summary>
    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        txtCodigo.Text = txtCodigo.Text.Trim
        If oLI_TABLA_CONCEPTOS.EXISTE(txtCodigo.Text) = False Then
            txtDescripcion.Text = ""
            Exit Sub
        End If
        txtDescripcion.Text = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(txtCodigo.Text)
        Using connection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            connection.Open()
            Using command As New SqlCommand("SELECT * FROM LI_TABLA_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", connection)
                command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                command.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                Dim dataReader As SqlDataReader = command.ExecuteReader()
                If dataReader.Read = True Then
                    ' The description normally comes from SELECT_DESCRIPCION above. The row's
                    ' value is used only when that returned an empty string.
                    If txtDescripcion.Text = "" Then
                        txtDescripcion.Text = dataReader.Item("DESCRIPCION").ToString
                    End If

                    ' Defaults are applied only to combos that have no selection yet, so a type
                    ' the user already picked is not overwritten by the concept's default.
                    If IsNothing(txtTipo_porcentaje_iva.SelectedValue) Then
                        txtTipo_porcentaje_iva.SelectedValue = dataReader.Item("TIPO_PORCENTAJE_IVA")
                    End If
                    If IsNothing(txtTipo_credito_fiscal_iva.SelectedValue) Then
                        txtTipo_credito_fiscal_iva.SelectedValue = dataReader.Item("TIPO_CREDITO_FISCAL_IVA")
                    End If

                    ' Recomputes using the percentage that may have just been defaulted from the
                    ' concept.
                    TOTALIZA("IMPORTE GRAVADO")
                End If
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' An edited IVA amount that breaks the sum is sent to the "IMPORTE IVA" branch of TOTALIZA,
    ''' which derives gravado from it. For example, 21.00 at a 21 percent rate gives a gravado of
    ''' 100.00.
    ''' </summary>
    Private Sub txtImporte_iva_LostFocus(sender As Object, e As EventArgs) Handles txtImporte_iva.LostFocus
        Dim IMPORTE_GRAVADO As Decimal
        Dim IMPORTE_EXENTO As Decimal
        Dim IMPORTE_NO_GRAVADO As Decimal
        Dim IMPORTE_IVA As Decimal
        Dim IMPORTE_TOTAL As Decimal
        If Decimal.TryParse(txtImporte_iva.Text, IMPORTE_IVA) Then
            txtImporte_iva.Text = Format(IMPORTE_IVA, "###,###,##0.00")
            If Decimal.TryParse(txtImporte_gravado.Text, IMPORTE_GRAVADO) = True AndAlso
                Decimal.TryParse(txtImporte_exento.Text, IMPORTE_EXENTO) = True AndAlso
                Decimal.TryParse(txtImporte_no_gravado.Text, IMPORTE_NO_GRAVADO) = True AndAlso
                Decimal.TryParse(txtImporte_total.Text, IMPORTE_TOTAL) = True Then
                If IMPORTE_TOTAL <> IMPORTE_GRAVADO + IMPORTE_EXENTO + IMPORTE_NO_GRAVADO + IMPORTE_IVA Then
                    TOTALIZA("IMPORTE IVA")
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Campo names the field that changed and decides which amount gets derived. Without a selected
    ''' percentage, or when any amount the branch needs fails to parse, it exits without touching
    ''' the boxes. Otherwise it rounds the parts, rebuilds the total and rewrites all five boxes.
    ''' </summary>
    Private Sub TOTALIZA(ByVal Campo As String)
        Dim IMPORTE_GRAVADO As Decimal
        Dim IMPORTE_EXENTO As Decimal
        Dim IMPORTE_NO_GRAVADO As Decimal
        Dim IMPORTE_IVA As Decimal
        Dim IMPORTE_TOTAL As Decimal
        Dim PORCENTAJE_IVA As Decimal

        If txtTipo_porcentaje_iva.SelectedValue Is Nothing Then
            Exit Sub
        End If

        ' The stored percentage is treated as a whole-number percent, which is why every formula
        ' divides by 100.
        PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_PORCENTAJE(CByte(txtTipo_porcentaje_iva.SelectedValue))

        If CALCULO_IVA_AUTOMATICO = True Then
            Select Case Campo
                ' The current IVA text is not parsed here because the IVA amount is fully replaced
                ' by gravado times the rate.
                Case "PORCENTAJE IVA"
                    If Decimal.TryParse(txtImporte_gravado.Text, IMPORTE_GRAVADO) = True AndAlso
                    Decimal.TryParse(txtImporte_exento.Text, IMPORTE_EXENTO) = True AndAlso
                    Decimal.TryParse(txtImporte_no_gravado.Text, IMPORTE_NO_GRAVADO) = True Then
                        IMPORTE_IVA = IMPORTE_GRAVADO * PORCENTAJE_IVA / 100
                    Else
                        Exit Sub
                    End If
                ' IVA must still parse, even though it is then overwritten from gravado.
                Case "IMPORTE GRAVADO"
                    If Decimal.TryParse(txtImporte_gravado.Text, IMPORTE_GRAVADO) = True AndAlso
                    Decimal.TryParse(txtImporte_exento.Text, IMPORTE_EXENTO) = True AndAlso
                    Decimal.TryParse(txtImporte_no_gravado.Text, IMPORTE_NO_GRAVADO) = True AndAlso
                    Decimal.TryParse(txtImporte_iva.Text, IMPORTE_IVA) = True Then
                        IMPORTE_IVA = IMPORTE_GRAVADO * PORCENTAJE_IVA / 100
                    Else
                        Exit Sub
                    End If

                ' Nothing is derived here: IVA is kept exactly as typed, and only the total is
                ' rebuilt from the four parts.
                Case "IMPORTE EXENTO", "IMPORTE NO GRAVADO"
                    If Decimal.TryParse(txtImporte_gravado.Text, IMPORTE_GRAVADO) = True AndAlso
                        Decimal.TryParse(txtImporte_exento.Text, IMPORTE_EXENTO) = True AndAlso
                        Decimal.TryParse(txtImporte_no_gravado.Text, IMPORTE_NO_GRAVADO) = True Then
                        'si cambian del exento al no gravado
                        If Decimal.TryParse(txtImporte_iva.Text, IMPORTE_IVA) = False Then
                            Exit Sub
                        End If


                    Else
                        Exit Sub
                    End If
                ' Gravado is recomputed as IVA times 100 divided by the rate. The nonzero-rate
                ' guard avoids a division by zero, and with a zero rate nothing changes.
                Case "IMPORTE IVA"
                    If Decimal.TryParse(txtImporte_exento.Text, IMPORTE_EXENTO) = True AndAlso
                        Decimal.TryParse(txtImporte_no_gravado.Text, IMPORTE_NO_GRAVADO) = True AndAlso
                        Decimal.TryParse(txtImporte_iva.Text, IMPORTE_IVA) = True AndAlso
                        PORCENTAJE_IVA <> 0 Then
                        IMPORTE_GRAVADO = IMPORTE_IVA / PORCENTAJE_IVA * 100
                    Else
                        Exit Sub
                    End If
                ' Only the four listed rate types split the total. For example, a total of
                ' 1,210.00 with no exento or no gravado amount at 21 percent gives a gravado of
                ' 1,000.00 and IVA of 210.00. For Exento and No_gravado the gravado text is never
                ' read, so gravado stays 0 and the total is rebuilt from exento plus no gravado.
                Case "IMPORTE TOTAL"
                    If Decimal.TryParse(txtImporte_total.Text, IMPORTE_TOTAL) = True AndAlso
                        Decimal.TryParse(txtImporte_exento.Text, IMPORTE_EXENTO) = True AndAlso
                        Decimal.TryParse(txtImporte_no_gravado.Text, IMPORTE_NO_GRAVADO) = True Then
                        Select Case txtTipo_porcentaje_iva.SelectedValue
                            Case LI_TiposPorcentajeIVAENUM.P1050, LI_TiposPorcentajeIVAENUM.P2100, LI_TiposPorcentajeIVAENUM.P2700, LI_TiposPorcentajeIVAENUM.P0500
                                IMPORTE_GRAVADO = (IMPORTE_TOTAL - IMPORTE_EXENTO - IMPORTE_NO_GRAVADO) / (1 + PORCENTAJE_IVA / 100)
                                IMPORTE_IVA = IMPORTE_GRAVADO * PORCENTAJE_IVA / 100
                            Case LI_TiposPorcentajeIVAENUM.Exento 'Exento
                                IMPORTE_IVA = 0
                            Case LI_TiposPorcentajeIVAENUM.No_gravado 'No Gravado
                                IMPORTE_IVA = 0
                        End Select
                    Else
                        Exit Sub
                    End If
            End Select
        Else
            'el IVA no se calcula automaticamente
            If Decimal.TryParse(txtImporte_gravado.Text, IMPORTE_GRAVADO) = True AndAlso
                Decimal.TryParse(txtImporte_exento.Text, IMPORTE_EXENTO) = True AndAlso
                Decimal.TryParse(txtImporte_no_gravado.Text, IMPORTE_NO_GRAVADO) = True AndAlso
                Decimal.TryParse(txtImporte_iva.Text, IMPORTE_IVA) = True Then

            Else
                Exit Sub
            End If


        End If
        'redondeo los importes
        IMPORTE_GRAVADO = Redondeo(IMPORTE_GRAVADO, 2)
        ' Rounding happens before summing, so the displayed parts add up exactly to the displayed
        ' total. For example, a total of 100.00 at 21 percent yields a gravado of 82.6446, rounded
        ' to 82.64, and IVA of 17.3554, rounded to 17.36, which sum to 100.00.
        IMPORTE_EXENTO = Redondeo(IMPORTE_EXENTO, 2)
        IMPORTE_NO_GRAVADO = Redondeo(IMPORTE_NO_GRAVADO, 2)
        IMPORTE_IVA = Redondeo(IMPORTE_IVA, 2)
        ' The total is always rebuilt from the rounded parts, so a typed total is replaced by this
        ' sum.
        IMPORTE_TOTAL = IMPORTE_GRAVADO + IMPORTE_EXENTO + IMPORTE_NO_GRAVADO + IMPORTE_IVA

        txtImporte_gravado.Text = Format(IMPORTE_GRAVADO, "###,###,##0.00")
        txtImporte_exento.Text = Format(IMPORTE_EXENTO, "###,###,##0.00")
        txtImporte_no_gravado.Text = Format(IMPORTE_NO_GRAVADO, "###,###,##0.00")
        ' Writing the IVA box raises its TextChanged, which refreshes IVA computable from the new
        ' value.
        txtImporte_iva.Text = Format(IMPORTE_IVA, "###,###,##0.00")
        txtImporte_total.Text = Format(IMPORTE_TOTAL, "###,###,##0.00")

    End Sub

    ''' <summary>
    ''' F3 in the code box opens the same concept search as the button.
    ''' </summary>
    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            cmdBuscarConcepto_Click(sender, e)
        End If
    End Sub

    Private Sub txtImporte_iva_computable_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte_iva_computable.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' IVA computable is only reformatted here. It feeds no calculation and is compared with IVA
    ''' only when Aceptar is pressed.
    ''' </summary>
    Private Sub txtImporte_iva_computable_LostFocus(sender As Object, e As EventArgs) Handles txtImporte_iva_computable.LostFocus
        Dim IMPORTE_IVA_COMPUTABLE As Decimal
        If Decimal.TryParse(txtImporte_iva_computable.Text, IMPORTE_IVA_COMPUTABLE) Then
            txtImporte_iva_computable.Text = Format(IMPORTE_IVA_COMPUTABLE, "###,###,##0.00")
        End If

    End Sub

    ''' <summary>
    ''' Runs on every change to the IVA text, including each keystroke and each TOTALIZA rewrite.
    ''' Any manual edit of IVA computable is therefore overwritten: with the IVA value when the
    ''' period flag is False, or with zero when it is True.
    ''' </summary>
    Private Sub txtImporte_iva_TextChanged(sender As Object, e As EventArgs) Handles txtImporte_iva.TextChanged
        Dim IVA_TOTAL As Decimal
        If Decimal.TryParse(txtImporte_iva.Text, IVA_TOTAL) Then
            If oLI_PERIODOS.SELECT_NO_CALCULAR_IVA_COMPUTABLE(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) = False Then
                txtImporte_iva_computable.Text = Format(IVA_TOTAL, "###,###,##0.00")
            Else
                txtImporte_iva_computable.Text = Format(0, "###,###,##0.00")
            End If
        End If
    End Sub
End Class
