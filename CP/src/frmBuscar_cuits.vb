' Shows a search dialog that lists active CUIT rows from SQL Server sorted by NOMBRE, narrows them
' as the user types, and reports the chosen row's registro value. The constructor loads the grid
' once, and each text change rebuilds the BindingSource filter. The buttons set CANCELADO and hide
' the form instead of closing it, so oBuscarCuit.Buscar can still read CANCELADO and REGISTRO
' after ShowDialog returns, and only then disposes the form.
Imports GalteMex
Imports Melrilia_Logger

Public Class frmBuscar_cuits
    ''' <summary>
    ''' Starts as True so that closing the window any other way than Seleccionar counts as a cancel.
    ''' </summary>
    Public CANCELADO As Boolean = True
    Public REGISTRO As Integer

    Private dtTABLA_CUITS As New DataTable
    Private bsTABLA_CUITS As New BindingSource


    Private Sub frmIniciar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = Application.ProductName & " - " & Application.ProductVersion
    End Sub

    Private Sub CargarDataGridView()
        Using sqlCN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCN.Open()
            Dim sSQL As String = oTABLA_CUIT.SQL & " WHERE ACTIVO = 1"
            Using sqlDA = New SqlClient.SqlDataAdapter(sSQL, sqlCN)
                ' Clearing first keeps a repeated load from appending duplicate rows to the same
                ' table.
                dtTABLA_CUITS.Rows.Clear()
                sqlDA.Fill(dtTABLA_CUITS)

                bsTABLA_CUITS.DataSource = dtTABLA_CUITS
                bsTABLA_CUITS.Sort = "NOMBRE"
                dg.AutoGenerateColumns = False
                dg.DataSource = bsTABLA_CUITS
            End Using
        End Using
    End Sub


    Private Sub Filtro()
        ' Wraps LIKE wildcards and brackets in brackets and doubles quotes so typed text matches
        ' literally, e.g. A%B becomes NOMBRE LIKE '%A[%]B%'; empty text gives '%%', matching any
        ' name.
        Dim texto As New System.Text.StringBuilder
        For Each c As Char In txtBuscar.Text
            Select Case c
                Case "["c, "]"c, "*"c, "%"c
                    texto.Append("[" & c & "]")
                Case "'"c
                    texto.Append("''")
                Case Else
                    texto.Append(c)
            End Select
        Next
        Dim rowFilter As String
        rowFilter = "NOMBRE LIKE '%" & texto.ToString() & "%'"
        bsTABLA_CUITS.Filter = rowFilter
    End Sub

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        CargarDataGridView()
        ' Set after the load because Fill is what creates the registro column.
        dtTABLA_CUITS.PrimaryKey = New DataColumn() {dtTABLA_CUITS.Columns("registro")}

        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub txtBuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBuscar.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        Filtro()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub cmdSeleccionar_Click(sender As Object, e As EventArgs) Handles cmdSeleccionar.Click
        If dg.CurrentRow Is Nothing Then
            MostrarError("Seleccione una CUIT.", "BUSCAR > CUITS", "", Nothing)
            Exit Sub
        End If

        REGISTRO = CInt(dg.CurrentRow.Cells("dgcRegistro").Value)
        CANCELADO = False
        Me.Hide()
    End Sub

End Class

Public Class oBuscarCuit
    Public Shared REGISTRO As Integer

    Public Shared Function Buscar() As Integer
        Dim frm As frmBuscar_cuits = My.Forms.frmBuscar_cuits
        frm.ShowDialog()

        If Not frm.CANCELADO Then
            REGISTRO = frm.REGISTRO
        Else
            ' Integer.MinValue is the value callers receive when nothing was chosen.
            REGISTRO = Integer.MinValue
        End If
        frm.Dispose()
        frm = Nothing

        Return REGISTRO

    End Function
End Class
