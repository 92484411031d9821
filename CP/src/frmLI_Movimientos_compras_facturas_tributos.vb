''' <summary>
''' Taxes (perceptions and other tributes) of the purchase invoice being edited. The caller hands in a copy
''' of its COMPRAS_FACTURAS_IMPUESTOS table and takes it back when CANCELADO is False.
''' </summary>
Public Class frmLI_Movimientos_compras_facturas_tributos

    Public CANCELADO As Boolean = True

    ''' <summary>
    ''' The caller's table is edited in place. Rows are added, changed and deleted directly on it.
    ''' </summary>
    Public PARAMETRO_COMPRAS_FACTURAS_IMPUESTOS As DataSetLI_Movimientos_compras_facturas.COMPRAS_FACTURAS_IMPUESTOSDataTable

    Private bs As BindingSource

    ''' <summary>
    ''' Holds the highest RENGLON handed out so far, and each new row takes the next number.
    ''' </summary>
    Private renglon As Int16 = 0

    Private Sub frmLI_Movimientos_compras_facturas_tributos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The rows are renumbered 1..Count so the counter can continue from Count. For example,
        ' three incoming rows become 1, 2 and 3, and the next new row gets 4.
        For i As Integer = 0 To PARAMETRO_COMPRAS_FACTURAS_IMPUESTOS.Count - 1
            PARAMETRO_COMPRAS_FACTURAS_IMPUESTOS(i).RENGLON = CShort(i + 1)
        Next
        Me.renglon = PARAMETRO_COMPRAS_FACTURAS_IMPUESTOS.Count

        bs = New BindingSource
        bs.DataSource = PARAMETRO_COMPRAS_FACTURAS_IMPUESTOS
        ' Sorting by RENGLON shows the rows in the order they were numbered.
        bs.Sort = "RENGLON"

        ' Only the columns set up in the designer are shown, and these include dgcRenglon, which
        ' Modificar reads.
        dg.AutoGenerateColumns = False
        dg.DataSource = bs

        Totaliza()

    End Sub

    Private Sub frmLI_Movimientos_compras_facturas_tributos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            cmdCancelar_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Adds up IMPORTE over every row in the table and shows the result in the total box. It runs
    ''' after each add, edit and delete.
    ''' </summary>
    Private Sub Totaliza()
        Dim total As Decimal = 0
        For Each reng As DataSetLI_Movimientos_compras_facturas.COMPRAS_FACTURAS_IMPUESTOSRow In PARAMETRO_COMPRAS_FACTURAS_IMPUESTOS
            total += reng.IMPORTE
        Next
        Me.txtImporte_total.Text = Format(total, "###,###,##0.00")
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Copies the tax dialog's fields into the row: type and its description, jurisdiction (null when empty),
    ''' municipal jurisdiction and amount.
    ''' </summary>
    Private Sub CopiarDialogo(oDialogo As frmLI_Movimientos_compras_facturas_tributos_nuevo, fila As DataSetLI_Movimientos_compras_facturas.COMPRAS_FACTURAS_IMPUESTOSRow)
        fila.TIPO = CByte(oDialogo.txtTipo.SelectedValue)
        fila.DESCRIPCION = GalteMex.oLI_TIPOS_IMPUESTOS.SELECT_DESCRIPCION(CByte(oDialogo.txtTipo.SelectedValue))
        If oDialogo.txtCodigo_jurisdiccion.Text <> "" Then
            fila.TIPO_JURISDICCION_IIBB = Short.Parse(oDialogo.txtCodigo_jurisdiccion.Text)
        Else
            fila.TIPO_JURISDICCION_IIBB = DBNull.Value
        End If
        fila.JURISDICCION_MUNICIPAL = oDialogo.txtJurisdiccion_municipal.Text
        fila.IMPORTE = Decimal.Parse(oDialogo.txtImporte.Text)
    End Sub

    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click

        ' The form's default instance is used here. Disposing it afterwards means the next access
        ' creates a fresh, empty dialog.
        Dim oDialogo As frmLI_Movimientos_compras_facturas_tributos_nuevo = frmLI_Movimientos_compras_facturas_tributos_nuevo
        oDialogo.ShowDialog()

        If Not oDialogo.cancelado Then
            ' The row is created detached, then numbered and filled, and only then added. This way
            ' the table only ever holds complete rows.
            Dim fila As DataSetLI_Movimientos_compras_facturas.COMPRAS_FACTURAS_IMPUESTOSRow = PARAMETRO_COMPRAS_FACTURAS_IMPUESTOS.NewCOMPRAS_FACTURAS_IMPUESTOSRow
            Me.renglon += 1
            fila.RENGLON = Me.renglon
            CopiarDialogo(oDialogo, fila)
            PARAMETRO_COMPRAS_FACTURAS_IMPUESTOS.AddCOMPRAS_FACTURAS_IMPUESTOSRow(fila)
            Totaliza()
        End If

        oDialogo.Dispose()
        oDialogo = Nothing

    End Sub

    Private Sub ModificarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton.Click

        If dg.CurrentRow IsNot Nothing Then
            Dim oDialogo As frmLI_Movimientos_compras_facturas_tributos_nuevo = frmLI_Movimientos_compras_facturas_tributos_nuevo
            ' The row is found through its RENGLON key taken from the grid cell, so the position
            ' of the row in the grid doesn't matter.
            Dim fila As DataSetLI_Movimientos_compras_facturas.COMPRAS_FACTURAS_IMPUESTOSRow = PARAMETRO_COMPRAS_FACTURAS_IMPUESTOS.FindByRENGLON(CShort(dg.CurrentRow.Cells("dgcRenglon").Value))
            oDialogo.txtTipo.SelectedValue = fila.TIPO
            ' A null jurisdiction is shown as an empty code and an empty name.
            If fila.TIPO_JURISDICCION_IIBB IsNot DBNull.Value Then
                oDialogo.txtCodigo_jurisdiccion.Text = fila.TIPO_JURISDICCION_IIBB.ToString
                oDialogo.txtDescripcion_jurisdiccion.Text = GalteMex.oLI_TIPOS_PROVINCIAS.SELECT_NOMBRE(CShort(fila.TIPO_JURISDICCION_IIBB))
            Else
                oDialogo.txtCodigo_jurisdiccion.Text = ""
                oDialogo.txtDescripcion_jurisdiccion.Text = ""
            End If
            oDialogo.txtJurisdiccion_municipal.Text = fila.JURISDICCION_MUNICIPAL
            oDialogo.txtImporte.Text = Format(fila.IMPORTE, "###,###,##0.00")

            oDialogo.ShowDialog()

            ' The fields are copied only after the dialog is accepted, so cancelling leaves the
            ' row untouched.
            If Not oDialogo.cancelado Then
                CopiarDialogo(oDialogo, fila)
                Totaliza()
            End If

            oDialogo.Dispose()
            oDialogo = Nothing
        End If

    End Sub

    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click
        If dg.CurrentRow IsNot Nothing Then
            ' Removing a bound grid row deletes its DataRow. AcceptChanges then takes it out of
            ' the table, so Totaliza never reads IMPORTE from a deleted row, which would throw. It
            ' also marks every remaining row as unchanged.
            dg.Rows.Remove(dg.CurrentRow)
            PARAMETRO_COMPRAS_FACTURAS_IMPUESTOS.AcceptChanges()
            Totaliza()
        End If
    End Sub

    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        ' Insert adds a tax, Delete removes the current one, and Return edits it.
        If e.KeyCode = Keys.Insert Then
            NuevoToolStripButton_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            BorrarToolStripButton_Click(sender, e)
        ElseIf e.KeyCode = Keys.Return Then
            ModificarToolStripButton_Click(sender, e)
        End If
    End Sub

End Class
