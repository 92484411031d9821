''' <summary>
''' Dialog for reviewing and editing the tax lines of a sales invoice, held in a table that the
''' caller passes in, with a running total of their amounts. Before showing it, the caller sets the
''' PARAMETRO fields. Load numbers the rows, binds them to the grid sorted by line number and
''' computes the total. New and Modify open a second dialog, passing on the point of sale and
''' document type, copy its fields into a row and recompute the total. Accept and Cancel only hide
''' the form, so afterwards the caller reads CANCELADO and the edited table from the same instance.
''' </summary>
Public Class frmLI_Movimientos_ventas_facturas_tributos

    ''' <summary>
    ''' Starts True, so closing the window any way other than accept leaves the result as cancelled.
    ''' </summary>
    Public CANCELADO As Boolean = True

    ''' <summary>
    ''' Edited in place: rows added, changed or deleted here are already in the caller's table, and
    ''' cancelling does not undo them.
    ''' </summary>
    Public PARAMETRO_VENTAS_FACTURAS_IMPUESTOS As DataSetLI_Movimientos_ventas_facturas.VENTAS_FACTURAS_IMPUESTOSDataTable
    Public PARAMETRO_PUNTO_VENTA As Integer

    Public PARAMETRO_TIPO_DOCUMENTO As GalteMex.mLI_TIPOS.LI_TiposDocumentoENUM

    Private bs As BindingSource

    Private renglon As Int16 = 0


    Private Sub frmMovimientos_ventas_facturas_dialogo_impuestos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Renumbers from 1 so the lines are contiguous and unique, which FindByRENGLON in Modify
        ' relies on.
        For i As Integer = 0 To PARAMETRO_VENTAS_FACTURAS_IMPUESTOS.Count - 1
            PARAMETRO_VENTAS_FACTURAS_IMPUESTOS(i).RENGLON = CShort(i + 1)
        Next

        Me.renglon = PARAMETRO_VENTAS_FACTURAS_IMPUESTOS.Count

        bs = New BindingSource
        bs.DataSource = PARAMETRO_VENTAS_FACTURAS_IMPUESTOS

        ' Keeps the grid in line order, so grid position cannot be used to find a row.
        bs.Sort = "RENGLON"

        ' Columns come from the designer, and Modify reads the line number from the column named
        ' dgcRenglon.
        dg.AutoGenerateColumns = False
        dg.DataSource = bs

        Totaliza()

    End Sub

    Private Sub frmMovimientos_ventas_facturas_dialogo_impuestos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Keyboard shortcuts call the button handlers, so the result is the same as clicking the
        ' buttons.
        If e.KeyCode = Keys.F12 Then
            ' aceptar
            cmdAceptar_Click(sender, e)


        ElseIf e.KeyCode = Keys.Escape Then
            ' cancelar
            cmdCancelar_Click(sender, e)

        End If
    End Sub

    ''' <summary>
    ''' Adds IMPORTE over the table's rows and shows the sum with thousands separators and two
    ''' decimals. For example, 1000.5 and 21 give "1,021.50".
    ''' </summary>
    Private Sub Totaliza()

        Dim total As Decimal = 0

        For Each reng As DataSetLI_Movimientos_ventas_facturas.VENTAS_FACTURAS_IMPUESTOSRow In PARAMETRO_VENTAS_FACTURAS_IMPUESTOS
            total += reng.IMPORTE
        Next

        Me.txtImporte_total.Text = Format(total, "###,###,##0.00")

    End Sub


    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        CANCELADO = False
        ' Hide rather than Close keeps the instance, so the caller can still read CANCELADO.
        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()

    End Sub

    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click

        ' Uses the form's default instance. It is disposed at the end, so the next use gets a
        ' fresh one.
        Dim oDialogo As frmLI_Movimientos_ventas_facturas_tributos_nuevo = frmLI_Movimientos_ventas_facturas_tributos_nuevo
        oDialogo.PARAMETRO_PUNTO_VENTA = Me.PARAMETRO_PUNTO_VENTA
        oDialogo.PARAMETRO_TIPO_DOCUMENTO = Me.PARAMETRO_TIPO_DOCUMENTO
        oDialogo.ShowDialog()

        If Not oDialogo.cancelado Then
            ' Crea una nevo renglon
            Dim MOVIMIENTOS_renglon As DataSetLI_Movimientos_ventas_facturas.VENTAS_FACTURAS_IMPUESTOSRow = PARAMETRO_VENTAS_FACTURAS_IMPUESTOS.NewVENTAS_FACTURAS_IMPUESTOSRow
            ' Incremented before use, so the new line takes a number that no row has had.
            Me.renglon += 1

            MOVIMIENTOS_renglon.RENGLON = Me.renglon
            MOVIMIENTOS_renglon.TIPO = CByte(oDialogo.txtTipo.SelectedValue)
            MOVIMIENTOS_renglon.DESCRIPCION = GalteMex.oLI_TIPOS_IMPUESTOS.SELECT_DESCRIPCION(CByte(oDialogo.txtTipo.SelectedValue))

            ' An empty jurisdiction code is stored as DBNull, which Modify tests for.
            If oDialogo.txtCodigo_jurisdiccion.Text <> "" Then
                MOVIMIENTOS_renglon.TIPO_JURISDICCION_IIBB = Short.Parse(oDialogo.txtCodigo_jurisdiccion.Text)
            Else
                MOVIMIENTOS_renglon.TIPO_JURISDICCION_IIBB = DBNull.Value
            End If
            MOVIMIENTOS_renglon.JURISDICCION_MUNICIPAL = oDialogo.txtJurisdiccion_municipal.Text

            If oDialogo.txtBase_imponible.Text <> "" Then
                MOVIMIENTOS_renglon.BASE_IMPONIBLE = Decimal.Parse(oDialogo.txtBase_imponible.Text)
            Else
                ' Decimal.MinValue marks "no taxable base". Modify turns it back into an empty
                ' text box, and the alicuota uses Single.MinValue the same way.
                MOVIMIENTOS_renglon.BASE_IMPONIBLE = Decimal.MinValue
            End If

            If oDialogo.txtAlicuota.Text <> "" Then
                MOVIMIENTOS_renglon.ALICUOTA = Single.Parse(oDialogo.txtAlicuota.Text)
            Else
                MOVIMIENTOS_renglon.ALICUOTA = Single.MinValue
            End If

            ' The amount is parsed with no check for empty text.
            MOVIMIENTOS_renglon.IMPORTE = Decimal.Parse(oDialogo.txtImporte.Text)

            ' Adding the row to the table makes it appear in the grid through the BindingSource.
            PARAMETRO_VENTAS_FACTURAS_IMPUESTOS.AddVENTAS_FACTURAS_IMPUESTOSRow(MOVIMIENTOS_renglon)

            Totaliza()

        End If

        oDialogo.Dispose()
        oDialogo = Nothing


    End Sub

    Private Sub ModificarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton.Click

        If dg.CurrentRow IsNot Nothing Then
            Dim oDialogo As frmLI_Movimientos_ventas_facturas_tributos_nuevo = frmLI_Movimientos_ventas_facturas_tributos_nuevo
            oDialogo.PARAMETRO_PUNTO_VENTA = Me.PARAMETRO_PUNTO_VENTA
            oDialogo.PARAMETRO_TIPO_DOCUMENTO = Me.PARAMETRO_TIPO_DOCUMENTO
            ' Finds the row by its line number rather than by grid index, because the grid is
            ' sorted.
            Dim MOVIMIENTOS_renglon As DataSetLI_Movimientos_ventas_facturas.VENTAS_FACTURAS_IMPUESTOSRow = PARAMETRO_VENTAS_FACTURAS_IMPUESTOS.FindByRENGLON(CShort(dg.CurrentRow.Cells("dgcRenglon").Value))
            oDialogo.txtTipo.SelectedValue = MOVIMIENTOS_renglon.TIPO

            If MOVIMIENTOS_renglon.TIPO_JURISDICCION_IIBB IsNot DBNull.Value Then
                oDialogo.txtCodigo_jurisdiccion.Text = MOVIMIENTOS_renglon.TIPO_JURISDICCION_IIBB.ToString
                oDialogo.txtDescripcion_jurisdiccion.Text = GalteMex.oTIPOS_PROVINCIAS.SELECT_NOMBRE(CShort(MOVIMIENTOS_renglon.TIPO_JURISDICCION_IIBB))
            Else
                oDialogo.txtCodigo_jurisdiccion.Text = ""
                oDialogo.txtDescripcion_jurisdiccion.Text = ""
            End If
            oDialogo.txtJurisdiccion_municipal.Text = MOVIMIENTOS_renglon.JURISDICCION_MUNICIPAL

            ' The text is formatted with thousands separators, for example 1234.5 becomes
            ' "1,234.50". Decimal.Parse and Single.Parse accept these separators when the text
            ' comes back. The rate is shown with two decimals, so a rate with more digits comes
            ' back rounded.
            oDialogo.txtBase_imponible.Text = If(MOVIMIENTOS_renglon.BASE_IMPONIBLE = Decimal.MinValue, "", Format(MOVIMIENTOS_renglon.BASE_IMPONIBLE, "###,###,##0.00"))
            oDialogo.txtAlicuota.Text = If(MOVIMIENTOS_renglon.ALICUOTA = Single.MinValue, "", Format(MOVIMIENTOS_renglon.ALICUOTA, "###,###,##0.00"))
            oDialogo.txtImporte.Text = Format(MOVIMIENTOS_renglon.IMPORTE, "###,###,##0.00")

            oDialogo.ShowDialog()

            ' The found row is changed in place, so its line number and position stay the same.
            If Not oDialogo.cancelado Then

                MOVIMIENTOS_renglon.TIPO = CByte(oDialogo.txtTipo.SelectedValue)
                MOVIMIENTOS_renglon.DESCRIPCION = GalteMex.oLI_TIPOS_IMPUESTOS.SELECT_DESCRIPCION(CByte(oDialogo.txtTipo.SelectedValue))

                If oDialogo.txtCodigo_jurisdiccion.Text <> "" Then
                    MOVIMIENTOS_renglon.TIPO_JURISDICCION_IIBB = Short.Parse(oDialogo.txtCodigo_jurisdiccion.Text)
                Else
                    MOVIMIENTOS_renglon.TIPO_JURISDICCION_IIBB = DBNull.Value
                End If
                MOVIMIENTOS_renglon.JURISDICCION_MUNICIPAL = oDialogo.txtJurisdiccion_municipal.Text

                If oDialogo.txtBase_imponible.Text <> "" Then
                    MOVIMIENTOS_renglon.BASE_IMPONIBLE = Decimal.Parse(oDialogo.txtBase_imponible.Text)
                Else
                    MOVIMIENTOS_renglon.BASE_IMPONIBLE = Decimal.MinValue
                End If

                If oDialogo.txtAlicuota.Text <> "" Then
                    MOVIMIENTOS_renglon.ALICUOTA = Single.Parse(oDialogo.txtAlicuota.Text)
                Else
                    MOVIMIENTOS_renglon.ALICUOTA = Single.MinValue
                End If

                MOVIMIENTOS_renglon.IMPORTE = Decimal.Parse(oDialogo.txtImporte.Text)

                Totaliza()

            End If

            oDialogo.Dispose()
            oDialogo = Nothing
        End If


    End Sub

    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click

        If dg.CurrentRow IsNot Nothing Then
            ' Removing the bound grid row deletes its DataRow. AcceptChanges then drops deleted
            ' rows from the table before Totaliza reads IMPORTE, and it also marks every other row
            ' as unchanged.
            dg.Rows.Remove(dg.CurrentRow)
            PARAMETRO_VENTAS_FACTURAS_IMPUESTOS.AcceptChanges()
            Totaliza()
        End If

    End Sub


    ''' <summary>
    ''' Same outcome as accept.
    ''' </summary>
    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CANCELADO = False
        Me.Hide()

    End Sub

    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown

        ' In the grid, Insert adds a line, Delete removes the current one and Return edits it.
        If e.KeyCode = Keys.Insert Then
            NuevoToolStripButton_Click(sender, e)

        ElseIf e.KeyCode = Keys.Delete Then
            BorrarToolStripButton_Click(sender, e)

        ElseIf e.KeyCode = Keys.Return Then
            ModificarToolStripButton_Click(sender, e)

        End If
    End Sub

End Class
