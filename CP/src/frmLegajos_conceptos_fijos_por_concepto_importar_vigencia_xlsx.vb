''' <summary>
''' Shows a caller-supplied DataTable of imported rows, sorted by NOMBRE, and reports through
''' cancelado whether the user chose to record them; the form hides instead of closing, so the
''' caller reads cancelado and dt afterwards.
''' </summary>
Public Class frmLegajos_conceptos_fijos_por_concepto_importar_vigencia_xlsx

    Public dt As DataTable
    ''' <summary>
    ''' Starts True, so leaving the form any way other than the record button counts as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    '----------------------------------------------------------------------------------------------------
    Private Sub frmLegajos_conceptos_fijos_por_concepto_importar_vigencia_xlsx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim b As New BindingSource
        ' dt must be set before the form loads, and it must have a NOMBRE column for the sort.
        b.DataSource = dt
        b.Sort = "NOMBRE"
        dg.AutoGenerateColumns = False
        dg.DataSource = b
    End Sub
    '----------------------------------------------------------------------------------------------------
    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Dim hay_datos As Boolean = False
        For Each dr As DataRow In dt.Rows
            ' An empty ESTADO, which includes DBNull, marks a row as recordable; one such row is
            ' enough to accept.
            If dr("ESTADO").ToString = "" Then
                hay_datos = True
                Exit For
            End If
        Next
        If hay_datos = False Then
            MessageBox.Show("No hay registros que puedan grabarse.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        Me.cancelado = False
        Me.Hide()

    End Sub
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.cancelado = True
        Me.Hide()
    End Sub
End Class
