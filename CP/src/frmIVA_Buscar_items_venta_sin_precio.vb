' Shows the items of the LI_TABLA_CONCEPTOS table for the current REGISTRO_CUIT in a grid and lets
' the user pick one, narrowing the list as they type a description, a family or a brand. The
' constructor fills the family combo, Load reads every item once into dtItems, and each text
' change rebuilds the bsItems filter through Filtro and EscaparFiltro, with no further database
' calls. Accepting stores the selected code in codigo; cancelling sets Cancelado. Both paths only
' hide the form, so the instance and its public fields stay readable once the dialog ends.
Imports GalteMex.Module1
Imports System.Data.SqlClient

Public Class frmIVA_Buscar_items_venta_sin_precio

    ''' <summary>
    ''' Set to True only by cmdCancelar and back to False on a successful accept.
    ''' </summary>
    Public Cancelado As Boolean = False
    Public codigo As String
    Public dtItems As New DataTable
    Private bsItems As New BindingSource

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnx.Open()
            Using da As New SqlDataAdapter("SELECT * FROM TABLA_FAMILIAS_ITEMS WHERE REGISTRO_CUIT = @REGISTRO_CUIT", cnx)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                Dim dt As New DataTable
                da.Fill(dt)
                Dim bs As New BindingSource
                bs.DataSource = dt
                txtCodigo_familia.DataSource = bs
                ' Both members are DESCRIPCION, so the combo's text is the family description that
                ' Filtro matches against DESCRIPCION_FAMILIA, not a family code.
                txtCodigo_familia.ValueMember = "DESCRIPCION"
                txtCodigo_familia.DisplayMember = "DESCRIPCION"
                ' Starting with no selection leaves the combo text empty, so Filtro adds no family
                ' condition until the user picks or types one.
                txtCodigo_familia.SelectedIndex = -1
            End Using


        End Using

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub frmBuscar_items_venta_inscripto_vendedor_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim sql As String = "SELECT LI_TABLA_CONCEPTOS.*, TABLA_FAMILIAS_ITEMS.DESCRIPCION AS DESCRIPCION_FAMILIA, TIPOS_UNIDAD_MEDIDA.DESCRIPCION AS UNIDAD_MEDIDA, LI_TIPOS_PORCENTAJE_IVA.DESCRIPCION AS DESCRIPCION_TIPO_PORCENTAJE_IVA FROM (((LI_TABLA_CONCEPTOS LEFT JOIN TIPOS_UNIDAD_MEDIDA ON TIPOS_UNIDAD_MEDIDA.TIPO = LI_TABLA_CONCEPTOS.TIPO_UNIDAD_MEDIDA) LEFT JOIN LI_TIPOS_PORCENTAJE_IVA ON LI_TIPOS_PORCENTAJE_IVA.TIPO = LI_TABLA_CONCEPTOS.TIPO_PORCENTAJE_IVA) LEFT JOIN TABLA_FAMILIAS_ITEMS ON TABLA_FAMILIAS_ITEMS.REGISTRO_CUIT = LI_TABLA_CONCEPTOS.REGISTRO_CUIT AND TABLA_FAMILIAS_ITEMS.CODIGO = LI_TABLA_CONCEPTOS.CODIGO_FAMILIA) WHERE LI_TABLA_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT"

        Using Cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            Cnx.Open()
            Using da As New SqlDataAdapter(sql, Cnx)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.Fill(dtItems)
                bsItems.DataSource = dtItems
                ' The sort stays on bsItems and applies on top of whatever filter Filtro sets
                ' later.
                bsItems.Sort = "DESCRIPCION"
            End Using
        End Using

        ' Only the designer's columns are shown; cmdAceptar reads the value through the dgcCodigo
        ' column name, so that column must keep its name.
        dg.AutoGenerateColumns = False
        dg.DataSource = bsItems

        RegistrosToolStripStatusLabel.Text = dtItems.Rows.Count & " Registros"
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If Not dg.CurrentRow Is Nothing Then
            ' A DBNull code becomes an empty string through ToString.
            codigo = dg.CurrentRow.Cells("dgcCodigo").Value.ToString
            Cancelado = False
            Me.Hide()
        End If
    End Sub

    Private Sub frmBuscar_items_venta_inscripto_vendedor_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F12 accepts the current row from anywhere on the form, and F2 jumps to the description
        ' box.
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
            Exit Sub
        End If

        If e.KeyCode = Keys.F2 Then
            txtDescripcion.Focus()
            Exit Sub
        End If
    End Sub


    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Cancelado = True
        Me.Hide()
    End Sub

    Private Sub txtDescripcion_item_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtDescripcion_rubro_KeyPress(sender As Object, e As KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub dg_KeyDown(sender As Object, e As KeyEventArgs) Handles dg.KeyDown
        ' Enter on the grid accepts the current row, the same as the accept button.
        If e.KeyCode = Keys.Enter Then
            If Not dg.CurrentRow Is Nothing Then
                cmdAceptar_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub txtDescripcion_TextChanged(sender As Object, e As EventArgs) Handles txtDescripcion.TextChanged
        Filtro()
    End Sub

    Private Sub txtCodigo_familia_TextChanged(sender As Object, e As EventArgs) Handles txtCodigo_familia.TextChanged
        Filtro()
    End Sub

    Private Sub txtMarca_TextChanged(sender As Object, e As EventArgs) Handles txtMarca.TextChanged
        Filtro()
    End Sub

    Private Sub txtMarca_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMarca.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtCodigo_familia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_familia.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub Filtro()
        ' The description condition is always present; with empty text it becomes LIKE '%%', which
        ' matches every row whose DESCRIPCION is not null.
        Dim f As String = "DESCRIPCION LIKE '%" & EscaparFiltro(txtDescripcion.Text) & "%'"

        ' The family and brand conditions are added only when their boxes have text, all joined
        ' with AND.
        If txtCodigo_familia.Text <> "" Then
            f += " AND DESCRIPCION_FAMILIA LIKE '%" & EscaparFiltro(txtCodigo_familia.Text) & "%'"
        End If

        If txtMarca.Text <> "" Then
            f += " AND MARCA LIKE '%" & EscaparFiltro(txtMarca.Text) & "%'"
        End If

        bsItems.Filter = f
    End Sub

    ''' <summary>
    ''' Makes user text literal inside a DataColumn filter. Brackets and wildcards are wrapped in
    ''' brackets, and a quote is doubled so it cannot close the string literal. For example, 50%'A
    ''' becomes 50[%]''A.
    ''' </summary>
    Private Function EscaparFiltro(texto As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In texto
            Select Case c
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(c).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString
    End Function

End Class
