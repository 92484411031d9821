Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' Criteria of a people search (LI_TABLA_PERSONAS): part of the name, part of the document number and the
''' VAT condition. The caller reads Where, a condition on LI_TABLA_PERSONAS (CONST_WHERE_NULO when no
''' criterion is given), when cancelado is False.
''' </summary>
Public Class frmLI_Buscar_persona1

    Public cancelado As Boolean = True
    Public Where As String = ""

    Public Sub New()
        InitializeComponent()
        Using da As New SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM LI_TIPOS_CONDICION_IVA ORDER BY TIPO", CADENA_CONEXION_SQLSERVER)
            Dim dt As New DataTable
            da.Fill(dt)
            txtTipo_condicion_iva.DataSource = dt
            txtTipo_condicion_iva.ValueMember = "TIPO"
            txtTipo_condicion_iva.DisplayMember = "DESCRIPCION"
            txtTipo_condicion_iva.SelectedIndex = -1
        End Using
    End Sub

    Private Sub frmLI_Buscar_persona1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then cmdAceptar_Click(sender, e)
    End Sub

    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNumero_documento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Where = ""
        If txtNombre.Text <> "" Then Where &= " AND LI_TABLA_PERSONAS.NOMBRE LIKE '%" & txtNombre.Text.Replace("'", "''") & "%'"
        If txtNumero_documento.Text <> "" Then Where &= " AND LI_TABLA_PERSONAS.NUMERO_DOCUMENTO LIKE '%" & txtNumero_documento.Text.Replace("'", "''") & "%'"
        If txtTipo_condicion_iva.SelectedValue IsNot Nothing Then Where &= " AND LI_TABLA_PERSONAS.TIPO_CONDICION_IVA = " & CByte(txtTipo_condicion_iva.SelectedValue).ToString
        ' Each clause starts with " AND ", which is cut from the first one.
        If Where <> "" Then
            Where = Where.Substring(5)
        Else
            Where = CONST_WHERE_NULO
        End If
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

End Class
