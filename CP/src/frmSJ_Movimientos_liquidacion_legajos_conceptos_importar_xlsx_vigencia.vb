Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_xlsx_vigencia

    Public dt As DataTable
    ''' <summary>
    ''' Starts True, so closing with Esc or the window box also counts as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmLegajosConceptosFijosPorConcepto_importar_xlsx_Load( _
            sender As Object, _
            e As EventArgs _
        ) Handles MyBase.Load

        Dim mbs As New BindingSource()
        mbs.DataSource = dt
        mbs.Sort = "NOMBRE"

        dg.AutoGenerateColumns = False
        dg.DataSource = mbs
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click

        Dim es_posible_grabar As Boolean = False
        For Each row As DataRow In dt.Rows
            ' Each "ok" value must convert to Boolean; one true row is enough to save.
            If row("ok") Then
                es_posible_grabar = True
                Exit For
            End If
        Next
        If Not es_posible_grabar Then
            MessageBox.Show( _
                "No hay registros que puedan grabarse.", _
                "ATENCION", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Error _
            )
            Exit Sub
        End If

        Me.cancelado = False
        ' no se puede grabar sin ok, pues los activos ya lo cargan desde el
        ' Excel

        ' dt y cancelado indican que se deben importar los OK
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click

        ' dt y cancelado indican que no se deben importar los OK
        Me.cancelado = True
        ' Hiding ends the dialog but keeps the form, so the caller can still read dt and
        ' cancelado.
        Me.Hide()

    End Sub


End Class
