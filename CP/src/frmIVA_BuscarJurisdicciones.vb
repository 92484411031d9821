' A picker form that fills its list view with every row of LI_TIPOS_PROVINCIA when constructed and
' hands the chosen code back through public fields. Accepting by button, Enter, double-click or
' F12 all runs one handler. The form hides instead of closing, so the caller reads cancelado and
' codigo afterwards.
Imports System.Data.SqlClient

Public Class frmIVA_BuscarJurisdicciones

    ''' <summary>
    ''' Starts as True, so hiding the form any way other than accepting reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True
    Public codigo As Integer
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        Else
            ' The code is read from subitem 1 because column 0 holds the blank text added while
            ' loading. Integer.Parse throws if that text is not an integer.
            codigo = Integer.Parse(lv.SelectedItems.Item(0).SubItems(1).Text)
            cancelado = False
            ' Hide keeps the instance alive so the caller can still read the fields.
            Me.Hide()

        End If
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub lv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lv.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Runs the same path as Aceptar, including the warning when nothing is selected.
            cmdAceptar_Click(sender, e)
        End If


    End Sub

    Private Sub lv_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv.MouseDoubleClick
        cmdAceptar_Click(sender, e)
    End Sub

    Public Sub New()

        ' La llamada es necesaria para el diseñador.
        InitializeComponent()

        ' Carga el ListView

        Using cn As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using da As New SqlDataAdapter("SELECT * FROM LI_TIPOS_PROVINCIA ORDER BY CODIGO", cn)
                Dim dt As New DataTable
                da.Fill(dt)
                For r = 0 To dt.Rows.Count - 1
                    ' Each row gets a blank first column, so codigo lands at subitem 1 and nombre
                    ' at subitem 2.
                    With lv.Items.Add("")
                        .SubItems.Add(dt.Rows(r).Item("codigo").ToString)
                        .SubItems.Add(dt.Rows(r).Item("nombre").ToString)
                    End With
                Next
            End Using
        End Using

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub frmBuscarJurisdicciones_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        End If
    End Sub
End Class
