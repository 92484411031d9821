''' <summary>
''' Lets the user pick a period and the automatic entry types to compute (sales, purchases,
''' withholdings suffered and withholdings made). It runs the shared oCG_Movimientos_automaticos_iva
''' object over them and shows the resulting summarized entries in dg1, with the lines of the
''' selected entry in dg2. The calculation button must run first: it reinitializes the shared object
''' and fills its dsASIENTOS_RESUMIDO dataset. It then enables printing, and enables saving only
''' when at least one valid entry exists. Saving writes nothing here; it clears CANCELADO and hides
''' the form so the caller can act on the flag and the shared data, while closing or Escape leaves
''' CANCELADO True.
''' </summary>
Public Class frmCG_Movimientos_automaticos_iva_grabar

    ''' <summary>
    ''' Starts True, and only the save handler sets it False, so every other way out of the form
    ''' reads as cancelled to whoever opened it.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Public Sub New()
        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
        ' Mostrar items
        Dim x As ListViewItem
        ' The item key is the enum value converted to a string, which is how the calculation
        ' handler finds the item again with lv.Items.Item(key); the blank second subitem later
        ' holds the per-type result mark.
        x = lv.Items.Add(CStr(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.VENTAS), "", 0)
        x.SubItems.Add("Genera el asiento de Ventas con debito a la cuenta de clientes.")
        x.SubItems.Add("")
        '
        x = lv.Items.Add(CStr(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.COMPRAS), "", 0)
        x.SubItems.Add("Genera el asiento de Compras crédito la cuenta de proveedores.")
        x.SubItems.Add("")
        '
        x = lv.Items.Add(CStr(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.RetencionesSufridas), "", 0)
        x.SubItems.Add("Retenciones sufridas.")
        x.SubItems.Add("")
        '
        x = lv.Items.Add(CStr(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.RetencionesPracticadas), "", 0)
        x.SubItems.Add("Retenciones practicadas.")
        x.SubItems.Add("")
        '
        For Each x In lv.Items
            x.Checked = True
        Next
        '
        Me.GrabarToolStripButton.Enabled = False
        Me.ImprimirToolStripButton.Enabled = False

    End Sub

    Private Sub frmCG_Movimientos_importar_IVA_grabar_KeyDown(ByVal sender As Object, _
                                                              ByVal e As System.Windows.Forms.KeyEventArgs) _
                                                              Handles Me.KeyDown
        '[01]
        If e.KeyCode = Keys.Escape Then
            ' Escape reuses the exit handler, so the form closes with CANCELADO unchanged.
            SalirToolStripButton_Click(sender, e)

        End If
    End Sub

    Private Sub cmdBuscarPeriodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarPeriodo.Click
        '[01]
        Dim P As String

        P = LI_buscar_periodo()
        ' An empty result leaves the period already typed untouched.
        If P <> "" Then
            Me.txtPeriodo.Text = P
        End If

    End Sub

    Private Sub CalculosToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculosToolStripButton1.Click
        '	[iniciador]
        Dim bR As Boolean
        Dim bAvisoParcial, bAvisoTotal As Boolean

        ' The period is checked before the shared object is touched, so an invalid period keeps
        ' the previous results, grids and button states as they were.
        If Not PeriodoOk(Me.txtPeriodo.Text) Then
            MostrarError("Período inválido.", "MOVIMIENTOS > IMPORTAR ASIENTOS > IVA", "", Nothing)
            Me.txtPeriodo.Focus()
            Exit Sub
        End If
        ' Recuperar

        Me.Cursor = Cursors.WaitCursor

        ' Year and month are split from the period text and passed to Inicializa on every click,
        ' before any per-type calculation.
        oCG_Movimientos_automaticos_iva.Inicializa(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text))
        bAvisoParcial = False
        bAvisoTotal = False
        '
        If lv.Items.Item(CStr(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.VENTAS)).Checked Then
            ' For each checked type, the detailed calculation runs first, and a summarized entry
            ' titled with the period is built only if it returns True; the third column then shows
            ' a check mark. On False the column shows "X - " plus LAST_ERROR and no summary is
            ' added for that type. Unchecked types keep whatever text their column already had.
            bR = oCG_Movimientos_automaticos_iva.CalcularImputacionesVENTASDetallado()
            If bR Then
                oCG_Movimientos_automaticos_iva.CalcularImputacionesResumidas(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.VENTAS, _
                                                             "RESUMEN DE VENTAS DEL PERIODO " & Me.txtPeriodo.Text)
                lv.Items.Item(CStr(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.VENTAS)).SubItems(2).Text = "√"

            Else
                lv.Items.Item(CStr(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.VENTAS)).SubItems(2).Text = "X - " & oCG_Movimientos_automaticos_iva.LAST_ERROR

            End If
        End If
        '
        If lv.Items.Item(CStr(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.COMPRAS)).Checked Then
            bR = oCG_Movimientos_automaticos_iva.CalcularImputacionCOMPRASDetallado()
            If bR Then
                oCG_Movimientos_automaticos_iva.CalcularImputacionesResumidas(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.COMPRAS, _
                                                             "RESUMEN DE COMPRAS DEL PERIODO " & Me.txtPeriodo.Text)

                lv.Items.Item(CStr(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.COMPRAS)).SubItems(2).Text = "√"

            Else
                lv.Items.Item(CStr(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.COMPRAS)).SubItems(2).Text = "X - " & oCG_Movimientos_automaticos_iva.LAST_ERROR

            End If
        End If
        '
        If lv.Items.Item(CStr(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.RetencionesSufridas)).Checked Then
            bR = oCG_Movimientos_automaticos_iva.CalcularImputacionRetencionesSufridas()
            If bR Then
                oCG_Movimientos_automaticos_iva.CalcularImputacionesResumidas(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.RetencionesSufridas, _
                                                             "RETENCIOENS SUFRIDAS DEL PERIODO " & Me.txtPeriodo.Text)

                lv.Items.Item(CStr(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.RetencionesSufridas)).SubItems(2).Text = "√"

            Else
                lv.Items.Item(CStr(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.RetencionesSufridas)).SubItems(2).Text = "X - " & oCG_Movimientos_automaticos_iva.LAST_ERROR

            End If
        End If
        '
        If lv.Items.Item(CStr(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.RetencionesPracticadas)).Checked Then
            bR = oCG_Movimientos_automaticos_iva.CalcularImputacionRetencionesPracticadas()
            If bR Then
                oCG_Movimientos_automaticos_iva.CalcularImputacionesResumidas(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.RetencionesPracticadas, _
                                                             "RETENCIOENS PRACTICADAS DEL PERIODO " & Me.txtPeriodo.Text)

                lv.Items.Item(CStr(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.RetencionesPracticadas)).SubItems(2).Text = "√"

            Else
                lv.Items.Item(CStr(mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.RetencionesPracticadas)).SubItems(2).Text = "X - " & oCG_Movimientos_automaticos_iva.LAST_ERROR

            End If
        End If
        ' Validar
        If oCG_Movimientos_automaticos_iva.dsASIENTOS_RESUMIDO.ASIENTOS.Count > 0 Then
            ' bAvisoTotal becomes True if any summarized entry is VALIDO, and bAvisoParcial if any
            ' is not, or if there are no entries at all. For example, two valid entries and one
            ' invalid one set both flags, so the error message appears and saving is still
            ' enabled.
            For Each S In oCG_Movimientos_automaticos_iva.dsASIENTOS_RESUMIDO.ASIENTOS
                If S.VALIDO Then
                    bAvisoTotal = True
                Else
                    bAvisoParcial = True
                End If
            Next
        Else
            bAvisoParcial = True
        End If
        Me.Cursor = Cursors.Default
        ' mostrar
        Dim bdt As New BindingSource
        bdt.DataSource = oCG_Movimientos_automaticos_iva.dsASIENTOS_RESUMIDO.ASIENTOS
        ' Entries are listed grouped by TIPO_AUTOMATICO, in dg1's designer-defined columns.
        bdt.Sort = "TIPO_AUTOMATICO"
        '
        ' Mostrar asientos
        '
        dg1.AutoGenerateColumns = False
        dg1.DataSource = bdt
        ' si hay asientos invalidos aviso
        dg2.DataSource = Nothing

        If bAvisoParcial = True Then
            MostrarError("Se han encontrado errores en uno o más subdiarios. Dichos asientos no serán generados.", _
                         "MOVIMIENTOS > IMPORTAR ASIENTOS > IMPORTAR IVA > Calculos", _
                         "Ayúdese del detalle indicado en la columna de ERROR para resolverlo", Nothing)

        End If
        ' Printing is enabled after every completed calculation, even with no valid entry. Saving
        ' is enabled only when a valid entry exists and is otherwise switched off again.
        ImprimirToolStripButton.Enabled = True
        If bAvisoTotal = True Then
            Me.GrabarToolStripButton.Enabled = True
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Me.GrabarToolStripButton.Enabled = False

    End Sub


    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click


        Dim rpt1 As crCG_Movimientos_automaticos_iva
        Dim rpt2 As crCG_Movimientos_automaticos_iva

        ' Both reports are built from the shared object's current data. The detailed one goes to
        ' the first viewer pane and the summarized one to the second, and the viewer is shown
        ' non-modally under this form's title.
        rpt1 = oCG_Movimientos_automaticos_iva.CREATE_REPORT_DETALLADO()
        rpt2 = oCG_Movimientos_automaticos_iva.CREATE_REPORT_RESUMIDO()

        '
        Me.Cursor = Cursors.WaitCursor
        frmReportesViewerConResumen.crv1.ReportSource = rpt1
        frmReportesViewerConResumen.crv2.ReportSource = rpt2
        frmReportesViewerConResumen.Text = Me.Text
        frmReportesViewerConResumen.Show()
        Me.Cursor = Cursors.Default
        '
    End Sub

    Private Sub GrabarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrabarToolStripButton.Click

        ' Counts all summarized entries, valid or not, so this only blocks saving before any
        ' entries exist.
        If oCG_Movimientos_automaticos_iva.dsASIENTOS_RESUMIDO.ASIENTOS.Rows.Count = 0 Then
            MostrarError("No existen registros.", "MOVIMIENTOS > IMPORTAR IVA > Grabar", "Antes de generar los asientos debe solicitar el proceso de datos con click en Cálculos.", Nothing)
            Exit Sub
        End If
        '
        CANCELADO = False
        ' Hidden rather than closed, so the caller can still read CANCELADO from the live form.
        Me.Hide()
        '
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        '[11]
        Me.Close()
    End Sub


    Private Sub dg1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.RowEnter
        '[13]
        Dim bdt As BindingSource
        Dim iTotalDebe As Decimal
        Dim iTotalHaber As Decimal
        ' si rows
        If dg1.Rows.Count > 0 Then
            If e.RowIndex <= dg1.Rows.Count - 1 Then
                bdt = New BindingSource
                bdt.DataSource = oCG_Movimientos_automaticos_iva.dsASIENTOS_RESUMIDO.IMPUTACIONES
                ' Shows only the lines whose NUMERO matches the entered entry's dgcNumero cell, in
                ' RENGLON order.
                bdt.Filter = "NUMERO = " & dg1.Rows(e.RowIndex).Cells("dgcNumero").Value.ToString
                bdt.Sort = "RENGLON"
                dg2.AutoGenerateColumns = False
                dg2.DataSource = bdt
                '
                iTotalDebe = 0
                iTotalHaber = 0
                ' Totals walk every IMPUTACIONES row rather than the filtered view, adding debit
                ' and credit for rows with the same number. For example, lines with debits of 100
                ' and 21 and a credit of 121 show 121.00 in both totals.
                For Each view In oCG_Movimientos_automaticos_iva.dsASIENTOS_RESUMIDO.IMPUTACIONES
                    If view.NUMERO = CInt(dg1.Rows(e.RowIndex).Cells("dgcNumero").Value) Then
                        iTotalDebe += view.IMPORTE_DEBE
                        iTotalHaber += view.IMPORTE_HABER
                    End If
                Next
                ' Groups thousands and keeps two decimals using the current culture's separators,
                ' so 1234567.5 appears as 1,234,567.50 under a comma-grouping culture.
                Me.txtTotal_debe.Text = Format(iTotalDebe, "###,###,##0.00")
                Me.txtTotal_haber.Text = Format(iTotalHaber, "###,###,##0.00")

            End If
        End If
    End Sub

End Class
