Imports GalteMex
Imports Melrilia_Logger

''' <summary>
''' Archivos > Tabla de CUITs > Activar: lists the deactivated CUITs; the one chosen is left in registro,
''' and cancelado stays True when none is.
''' </summary>
Public Class frmArchivos_admin_cuits3_inactivas
    Public cancelado As Boolean = True
    Public registro As Integer

    Private dtTABLA_CUITS As New DataTable
    Private bsTABLA_CUITS As New BindingSource

    Private Sub CargarDataGridView()
        Using sqlCN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCN.Open()
            Dim sSQL As String = oTABLA_CUIT.SQL & " WHERE TABLA_CUITS.ACTIVO = @ACTIVO"
            Using sqlDA = New SqlClient.SqlDataAdapter(sSQL, sqlCN)
                sqlDA.SelectCommand.Parameters.AddWithValue("@ACTIVO", False)
                sqlDA.Fill(dtTABLA_CUITS)

                bsTABLA_CUITS.DataSource = dtTABLA_CUITS
                bsTABLA_CUITS.Sort = "NOMBRE"
                dg.AutoGenerateColumns = False
                dg.DataSource = bsTABLA_CUITS
            End Using
        End Using
    End Sub

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        CargarDataGridView()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Hide ends ShowDialog but keeps the form alive, so Activar can still read cancelado and registro.
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub cmdSeleccionar_Click(sender As Object, e As EventArgs) Handles cmdSeleccionar.Click
        If dg.CurrentRow Is Nothing Then
            MostrarError("Seleccione una CUIT.", "ARCHIVOS > CUITS > Activar", "", Nothing)
            Exit Sub
        End If

        registro = CInt(dg.CurrentRow.Cells("dgcRegistro").Value)
        cancelado = False
        Me.Hide()
    End Sub

End Class
