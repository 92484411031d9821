' Lets the user pick a category from a grid and return its code. The constructor fills the
' convenio combo, and Load fills the shared table dt with every category joined to its convenio
' description. Each edit in either text box re-runs Filtro, which narrows the grid's binding
' source. Accept and cancel only set CANCELADO and CODIGO and hide the form;
' oSJ_Buscar_categoria.Buscar shows it modally, reads those fields, then disposes it.
Imports System.Data.SqlClient
Imports GalteMex
Public Class frmSJ_Buscar_categoria

    Public CANCELADO As Boolean = False
    Public CODIGO As Integer
    Public dt As New DataTable
    Private bs As New Windows.Forms.BindingSource

    Public Sub New()
        InitializeComponent()
        ' The combo gets its own local binding source, separate from the field bs that drives the
        ' grid. SelectedIndex -1 leaves its text empty, so Filtro adds no convenio clause at
        ' first.
        Using cn_convenio = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn_convenio.Open()
            Dim sSql As String = "SELECT * FROM SJ_TABLA_CONVENIOS"
            Using da_conevnio = New SqlDataAdapter(sSql, cn_convenio)
                Dim dt_convneio = New DataTable
                da_conevnio.Fill(dt_convneio)

                Dim bs As New BindingSource
                bs.DataSource = dt_convneio

                txtDescripcion_convenio.DataSource = bs
                txtDescripcion_convenio.ValueMember = "DESCRIPCION"
                txtDescripcion_convenio.DisplayMember = "DESCRIPCION"
                txtDescripcion_convenio.SelectedIndex = -1
            End Using
        End Using
    End Sub

    Private Sub frmSJ_Buscar_categoria_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' The LEFT JOIN keeps categories that have no convenio, with a null
            ' DESCRIPCION_CONVENIO.
            Dim sSql As String = "SELECT SJ_TABLA_CATEGORIAS.*, LTRIM(STR(SJ_TABLA_CATEGORIAS.CODIGO)) + SJ_TABLA_CATEGORIAS.DESCRIPCION AS TEXTO_BUSCAR, " &
                            "SJ_TABLA_CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO " &
                            "FROM SJ_TABLA_CATEGORIAS " &
                            "LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO"
            Using da = New SqlDataAdapter(sSql, cn)
                da.Fill(dt)
                bs.DataSource = dt

                ' This sort stays in force while Filtro later replaces bs.Filter.
                bs.Sort = "DESCRIPCION"
            End Using
        End Using
        dg.AutoGenerateColumns = False
        dg.DataSource = bs

        ' Counts every loaded row, not just the rows left after filtering.
        RegistrosToolStripStatusLabel.Text = dt.Rows.Count & " Registros"
    End Sub

    Private Sub txtDescripcion_item_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtDescripcion_convenio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescripcion_convenio.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub dg_KeyDown(sender As Object, e As KeyEventArgs) Handles dg.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Not dg.CurrentRow Is Nothing Then
                cmdAceptar_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub txtDescripcion_TextChanged(sender As Object, e As EventArgs) Handles txtDescripcion.TextChanged
        Filtro()
    End Sub

    Private Sub txtDescripcion_convenio_TextChanged(sender As Object, e As EventArgs) Handles txtDescripcion_convenio.TextChanged
        Filtro()
    End Sub

    Private Sub Filtro()
        ' Single quotes are doubled and wildcard characters bracketed so typed text cannot break the filter expression.
        Dim sFiltro As String = "DESCRIPCION LIKE '%" & EscaparLike(txtDescripcion.Text) & "%'"
        ' A null DESCRIPCION_CONVENIO never matches LIKE, so once convenio text is typed,
        ' categories without a convenio drop out of the grid.
        If Not txtDescripcion_convenio.Text = "" Then
            sFiltro = sFiltro & " AND DESCRIPCION_CONVENIO LIKE '%" & EscaparLike(txtDescripcion_convenio.Text) & "%'"
        End If
        bs.Filter = sFiltro
    End Sub

    ''' <summary>
    ''' For example, the typed text 50%' becomes 50[%]'' inside the filter, which matches a literal
    ''' percent sign and quote.
    ''' </summary>
    Private Function EscaparLike(ByVal s As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In s
            Select Case c
                Case "*"c, "%"c, "["c, "]"c
                    sb.Append("[").Append(c).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString()
    End Function

#Region "BOTONES"
    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' Cell 0 must hold the category code as integer text. Hiding rather than closing keeps the
        ' form alive so Buscar can still read its fields.
        If dg.CurrentRow Is Nothing Then Exit Sub
        CANCELADO = False
        CODIGO = Integer.Parse(dg.CurrentRow.Cells.Item(0).Value.ToString())
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
#End Region

End Class

Friend Class oSJ_Buscar_categoria
    Public Shared CODIGO As Integer
    Public Shared Function Buscar() As Integer
        With frmSJ_Buscar_categoria
            ' Preset to True so that closing the window any way other than Aceptar counts as a
            ' cancel.
            .CANCELADO = True
            .ShowDialog()
            If .CANCELADO = False Then
                CODIGO = .CODIGO
            Else
                ' A return of 0 signals that the user cancelled.
                CODIGO = 0
            End If
            ' Disposing the default instance means the next Buscar creates a fresh form, which
            ' reloads both tables.
            .Dispose()
        End With
        Return CODIGO
    End Function
End Class
