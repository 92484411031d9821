' Shows a pick list of provinces read from the database and hands the chosen code back through
' public fields. The form hides instead of closing, so after ShowDialog returns the caller reads
' CANCELADO and, when it is False, PARAMETRO_CODIGO.
Imports System.Data.SqlClient
Imports GalteMex
Public Class frmLI_Buscar_provincia
    ''' <summary>
    ''' Starts True so that closing the window any other way counts as a cancel.
    ''' </summary>
    Public CANCELADO As Boolean = True
    Public PARAMETRO_CODIGO As Int16

    '-----------------------------------------------------------------------------------------------------------
    'CONTRUCTOR DE CLASE
    '-----------------------------------------------------------------------------------------------------------
    Public Sub New()

        Me.InitializeComponent()

        Using cConexion_OBRAS_SOCIALES_GENERAL As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cConexion_OBRAS_SOCIALES_GENERAL.Open()
            Using cOrdenSQL As New SqlDataAdapter("SELECT * FROM LI_TIPOS_PROVINCIA ORDER BY CODIGO", cConexion_OBRAS_SOCIALES_GENERAL)
                Dim dt As New DataTable
                cOrdenSQL.Fill(dt)
                For I = 0 To dt.Rows.Count - 1 Step 1
                    ' The item text stays empty, so CODIGO lands at SubItems(1) and NOMBRE at
                    ' SubItems(2); index 0 is the item text itself.
                    Dim oLV = lv.Items.Add("")
                    oLV.SubItems.Add(dt.Rows(I)("CODIGO").ToString)
                    oLV.SubItems.Add(dt.Rows(I)("NOMBRE").ToString)
                Next
            End Using
        End Using

    End Sub
    '-----------------------------------------------------------------------------------------------------------
    '-----------------------------------------------------------------------------------------------------------

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click

        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Int16.Parse throws if the stored code is not a whole number from -32768 to 32767.
        PARAMETRO_CODIGO = Int16.Parse(lv.SelectedItems(0).SubItems(1).Text)
        CANCELADO = False
        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub lv_KeyDown(sender As Object, e As KeyEventArgs) Handles lv.KeyDown
        ' Enter and double-click both go through the accept handler, so they get the same
        ' empty-selection check.
        If e.KeyCode = Keys.Enter Then
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub lv_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lv.MouseDoubleClick
        cmdAceptar_Click(sender, e)
    End Sub

End Class
