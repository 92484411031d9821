Imports System.Data.SqlClient

''' <summary>
''' Picks one row of a code table: PARAMETRO_SQL selects the code and description columns (in that order),
''' CODIGO returns the chosen code's text when CANCELADO is False. oLI_Buscar_conceptos and
''' oBuscarTiposComprobante open it.
''' </summary>
Public Class frmLI_Buscar_codigo

    ''' <summary>
    ''' Stays True unless Aceptar succeeds. F12, Escape, double-click and Enter all run through the
    ''' same two button handlers.
    ''' </summary>
    Public CANCELADO As Boolean = True
    Public PARAMETRO_SQL As String
    ''' <summary>
    ''' Holds the first-column text of the chosen row. It stays empty when the dialog is cancelled.
    ''' </summary>
    Public CODIGO As String = ""

    Private Sub frmLI_Buscar_codigo_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lv.Columns.Add("CODIGO", 80)
        lv.Columns.Add("DESCRIPCION", 340)

        ' PARAMETRO_SQL must be set before the form loads. The @REGISTRO_CUIT parameter is added
        ' every time, so the query can filter by the current CUIT. The adapter opens and closes
        ' its own connection during Fill.
        Using da As New SqlDataAdapter(PARAMETRO_SQL, GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
            Dim dt As New DataTable
            da.Fill(dt)
            For Each row As DataRow In dt.Rows
                ' Only the first two columns are read. Column 0 becomes the item text returned as
                ' CODIGO, and column 1 the description shown beside it.
                lv.Items.Add(row(0).ToString).SubItems.Add(row(1).ToString)
            Next
        End Using

        ' Preselecting the first row lets the user accept straight away. An empty result leaves
        ' nothing selected, so Aceptar asks for a selection instead.
        If lv.Items.Count > 0 Then lv.Items(0).Selected = True

    End Sub

    Private Sub frmLI_Buscar_codigo_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            cmdCancelar_Click(sender, e)
        End If
    End Sub

    Private Sub lv_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lv.MouseDoubleClick
        cmdAceptar_Click(sender, e)
    End Sub

    Private Sub lv_KeyDown(sender As Object, e As KeyEventArgs) Handles lv.KeyDown
        If e.KeyCode = Keys.Enter Then cmdAceptar_Click(sender, e)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' Double-clicking empty space or pressing Enter with no row selected lands here and keeps
        ' the dialog open.
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If
        CODIGO = lv.SelectedItems(0).Text
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

End Class
