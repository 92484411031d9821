Imports GalteMex

''' <summary>
''' Lists the accounts of the open fiscal year. Devuelve REGISTRO con CANCELADO = False.
''' </summary>
Public Class frmCG_Buscar_cuenta
    ''' <summary>
    ''' CANCELADO becomes False only when Aceptar finds a current row.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' REGISTRO holds the account's REGISTRO key, not its CODIGO. It is meaningful only when
    ''' CANCELADO is False.
    ''' </summary>
    Public REGISTRO As Integer

    Public Sub New()
        InitializeComponent()
        ' The list is loaded once, when the form is constructed. It covers only the current
        ' company and fiscal year and is ordered by CODIGO, so a reused instance keeps the rows it
        ' had at creation.
        Using da As New SqlClient.SqlDataAdapter("SELECT REGISTRO, CODIGO, DESCRIPCION FROM CG_TABLA_CUENTAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO ORDER BY CODIGO", CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            Dim dt As New DataTable
            da.Fill(dt)
            dg.DataSource = dt
        End Using
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The dgcRegistro column carries the REGISTRO key from the query, and CInt turns the cell
        ' value into it.
        REGISTRO = CInt(dg.CurrentRow.Cells("dgcRegistro").Value)
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' A double-click, F12 and the Aceptar button all take the same path, including the empty-grid
    ''' check.
    ''' </summary>
    Private Sub dg_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg.CellDoubleClick
        cmdAceptar_Click(sender, e)
    End Sub

    Private Sub frmCG_Buscar_cuenta_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        End If
    End Sub
End Class
