' Lets the user choose a CUIT and an exercise year, shows that CUIT's plan of accounts for the
' year in a grid, and, once the user confirms, asks the caller to copy the plan into the current
' exercise CG_EJERCICIO. On load the CUIT comes from the global REGISTRO_CUIT. The search button
' can change it. Leaving the year box, or picking a new CUIT, re-runs the query. The form hides
' instead of closing, so whoever showed it can still read CANCELADO and REGISTRO_CUIT_PLAN_CUENTA
' afterwards.
Imports GalteMex
Imports Melrilia_Logger

Public Class frmArchivos_cuentas_importar
    ''' <summary>
    ''' Starts True, so any way out other than a confirmed import reports a cancellation.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Holds Integer.MinValue after a search that returned no selection.
    ''' </summary>
    Public REGISTRO_CUIT_PLAN_CUENTA As Integer
    Private bs As New BindingSource

    Private Sub frmArchivos_cuentas_importar_Load(sender As Object, e As EventArgs) Handles Me.Load
        REGISTRO_CUIT_PLAN_CUENTA = REGISTRO_CUIT

        txtCuit.Text = "PLAN DE CUENTAS DE: " & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT_PLAN_CUENTA) & " - " & oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT_PLAN_CUENTA)

    End Sub

    Private Sub txtEjercicio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEjercicio.GotFocus
        txtEjercicio.SelectAll()

    End Sub

    Private Sub txtEjercicio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEjercicio.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    Private Sub txtEjercicio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEjercicio.LostFocus
        Dim EJ As Int16

        ' The grid is cleared first, so a year that fails to parse stays empty instead of showing
        ' the previous plan. "40000" fails because it exceeds Int16.
        dg.DataSource = Nothing

        If Int16.TryParse(txtEjercicio.Text, EJ) Then
            Dim DT As New DataTable
            Dim SQL As String

            ' The two self joins look up the parent and adjustment account codes within the same
            ' CUIT and exercise. Left joins keep accounts that have no type, parent or adjustment
            ' account. TEXTO_BUSCAR joins the code, the description and the type description.
            SQL = "
      SELECT CG_TABLA_CUENTAS.*,                                  
      CG_TABLA_CUENTAS.CODIGO + CG_TABLA_CUENTAS.DESCRIPCION + CG_TIPOS_CUENTA.DESCRIPCION AS TEXTO_BUSCAR, 
      CG_TIPOS_CUENTA.DESCRIPCION AS DESCRIPCION_TIPO,
      CG_TIPOS_VALOR.DESCRIPCION AS DESCRIPCION_TIPO_VALOR,
      CUENTAS_PADRE.CODIGO AS CODIGO_CUENTA_PADRE,
      CUENTAS_AJUSTE.CODIGO AS CODIGO_CUENTA_AJUSTE
      FROM CG_TABLA_CUENTAS 
      LEFT JOIN CG_TIPOS_CUENTA ON CG_TIPOS_CUENTA.TIPO = CG_TABLA_CUENTAS.TIPO 
      LEFT JOIN CG_TIPOS_VALOR ON CG_TIPOS_VALOR.TIPO = CG_TABLA_CUENTAS.TIPO_VALOR
      LEFT JOIN CG_TABLA_CUENTAS AS CUENTAS_PADRE ON CUENTAS_PADRE.REGISTRO_CUIT = CG_TABLA_CUENTAS.REGISTRO_CUIT AND CUENTAS_PADRE.EJERCICIO = CG_TABLA_CUENTAS.EJERCICIO AND CUENTAS_PADRE.REGISTRO = CG_TABLA_CUENTAS.REGISTRO_CUENTA_SUPERIOR
      LEFT JOIN CG_TABLA_CUENTAS AS CUENTAS_AJUSTE ON CUENTAS_AJUSTE.REGISTRO_CUIT = CG_TABLA_CUENTAS.REGISTRO_CUIT AND CUENTAS_AJUSTE.EJERCICIO = CG_TABLA_CUENTAS.EJERCICIO AND CUENTAS_AJUSTE.REGISTRO = CG_TABLA_CUENTAS.REGISTRO_CUENTA_AJUSTE
       WHERE CG_TABLA_CUENTAS.REGISTRO_CUIT = @REGISTRO_CUIT AND CG_TABLA_CUENTAS.EJERCICIO = @EJERCICIO"

            Using DA As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
                DA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT_PLAN_CUENTA)
                DA.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CInt(EJ))
                DA.Fill(DT)

            End Using

            Dim bs As New BindingSource

            With bs
                .DataSource = DT
                .Sort = "CODIGO"

            End With

            ' Only the columns defined on the grid are shown, not every column of the query.
            dg.AutoGenerateColumns = False
            dg.DataSource = bs
        End If

    End Sub

    Private Sub BuscarPlanCuentaToolStripButton2_Click(sender As Object, e As EventArgs) Handles BuscarCuitToolStripButton2.Click
        oBuscarCuit.Buscar()
        ' When nothing is selected, the caption and grid keep showing the previous CUIT's data.
        If oBuscarCuit.REGISTRO = Integer.MinValue Then
            REGISTRO_CUIT_PLAN_CUENTA = Integer.MinValue
            Exit Sub
        End If

        REGISTRO_CUIT_PLAN_CUENTA = oBuscarCuit.REGISTRO

        txtCuit.Text = "PLAN DE CUENTAS DE: " & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT_PLAN_CUENTA) & " - " & oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT_PLAN_CUENTA)

        ' Reloads the grid for the new CUIT, using the year already typed.
        txtEjercicio_LostFocus(sender, e)
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim EJ As Int16

        If Int16.TryParse(txtEjercicio.Text, EJ) Then
            Dim msg As String = "Este proceso copia el plan de cuentas que tiene en pantalla del ejercicio " & txtEjercicio.Text & " en el ejercicio " & CG_EJERCICIO & vbCrLf & vbCrLf & "Prosigue?"

            ' No is the default button, so pressing Enter does not start the copy.
            If MessageBox.Show(msg, "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ' No copy happens in this form. Hiding with CANCELADO False is the signal to the
            ' caller.
            CANCELADO = False
            Hide()
        Else
            MostrarError("Ejercicio inválido.", "ARCHIVOS > CUENTAS > IMPORTAR PLAN DE CUENTAS", "", Nothing)
        End If


    End Sub

    Private Sub SalirToolStripButton2_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton2.Click
        CANCELADO = True
        Hide()

    End Sub

    Private Sub frmArchivos_cuentas_importar_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape takes the same path as the exit button, so it also reports a cancellation.
        If e.KeyCode = Keys.Escape Then SalirToolStripButton2_Click(sender, e)

    End Sub


End Class
