' Lists the voucher types that accept electronic invoicing in a list view and lets the user pick
' one, for a caller that checks cancelado and then codigo_comprobante. The constructor fills the
' list from SQL Server before the form is shown. Aceptar takes the code from the selected row and
' clears cancelado, while Cancelar leaves it set; both only hide the form.
Imports System.Data.SqlClient
Imports GalteMex
Public Class frmHerramientas_consultas_web_service_dialogo_comprobantes

    ''' <summary>
    ''' Starts True so any close that skips Aceptar reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True
    Public codigo_comprobante As Integer

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Seleccione un comprobante.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            lv.Focus()
        Else
            ' Subitem 1 holds TIPO_AFIP because column 0 is left blank; Integer.Parse throws if
            ' that text is not an integer.
            codigo_comprobante = Integer.Parse(lv.SelectedItems(0).SubItems(1).Text)
            cancelado = False
            Me.Hide()
        End If
    End Sub

    Sub New()
        InitializeComponent()

        Using Conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            Conexion.Open()
            'Codigo de comprobante(tipo_afip), Descripción
            Using Adaptador As New SqlDataAdapter("SELECT TIPO_AFIP, DESCRIPCION FROM LI_TIPOS_COMPROBANTE WHERE ADMITE_FACTURA_ELECTRONICA = 1 AND NOT TIPO_AFIP IS NULL ORDER BY TIPO_AFIP", Conexion)
                Dim DataTable As New DataTable
                Adaptador.Fill(DataTable)
                For i As Integer = 0 To DataTable.Rows.Count - 1
                    ' The first column stays empty so that code and description land in subitems 1
                    ' and 2, the positions cmdAceptar_Click reads.
                    Dim lvi As ListViewItem = lv.Items.Add("")
                    lvi.SubItems.Add(DataTable.Rows(i).Item("tipo_afip").ToString)
                    lvi.SubItems.Add(DataTable.Rows(i).Item("descripcion").ToString)
                Next
            End Using
        End Using

    End Sub

    Private Sub lv_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles lv.KeyPress
        Module1.KeyPressed(e, Module1.KeyPressedEnum.Otros)
    End Sub

End Class
