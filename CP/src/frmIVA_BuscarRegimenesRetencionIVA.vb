' Loads retention-regime rows from the database into the list when the form is built, then lets
' the user pick one with a button, Enter or double-click. The chosen code and a cancel flag stay
' in public fields, and the form is hidden rather than closed so the caller can read them
' afterwards.
Imports System.Data.SqlClient

Public Class frmIVA_BuscarRegimenesRetencionIVA
    ''' <summary>
    ''' Starts True, so closing the form any way other than a successful accept counts as a cancel.
    ''' </summary>
    Public cancelado As Boolean = True
    Public codigo As Integer

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click, Button1.Click
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The code is read from the second column because each row's first column holds an empty
        ' label.
        codigo = Integer.Parse(lv.SelectedItems(0).SubItems(1).Text)
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click, Button2.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub lv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lv.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter goes through the accept logic, including the no-selection check.
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub lv_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv.MouseDoubleClick
        cmdAceptar_Click(sender, e)
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Using cn As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Using da As New SqlDataAdapter("SELECT * FROM TABLA_RETENCIONES_IVA ORDER BY CODIGO", cn)

                Dim dt As New DataTable
                da.Fill(dt)

                Dim li As ListViewItem


                For i As Integer = 0 To dt.Rows.Count - 1
                    li = lv.Items.Add("")
                    li.SubItems.Add(dt.Rows(i).Item("codigo").ToString)
                    li.SubItems.Add(dt.Rows(i).Item("descripcion").ToString)
                Next

            End Using

        End Using

    End Sub

End Class
