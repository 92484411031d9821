' Imports accounting entries from a user-chosen file into the object
' oCG_Movimientos_importacion_asientos_xml, checks them, and lets the user print them, print their
' errors, or save them. The object keeps its state between clicks: Import loads dsASIENTOS and its
' ERRORES table, and the print and save handlers later read that same loaded data. Import
' therefore has to run first, and it decides whether the print-errors and save buttons are
' enabled.
Imports Melrilia_Logger.Module1
Imports GalteMex

Public Class frmListados_contabilidad_imputaciones
    Dim OpenFileDlg As New OpenFileDialog
    Private Sub ImprimirToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton1.Click
        ' The report is built from whatever the last import left in the object. The viewer form's
        ' default instance is disposed after each showing, and VB creates a fresh one the next
        ' time it is referenced.
        Dim CrListadosSesiones_asientos As crCG_Listados_contabilidad_imputaciones = oCG_Movimientos_importacion_asientos_xml.CREATE_REPORT()
        Me.Cursor = Cursors.WaitCursor
        frmReportesViewer.crv.ReportSource = CrListadosSesiones_asientos
        frmReportesViewer.Text = MyBase.Text
        frmReportesViewer.ShowDialog()
        frmReportesViewer.Dispose()
        CrListadosSesiones_asientos.Close()
        CrListadosSesiones_asientos.Dispose()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub
    Private Sub EventoProceso()
        Application.DoEvents()
    End Sub

    Private Sub ImportarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarToolStripButton1.Click

        ' Any dialog result other than Cancel goes ahead, and an empty file name is still rejected
        ' on the next line.
        If OpenFileDlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            If OpenFileDlg.FileName <> "" Then
                oCG_Movimientos_importacion_asientos_xml.deserialize(OpenFileDlg.FileName)
                ' With no entry rows the import stops here and leaves the buttons as they were.
                If oCG_Movimientos_importacion_asientos_xml.dsASIENTOS.ASIENTOS1.Count = 0 Then
                    MostrarError("No se encontró el registro de asiento.", "MOVIMIENTOS > IMPORTACION > ASIENTOS > Importar")
                    Exit Sub
                End If
                ' Only the first row's description is checked against existing entries. Answering
                ' No disables saving, so this file cannot be written.
                If oCG_ASIENTOS.EXISTE_DESCRIPCION(oCG_Movimientos_importacion_asientos_xml.dsASIENTOS.ASIENTOS1.Item(0).DESCRIPCION) Then
                    If MostrarPregunta("Se encontró un asiento con idéntica descripción. " & vbCrLf & vbCrLf & "Ignorar y continuar?", "MOVIMIENTOS > IMPORTAR ASIENTO > Importar", Windows.Forms.MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        GrabarToolStripButton1.Enabled = False
                        Exit Sub
                    End If
                End If

                oCG_Movimientos_importacion_asientos_xml.ControlErrores()
                If oCG_Movimientos_importacion_asientos_xml.dsASIENTOS.ERRORES.Count > 0 Then
                    ' The log is rebuilt on every import, with each error followed by a blank
                    ' line, so two errors A and B give "A", blank, "B", blank.
                    txtLog.Text = ""
                    For i = 0 To oCG_Movimientos_importacion_asientos_xml.dsASIENTOS.ERRORES.Count - 1
                        Dim rw As DataSetCG_Movimientos_imprtar_asientos_xml.ERRORESRow = oCG_Movimientos_importacion_asientos_xml.dsASIENTOS.ERRORES.Item(i)
                        txtLog.Text = txtLog.Text & rw.ERRORR & vbCrLf & vbCrLf
                    Next

                    ImprimirErroresToolStripButton1.Enabled = True
                    GrabarToolStripButton1.Enabled = False
                Else
                    ImprimirErroresToolStripButton1.Enabled = False
                    GrabarToolStripButton1.Enabled = True
                    txtLog.Text = "No se encontraron errores!"
                End If
                ' Printing is allowed whether or not errors were found, while saving needs an
                ' empty ERRORES table.
                ImprimirToolStripButton1.Enabled = True
                MostrarInformacion("Proceso concluido.")
            End If
        End If
    End Sub
    Private Sub ImprimirErroresToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirErroresToolStripButton1.Click
        Dim CrListadosSesiones_asientos As crCG_Listados_contabilidad_imputaciones_errores = oCG_Movimientos_importacion_asientos_xml.CREATE_REPORT_ERRORES()
        Me.Cursor = Cursors.WaitCursor
        frmReportesViewer.crv.ReportSource = CrListadosSesiones_asientos
        frmReportesViewer.Text = MyBase.Text
        frmReportesViewer.ShowDialog()
        frmReportesViewer.Dispose()
        CrListadosSesiones_asientos.Close()
        CrListadosSesiones_asientos.Dispose()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub GrabarToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrabarToolStripButton1.Click
        Me.Cursor = Cursors.WaitCursor
        oCG_Movimientos_importacion_asientos_xml.GRABAR_ASIENTOS()
        Me.Cursor = Cursors.Default
        MostrarInformacion("Los registros ha sido grabados.")
        ' Closing after saving means the same loaded data cannot be saved twice from this form.
        Me.Close()
    End Sub
End Class
