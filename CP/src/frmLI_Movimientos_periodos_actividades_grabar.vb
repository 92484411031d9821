' Edits one activity row of a monthly period. The constructor loads the activity list and the IIBB
' regime list into two combo boxes. When PARAMETRO_REGISTRO is not zero, Load fills the fields
' from the existing row. The save button only validates the input and writes nothing to the
' database: on valid input it sets CANCELADO to False and hides the form, leaving the chosen
' values in its controls. PARAMETRO_ANIO, PARAMETRO_MES and PARAMETRO_REGISTRO must be set before
' the form loads, since Load and the duplicate check read them.
Imports System.Data.SqlClient
Imports GalteMex.oLI_TABLA_ACTIVIDADES
Imports GalteMex.oLI_PERIODOS_ACTIVIDADES
Imports GalteMex.Module1
Imports Melrilia_Logger.Module1

Public Class frmLI_Movimientos_periodos_actividades_grabar

    ''' <summary>
    ''' Starts True, so leaving the form any way other than a successful save reports a cancel.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Zero means a new row; any other value picks the existing row to edit and skips the duplicate
    ''' check.
    ''' </summary>
    Public PARAMETRO_REGISTRO As Integer = 0
    Public PARAMETRO_ANIO As Short
    Public PARAMETRO_MES As Short

    Private bsTABLA_ACTIVIDADES As BindingSource

    Public Sub New()
        InitializeComponent()
        ' Only activities of the current REGISTRO_CUIT are listed, sorted by CODIGO, showing
        ' DESCRIPCION with REGISTRO as the value.
        Using odaTABLA_ACTIVIDADES As New SqlDataAdapter((GalteMex.oLI_TABLA_ACTIVIDADES.SQL & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT), CADENA_CONEXION_SQLSERVER)
            Dim dtTABLA_ACTIVIDADES As New DataTable
            odaTABLA_ACTIVIDADES.Fill(dtTABLA_ACTIVIDADES)
            Dim bsTABLA_ACTIVIDADES As New BindingSource
            bsTABLA_ACTIVIDADES.DataSource = dtTABLA_ACTIVIDADES
            bsTABLA_ACTIVIDADES.Sort = "CODIGO"
            txtRegistro_actividad.DataSource = bsTABLA_ACTIVIDADES
            txtRegistro_actividad.DisplayMember = "DESCRIPCION"
            txtRegistro_actividad.ValueMember = "REGISTRO"
            ' Index -1 leaves the combo empty, so SelectedValue is Nothing until the user picks an
            ' entry.
            txtRegistro_actividad.SelectedIndex = -1
        End Using

        Using odaTIPOS_REGIMEN As New SqlDataAdapter("SELECT * FROM LI_TIPOS_REGIMEN_IIBB", CADENA_CONEXION_SQLSERVER)
            Dim dtTIPOS_REGIMEN As New DataTable
            odaTIPOS_REGIMEN.Fill(dtTIPOS_REGIMEN)
            Dim bsTIPOS_REGIMEN As New BindingSource
            bsTIPOS_REGIMEN.DataSource = dtTIPOS_REGIMEN
            bsTIPOS_REGIMEN.Sort = "TIPO"
            txtTipo_regimen_iibb.DataSource = bsTIPOS_REGIMEN
            txtTipo_regimen_iibb.ValueMember = "TIPO"
            txtTipo_regimen_iibb.DisplayMember = "DESCRIPCION"
            txtTipo_regimen_iibb.SelectedIndex = -1
        End Using

    End Sub

    Private Sub frmLI_Movimientos_periodos_actividades_grabar_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' A new entry keeps the empty fields the constructor left.
        If PARAMETRO_REGISTRO = 0 Then Exit Sub

        Using SQLCONEXION As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            SQLCONEXION.Open()

            ' The filter joins CUIT, year, month and row id, so it targets the single row being
            ' edited.
            Dim SQL As String = GalteMex.oLI_PERIODOS_ACTIVIDADES.SQL & " WHERE LI_PERIODOS_ACTIVIDADES.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_PERIODOS_ACTIVIDADES.ANIO = " & PARAMETRO_ANIO _
                & " AND LI_PERIODOS_ACTIVIDADES.MES = " & PARAMETRO_MES & " AND LI_PERIODOS_ACTIVIDADES.REGISTRO = " & PARAMETRO_REGISTRO

            Using SQLCOMANDO As New SqlClient.SqlCommand(SQL, SQLCONEXION)

                Using SQLREADER As SqlDataReader = SQLCOMANDO.ExecuteReader

                    SQLREADER.Read()

                    ' The activity is locked when editing, which is why cmdGrabar_Click checks for
                    ' duplicates only on new rows.
                    txtRegistro_actividad.Enabled = False
                    txtRegistro_actividad.SelectedValue = SQLREADER.Item("REGISTRO").ToString

                    txtTipo_regimen_iibb.SelectedValue = SQLREADER.Item("TIPO_REGIMEN_IIBB")

                    ' A null percentage leaves the box blank, and a blank box fails TryParse on
                    ' save, so the user must enter a value. The format shows two to six decimals:
                    ' 3.5 gives "3.50" and 1234.1234567 gives "1,234.123457", with the current
                    ' culture's separators.
                    If Not SQLREADER.Item("PORCENTAJE_IIBB_INSCRIPTO") Is DBNull.Value Then txtPorcentaje_iibb_inscripto.Text = Format(SQLREADER.Item("PORCENTAJE_IIBB_INSCRIPTO"), "###,###,##0.00####")
                    If Not SQLREADER.Item("PORCENTAJE_IIBB_OTRO") Is DBNull.Value Then txtPorcentaje_iibb_otros.Text = Format(SQLREADER.Item("PORCENTAJE_IIBB_OTRO"), "###,###,##0.00####")

                    SQLREADER.Close()

                End Using

            End Using

        End Using

    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click

        ' SelectedValue is Nothing when no list entry is selected.
        If txtRegistro_actividad.SelectedValue Is Nothing Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRegistro_actividad.Focus()
            Exit Sub
        End If

        If txtTipo_regimen_iibb.SelectedValue Is Nothing Then
            MessageBox.Show("Tipo de régimen incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo_regimen_iibb.Focus()
            Exit Sub
        End If

        Dim PORCENTAJE_IIBB_INSCRIPTO As Decimal

        ' TryParse uses the current culture, the same one Format used in Load, so the values Load
        ' shows parse back.
        If Not Decimal.TryParse(txtPorcentaje_iibb_inscripto.Text, PORCENTAJE_IIBB_INSCRIPTO) Then
            MostrarError("Porcentaje inválido.", "MOVIMIENTOS > PERIODOS > ACTIVIDADES", "", Nothing)
            txtPorcentaje_iibb_inscripto.Focus()
            Exit Sub
        End If

        Dim PORCENTAJE_IIBB_OTROS As Decimal
        If Not Decimal.TryParse(txtPorcentaje_iibb_otros.Text, PORCENTAJE_IIBB_OTROS) Then
            MostrarError("Porcentaje inválido.", "MOVIMIENTOS > PERIODOS > ACTIVIDADES", "", Nothing)
            txtPorcentaje_iibb_otros.Focus()
            Exit Sub
        End If

        If PARAMETRO_REGISTRO = 0 Then
            ' EXISTE is given the year, the month and the chosen activity; edits skip it because
            ' their activity cannot change.
            If GalteMex.oLI_PERIODOS_ACTIVIDADES.EXISTE(PARAMETRO_ANIO, PARAMETRO_MES, CInt(txtRegistro_actividad.SelectedValue)) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtRegistro_actividad.Focus()
                Exit Sub
            End If
        End If

        CANCELADO = False
        ' Hide rather than Close keeps the form instance and its control values in place.
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Selecting all on focus lets typing replace the whole value.
    ''' </summary>
    Private Sub txtPorcentaje_inscripto_GotFocus(sender As Object, e As EventArgs) Handles txtPorcentaje_iibb_inscripto.GotFocus
        txtPorcentaje_iibb_inscripto.SelectAll()
    End Sub

    Private Sub txtPorcentaje_otros_GotFocus(sender As Object, e As EventArgs) Handles txtPorcentaje_iibb_otros.GotFocus
        txtPorcentaje_iibb_otros.SelectAll()
    End Sub

    ''' <summary>
    ''' Both percentage boxes use the Dec mode of KeyPressed, while the two combo boxes use Otros.
    ''' </summary>
    Private Sub txtPorcentaje_otros_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPorcentaje_iibb_otros.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtPorcentaje_inscripto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPorcentaje_iibb_inscripto.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtCodigo_actividad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRegistro_actividad.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtTipo_regimen_iibb_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_regimen_iibb.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

End Class
