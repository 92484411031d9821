' Shows the areas in SJ_TABLA_AREAS for the current REGISTRO_CUIT in a grid, lets the user narrow
' them by typing part of a description, and returns the chosen area code. The form fills dt once
' on Load and binds it through bs, sorted by CODIGO, and each text change rewrites bs.Filter.
' Accepting or cancelling only hides the form, which ends ShowDialog, and the caller then reads
' CANCELADO and CODIGO. oSJ_Buscar_area wraps this sequence: it presets CANCELADO to True so that
' closing the window any other way counts as a cancel.
Imports System.Data.SqlClient
Imports GalteMex
Public Class frmSJ_Buscar_area
    Public CANCELADO As Boolean = False
    Public CODIGO As Short
    Public dt As New DataTable
    Private bs As New BindingSource
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Private Sub frmSJ_Buscar_area_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '--------------------------------------------------------------------------------------------------------------------------------------
        ' BUSCO LOS DATOS
        '--------------------------------------------------------------------------------------------------------------------------------------
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using das As New SqlDataAdapter("SELECT * FROM SJ_TABLA_AREAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT", cn)
                das.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                das.Fill(dt)
                bs.DataSource = dt
                ' The sort is applied to the view over dt, so it stays in effect when Filtro
                ' changes the filter.
                bs.Sort = "CODIGO"
            End Using
        End Using
        '--------------------------------------------------------------------------------------------------------------------------------------
        ' CARGO EL DATAGRID
        '--------------------------------------------------------------------------------------------------------------------------------------
        dg.AutoGenerateColumns = False
        dg.DataSource = bs
    End Sub
    Private Sub txtDescripcion_item_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtDescripcion_convenio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub dg_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        If e.KeyCode = Keys.Enter Then
            If dg.CurrentRow Is Nothing Then
                Exit Sub
            End If
            ' Enter in the grid acts like the accept button, but only when a row is selected.
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub txtDescripcion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescripcion.TextChanged
        Call Filtro()
    End Sub
    Private Sub txtDescripcion_convenio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Filtro()
    End Sub
    ''' <summary>
    ''' Builds a LIKE expression for the binding source. Wildcard and bracket characters are wrapped
    ''' in brackets so they match literally, and a single quote is doubled so it cannot close the
    ''' string literal. For example, typing 50% gives DESCRIPCION LIKE '%50[%]%'. An empty box gives
    ''' LIKE '%%', which shows every row that has a description.
    ''' </summary>
    Private Sub Filtro()
        Dim texto As New System.Text.StringBuilder
        For Each c As Char In txtDescripcion.Text
            If c = "*"c OrElse c = "%"c OrElse c = "["c OrElse c = "]"c Then
                texto.Append("[").Append(c).Append("]")
            ElseIf c = "'"c Then
                texto.Append("''")
            Else
                texto.Append(c)
            End If
        Next
        Dim filtering As String = "DESCRIPCION LIKE '%" & texto.ToString & "%'"
        bs.Filter = filtering
    End Sub
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If dg.CurrentRow Is Nothing Then
            Exit Sub
        End If
        CANCELADO = False
        ' The code is read from the first grid column of the selected row, so that column has to
        ' hold the area code as text that Short.Parse accepts.
        CODIGO = Short.Parse(dg.CurrentRow.Cells(0).Value.ToString)
        Me.Hide()
    End Sub
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class


Friend Class oSJ_Buscar_area_particion
    Public Shared CODIGO As Short
    ''' <summary>
    ''' Follows the same steps as oSJ_Buscar_area.Buscar, but first passes the area to the partition
    ''' search form. It returns 0 when the user cancels.
    ''' </summary>
    Public Shared Function Buscar(ByVal codigo_area As Short) As Integer
        With frmSJ_Buscar_area_particion
            .CANCELADO = True
            .PARAMETRO_CODIGO_AREA = codigo_area
            .ShowDialog()
            If Not .CANCELADO Then
                CODIGO = .CODIGO
            Else
                CODIGO = 0
            End If
            .Dispose()
        End With
        Return CODIGO
    End Function
End Class


Friend Class oSJ_Buscar_area
    Public Shared CODIGO As Short
    Public Shared Function Buscar() As Integer
        With frmSJ_Buscar_area
            .CANCELADO = True
            .ShowDialog()
            If Not .CANCELADO Then
                CODIGO = .CODIGO
            Else
                CODIGO = 0
            End If
            ' Disposing the default instance means the next call gets a new form, which runs Load
            ' again and queries the areas afresh.
            .Dispose()
        End With
        Return CODIGO
    End Function
End Class
