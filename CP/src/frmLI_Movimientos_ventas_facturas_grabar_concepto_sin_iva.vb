' A modal dialog for entering one sales invoice line without VAT: a concept code with its
' description, an amount, and an activity taken from the activities of the current REGISTRO_CUIT.
' The constructor loads the activity list, and leaving the code box looks up the concept and, when
' the code changed, preselects its stored activity. Accept checks the amount, sets the fiscal
' treatment and requires an activity. It then hides the form with CANCELADO False, and the caller
' reads CANCELADO and the controls after ShowDialog returns.
Imports GalteMex
Imports GalteMex.mLI_TIPOS
Imports Melrilia_Logger
Imports System.Data.SqlClient
Public Class frmLI_Movimientos_ventas_facturas_grabar_concepto_sin_iva

    ''' <summary>
    ''' Starts True so that any exit other than a successful Accept reports a cancellation.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Set in cmdAceptar_Click, either from the value stored for the CUIT or from the treatment
    ''' dialog.
    ''' </summary>
    Public PARAMETRO_TIPO_TRATAMIENTO_FISCAL_CM As LI_TiposTratamientoFiscalCMENUM

    ''' <summary>
    ''' The code as of the last lookup or of Load; the database reload of description and activity
    ''' only runs when the code differs from it, so tabbing through an unchanged code keeps a
    ''' manually chosen activity.
    ''' </summary>
    Private codigo_anterior As String = ""

    Public Sub New()

        ' El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        ' Only the activities of the current REGISTRO_CUIT are loaded; the BindingSource sorts
        ' them by CODIGO, the list shows DESCRIPCION and the selected value is REGISTRO.
        Using adapter As New SqlDataAdapter(GalteMex.oLI_TABLA_ACTIVIDADES.SQL & " WHERE LI_TABLA_ACTIVIDADES.REGISTRO_CUIT = " & REGISTRO_CUIT, CADENA_CONEXION_SQLSERVER)
            Dim DT As New DataTable
            adapter.Fill(DT)
            Dim BS As New BindingSource
            BS.DataSource = DT
            BS.Sort = "CODIGO"
            Me.txtRegistro_actividad.DisplayMember = "DESCRIPCION"
            Me.txtRegistro_actividad.ValueMember = "REGISTRO"
            Me.txtRegistro_actividad.DataSource = BS
            ' With nothing selected, Accept refuses until the user picks an activity or a concept
            ' lookup sets one.
            Me.txtRegistro_actividad.SelectedIndex = -1 'Clear selection
        End Using

        'Inicializo las cuentas
        txtImporte.Text = Format(0, "#,###,##0.00")

    End Sub
    Private Sub frmLI_Movimientos_compras_facturas_grabar_concepto_CB_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Taking the code at Load means a code preset by the caller is not treated as changed.
        codigo_anterior = txtCodigo.Text
    End Sub
#Region "Detectar_Teclas"
    Private Sub frmMovimientos_compras_facturas_CB_item_gasto_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F12
                ' F12 runs the same checks as the Accept button.
                cmdAceptar_Click(sender, e)
        End Select
    End Sub
#End Region

#Region "Total"
    Private Sub txtImporte_total_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte.GotFocus
        txtImporte.SelectAll()
    End Sub

    Private Sub txtImporte_total_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtImporte_total_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte.LostFocus
        Dim TOTAL As Decimal = 0
        If Decimal.TryParse(txtImporte.Text, TOTAL) Then
            ' Only reformats text that parses; for example 1234.5 becomes 1,234.50 with comma
            ' grouping, while unparsable text stays as typed and Accept rejects it.
            txtImporte.Text = Format(TOTAL, "###,###,##0.00")
        End If
    End Sub
#End Region

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        Dim importe As Decimal = 0
        If Not Decimal.TryParse(txtImporte.Text, importe) Then
            MessageBox.Show("Importe inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtImporte.Focus()
            Exit Sub
        End If

        ' Only zero is rejected here; negative amounts pass.
        If importe = 0 Then
            MostrarError("El importe total es cero.", "MOVIMIENTOS > VENTAS > FACTURAS", "", Nothing)
            Exit Sub
        End If

        ' A stored treatment of 0 means none is set for the CUIT, so the user is asked; cancelling
        ' that dialog abandons the whole Accept.
        If oTABLA_CUIT.SELECT_LI_TIPO_TRATAMIENTO_FISCAL_CM(REGISTRO_CUIT) = 0 Then
            With frmLI_Movimientos_ventas_facturas_gravar_tratamiento_fiscal
                .ShowDialog()
                If Not .CANCELADO Then
                    Me.PARAMETRO_TIPO_TRATAMIENTO_FISCAL_CM = .PARAMETRO_TIPO_TRATAMIENTO_FISCAL_IIBB
                Else
                    Exit Sub
                End If
                .Dispose()
            End With
        Else
            PARAMETRO_TIPO_TRATAMIENTO_FISCAL_CM = oTABLA_CUIT.SELECT_LI_TIPO_TRATAMIENTO_FISCAL_CM(REGISTRO_CUIT)
        End If

        ' This check comes after the fiscal treatment step, so the treatment dialog can appear
        ' before this message.
        If txtRegistro_actividad.SelectedValue Is Nothing Then
            MostrarError("Seleccione la actividad.", "MOVIMIENTOS > VENTAS > Item de factura", "", Nothing)
            txtRegistro_actividad.Focus()
            Exit Sub
        End If

        CANCELADO = False
        ' Hide rather than Close keeps the form and its controls readable by the caller.
        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub cmdBuscarConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarConcepto.Click
        Dim codigo As String = oLI_Buscar_conceptos.Buscar()
        If codigo <> "" Then
            txtCodigo.Text = codigo
            txtCodigo.Focus()
            ' Tabbing out fires txtCodigo's LostFocus, which loads the chosen concept's
            ' description and activity.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtCodigo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            cmdBuscarConcepto_Click(sender, e)
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus

        Me.txtCodigo.Text = Me.txtCodigo.Text.Trim()
        ' An unknown code exits before codigo_anterior is updated, so re-entering the previous
        ' valid code afterwards does not reload its activity.
        If Not oLI_TABLA_CONCEPTOS.EXISTE(Me.txtCodigo.Text) Then
            Me.txtDescripcion.Text = ""
            Exit Sub
        Else
            Me.txtDescripcion.Text = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Me.txtCodigo.Text)

            If codigo_anterior <> Me.txtCodigo.Text Then

                ' Only the first matching row is read; its description overwrites the one just set
                ' and its REGISTRO_ACTIVIDAD selects the matching activity.
                Dim SQL As String = "SELECT * FROM LI_TABLA_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND CODIGO = @CODIGO"

                Using CONEXION_LOCAL As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                    CONEXION_LOCAL.Open()

                    Using CMD As New SqlCommand(SQL, CONEXION_LOCAL)
                        CMD.Parameters.AddWithValue("@CODIGO", Me.txtCodigo.Text)
                        Dim READ As SqlDataReader = CMD.ExecuteReader
                        If READ.Read Then

                            Dim descripcion As String = READ.Item("DESCRIPCION").ToString : Me.txtDescripcion.Text = descripcion

                            Me.txtRegistro_actividad.SelectedValue = READ.Item("REGISTRO_ACTIVIDAD")

                        End If
                    End Using

                End Using

            End If

        End If

        codigo_anterior = txtCodigo.Text
    End Sub

    Private Sub txtRegistro_actividad_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRegistro_actividad.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo.TextChanged

    End Sub
End Class
