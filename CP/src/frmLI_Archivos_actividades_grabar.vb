Imports System.Data.SqlClient
Imports GalteMex
Imports Melrilia_Logger

''' <summary>
''' An activity of the company (LI_TABLA_ACTIVIDADES): code, description, gross-income regime and the rates
''' for registered and other customers. With PARAMETRO_REGISTRO set its stored values are shown; the caller
''' saves the fields when CANCELADO is False.
''' </summary>
Public Class frmLI_Archivos_actividades_grabar

    ''' <summary>
    ''' This stays True unless every check in Grabar passes.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' 0 means a new activity, and Load then skips reading from the database.
    ''' </summary>
    Public PARAMETRO_REGISTRO As Integer = 0

    ''' <summary>
    ''' The regime list is filled in the constructor, before Load runs, so the SelectedValue set in
    ''' Load finds its item. SelectedIndex -1 leaves a new activity with no regime chosen.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Using da As New SqlDataAdapter("SELECT * FROM LI_TIPOS_REGIMEN_IIBB ORDER BY TIPO", CADENA_CONEXION_SQLSERVER)
            Dim dt As New DataTable
            da.Fill(dt)
            txtTipo_regimen_iibb.DataSource = dt
            txtTipo_regimen_iibb.ValueMember = "TIPO"
            txtTipo_regimen_iibb.DisplayMember = "DESCRIPCION"
            txtTipo_regimen_iibb.SelectedIndex = -1
        End Using
    End Sub

    Private Sub frmLI_Archivos_actividades_grabar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If PARAMETRO_REGISTRO = 0 Then Exit Sub
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' The row is found by the company and its REGISTRO, so a number from another company
            ' returns nothing.
            Using cmd As New SqlCommand("SELECT * FROM LI_TABLA_ACTIVIDADES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@REGISTRO", PARAMETRO_REGISTRO)
                Using dr As SqlDataReader = cmd.ExecuteReader
                    ' If no row is found, every box stays empty, as it would for a new activity.
                    If dr.Read Then
                        txtCodigo.Text = dr("CODIGO").ToString
                        txtDescripcion.Text = dr("DESCRIPCION").ToString
                        ' Each nullable column is checked for DBNull, so missing values leave the
                        ' control at its default instead of throwing.
                        If Not IsDBNull(dr("TIPO_REGIMEN_IIBB")) Then txtTipo_regimen_iibb.SelectedValue = dr("TIPO_REGIMEN_IIBB")
                        ' The format always shows 2 decimals and at most 6. For example, 3.5 shows
                        ' as 3.50 and 1.234567 shows as 1.234567.
                        If Not IsDBNull(dr("PORCENTAJE_IIBB_INSCRIPTO")) Then txtPorcentaje_iibb_inscripto.Text = Format(dr("PORCENTAJE_IIBB_INSCRIPTO"), "###,###,##0.00####")
                        If Not IsDBNull(dr("PORCENTAJE_IIBB_OTRO")) Then txtPorcentaje_iibb_otros.Text = Format(dr("PORCENTAJE_IIBB_OTRO"), "###,###,##0.00####")
                    End If
                End Using
            End Using
        End Using
    End Sub

    Private Sub txtDescripcion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescripcion.KeyPress
        ' The description is typed in upper case.
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtPorcentajes_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPorcentaje_iibb_inscripto.KeyPress, txtPorcentaje_iibb_otros.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click

        ' Trim makes a description of only spaces count as missing.
        If Trim(txtDescripcion.Text) = "" Then
            MessageBox.Show("Falta la descripción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescripcion.Focus()
            Exit Sub
        End If

        If txtTipo_regimen_iibb.SelectedValue Is Nothing Then
            MessageBox.Show("Seleccione el régimen de ingresos brutos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo_regimen_iibb.Focus()
            Exit Sub
        End If

        ' porcentaje only receives the parse result and is then discarded; the caller reads the
        ' text boxes. An empty box fails, so both rates are required.
        Dim porcentaje As Decimal
        If Not Decimal.TryParse(txtPorcentaje_iibb_inscripto.Text, porcentaje) Then
            MostrarError("Porcentaje inválido.", "ARCHIVOS > ACTIVIDADES", "", Nothing)
            txtPorcentaje_iibb_inscripto.Focus()
            Exit Sub
        End If
        If Not Decimal.TryParse(txtPorcentaje_iibb_otros.Text, porcentaje) Then
            MostrarError("Porcentaje inválido.", "ARCHIVOS > ACTIVIDADES", "", Nothing)
            txtPorcentaje_iibb_otros.Focus()
            Exit Sub
        End If

        ' This is reached only when the description, the regime and both rates are valid.
        CANCELADO = False
        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

End Class
