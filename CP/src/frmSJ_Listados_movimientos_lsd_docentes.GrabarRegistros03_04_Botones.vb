' Builds fixed-width text records for every employee row in dtEXPORTAR and writes them through the
' form-level writer sw, and handles the form's toolbar, tree and menu events. Type 03 records
' carry each employee's concept totals for the active year, month and liquidation, read from SQL
' Server. Type 04 records carry one summary line per employee, taken from the PADRON row's own
' fields. Every record opens with CRLF, and amounts pass through FormateaNumerico.
' GrabarArchivoTxtRegistros04 closes sw, so the 03 records must be written before it runs.
Imports System.Data.SqlClient
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports GalteMex
Imports Melrilia_Logger

Partial Public Class frmSJ_Listados_movimientos_lsd_docentes
    Inherits System.Windows.Forms.Form

#Region "GRABAR ARCHIVO TXT"

    ''' <summary>
    ''' For each exported employee, sums CANTIDAD and MONTO per concept over that employee's
    ''' receipts in the active period and writes one 03 record per concept, ordered by concept type
    ''' and then code.
    ''' </summary>
    Private Sub GrabarArchivoTxtRegistros03()
        For Each odtPADRON As DataSetSM_Listados_libro_sueldos_digital.PADRONRow In dtEXPORTAR
            Dim dt As New DataTable
            Dim consulta As String
            ' The filter tests the receipt line's TIPO, while the TIPO that is grouped, selected
            ' and later switched on comes from SJ_TABLA_CONCEPTOS through the LEFT JOIN.
            consulta = "SELECT SJ_TABLA_CONCEPTOS.CODIGO, " &
                "SJ_TABLA_CONCEPTOS.DESCRIPCION, " &
                "SJ_TABLA_CONCEPTOS.TIPO, " &
                "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS CANTIDAD, " &
                "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS MONTO " &
                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " &
                "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " &
                "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " &
                "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " &
                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                 "LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                "SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND " &
                "SJ_LIQUIDACIONES_RECIBOS.MES = @MES AND " &
                "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION AND " &
                "SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL AND " &
                 "(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = " & 1 & " OR " &
                 "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = " & 3 & " OR " &
                 "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = " & 2 & " OR " &
                 "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = " & 4 & " OR " &
                 "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = " & 6 & " OR " &
                 "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = " & 5 & " OR " &
                 "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = " & 7 & " ) " &
                "GROUP BY SJ_TABLA_CONCEPTOS.TIPO, SJ_TABLA_CONCEPTOS.CODIGO, SJ_TABLA_CONCEPTOS.DESCRIPCION " &
                " ORDER BY SJ_TABLA_CONCEPTOS.TIPO, SJ_TABLA_CONCEPTOS.CODIGO"
            Using da As New SqlClient.SqlDataAdapter(consulta, CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(SJ_ANIO_ACTIVADO))
                da.SelectCommand.Parameters.AddWithValue("@MES", CInt(SJ_MES_ACTIVADO))
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", CInt(SJ_LIQUIDACION_ACTIVADO))
                ' Receipts are matched by the CUIL looked up from the employee's LEGAJO, while the
                ' record itself writes odtPADRON.CUIL.
                da.SelectCommand.Parameters.AddWithValue("@CUIL", oSJ_TABLA_LEGAJOS.SELECT_CUIL(odtPADRON.LEGAJO))
                da.Fill(dt)
            End Using
            Dim codigo As String
            For Each tblR2 As DataRow In dt.Rows
                ' Concept codes found in the LSD code table are replaced by their mapped code; any
                ' other code is written as stored, trimmed.
                If oSJ_TABLA_CONCEPTOS_LSD.EXISTE(CInt(tblR2.Item("CODIGO"))) Then
                    codigo = oSJ_TABLA_CONCEPTOS_LSD.SELECT_CODIGO_LSD(CInt(tblR2.Item("CODIGO")))
                Else
                    codigo = tblR2.Item("CODIGO").ToString.Trim
                End If
                ' The line break is written before each record rather than after, so records are
                ' separated by a leading CRLF and none ends with one.
                sw.Write(Chr(13) & Chr(10)) ' para ir a un renglon nuevo
                sw.Write("03") 'Tipo de registro
                sw.Write(odtPADRON.CUIL)
                ' The code field is always 10 characters: shorter codes are padded with spaces on
                ' the right, longer ones are cut to their first 10.
                sw.Write(Strings.Left(codigo.ToString.Trim & Space(10), 10))
                ' Quantity goes out as 5 digits with two implied decimals; for example, 2 becomes
                ' "200" after the separator is removed, then "00200".
                sw.Write(FormateaNumerico(tblR2.Item("CANTIDAD"), 5))
                sw.Write("D")
                ' Only the magnitude is written here; the sign travels in the C/D indicator chosen
                ' just below.
                sw.Write(FormateaNumerico(Math.Abs(CDec(tblR2.Item("MONTO"))), 15))
                ' Concept types 1, 3, 4, 5 and 6 write C for a positive total and D otherwise; any
                ' other type reverses that. For example, type 2 with MONTO 500 writes D, and type
                ' 2 with -500 writes C.
                Select Case CByte(tblR2.Item("TIPO"))
                    Case 1, 3, 4, 6, 5
                        If CDec(tblR2.Item("MONTO")) > 0 Then
                            sw.Write("C") 'Código de "C" concepto a favor(haber) del empleado
                        Else
                            sw.Write("D") 'Código de "D" concepto a favor(deberes) del empleado
                        End If
                    Case Else
                        If CDec(tblR2.Item("MONTO")) > 0 Then
                            sw.Write("D") 'Código de "D" concepto a favor(deberes) del empleado
                        Else
                            sw.Write("C") 'Código de "C" concepto a favor(haber) del empleado
                        End If
                End Select
                sw.Write(Space(6)) ' FILLER 
            Next
        Next
    End Sub

    ''' <summary>
    ''' Writes one 04 record per exported employee in table order and numbers each row's RENGLON
    ''' from 1 as it goes.
    ''' </summary>
    Private Sub GrabarArchivoTxtRegistros04()
        'graba registro 04 en Archivo Txt
        Dim REN As Integer = 0
        For cont As Integer = 0 To dtEXPORTAR.Count - 1
            REN = REN + 1
            With dtEXPORTAR(cont)
                .RENGLON = REN
                sw.Write(Chr(13) & Chr(10)) ' para ir a un renglon nuevo
                sw.Write("04") 'Tipo de registro
                sw.Write(.CUIL)
                If .CONYUGE = True Then
                    sw.Write("1") ' Marca de trabajador casado 
                Else
                    sw.Write("0") ' Marca de trabajador casado
                End If
                ' A "00" format pads to two digits (3 becomes "03") but does not truncate, so a
                ' value of 100 or more lengthens the record.
                sw.Write(Format(.CANTIDAD_HIJOS, "00")) 'Cantidad de hijos
                If .TRABAJADOR_CONVENCIONADO = True Then
                    sw.Write("1") 'Marca de trabajador convencionado
                Else
                    sw.Write("0") 'Marca de trabajador convencionado
                End If
                If .SCVO = True Then
                    sw.Write("1") 'Marca de sistema contrato de vitivinícola (SCVO)
                Else
                    sw.Write("0") 'Marca de sistema contrato de vitivinícola (SCVO)
                End If
                If .CORRESPONDE_REDUCCION = True Then
                    sw.Write("1") 'Marca de corresponde reducción
                Else
                    sw.Write("0") 'Marca de corresponde reducción
                End If
                ' Each Format pattern below zero-pads to the width of its mask; for example, 7
                ' with "000" becomes "007".
                sw.Write(Format(.TIPO_EMPLEADOR, "0")) 'Código de tipo de empleador
                ' The bank key is always written as "0".
                sw.Write("0") 'Clave de banco 
                sw.Write(Format(.CODIGO_SITUACION, "00")) 'Código de situación
                sw.Write(Format(.CODIGO_CONDICION, "00")) 'Código de condición
                sw.Write(Format(.CODIGO_ACTIVIDAD, "000")) 'Código de actividad
                sw.Write(Format(.CODIGO_CONTRATACION, "000")) 'Código de tipo de contratación
                sw.Write(Format(.CODIGO_SINIESTRADO, "00")) 'Código de siniestrado
                sw.Write(Format(.CODIGO_ZONA, "00")) 'Código de zona
                ' The three revista codes and days are written unformatted, so their width depends
                ' entirely on the values stored in the row.
                sw.Write(.CODIGO_SITUACION_REVISTA1) 'Código de s. de revista 1
                sw.Write(.DIA_SITUACION_REVISTA1) 'Día situación de revista 1
                sw.Write(.CODIGO_SITUACION_REVISTA2) 'Código de s. de revista 2
                sw.Write(.DIA_SITUACION_REVISTA2) 'Día situación de revista 2
                sw.Write(.CODIGO_SITUACION_REVISTA3) 'Código de s. de revista 3
                sw.Write(.DIA_SITUACION_REVISTA3) 'Día situación de revista 3
                sw.Write(Format(.DIAS_TRABAJADOS, "00"))
                sw.Write(Format(.HORAS_TRABAJADAS_MES, "000")) 'Cantidad de hs. trabajadas en el mes
                sw.Write(FormateaNumerico(.PORCENTAJE_APORTE_ADICIONAL_SS, 5)) 'Porcentaje de aporte adicional obra social
                sw.Write(FormateaNumerico(.PORCENTAJE_TAREA_DIFERENCIAL, 5)) 'Porcentaje de tarea diferencial
                ' The obra social code is held as text; it is parsed to a number and re-padded to
                ' 6 digits ("1234" becomes "001234"), and text that is not numeric makes
                ' Long.Parse throw.
                sw.Write(Format(Long.Parse(.CODIGO_OBRA_SOCIAL), "000000")) 'Código de obra social
                sw.Write(Format(.ADHERENTES_OS, "00")) 'Adherentes
                sw.Write(FormateaNumerico(.REMUNERACION_TIPO9, 15)) 'Movimiento 1(TIPO 9);Remuneración asegurada al SISTEMA INTEGRADO PREVISIONAL
                sw.Write(FormateaNumerico(.REMUNERACION_TIPO8, 15)) 'Movimiento 2(TIPO 8);Remuneración asegurada de aporte adicional obra social
                ' TIPO32 is added into both the movement 3 and movement 4 amounts.
                sw.Write(FormateaNumerico(.REMUNERACION_TIPO25 + .REMUNERACION_TIPO32, 15)) 'Movimiento 3(TIPO 25+TIPO 32);Remuneración asegurada al SISTEMA NACIONALINTEGRADO
                sw.Write(FormateaNumerico(.REMUNERACION_TIPO26 + .REMUNERACION_TIPO32, 15)) 'Movimiento 4(TIPO 26+TIPO 32);Remuneración asegurada al SISTEMA DE RIESGOS DEL TRABAJO
                sw.Write(FormateaNumerico(.REMUNERACION_TIPO27, 15)) 'Movimiento 5(TIPO 27);Remuneración imponible de aporte adicional de obra social
                sw.Write(FormateaNumerico(.REMUNERACION_TIPO20, 15)) 'Movimiento 6(TIPO 20);Remuneración imponible de contribución al FONDO NACIONAL DE EMPLEO
                sw.Write(FormateaNumerico(.REMUNERACION_TOTAL, 15)) 'Movimiento 7;Remuneración total
                sw.Write(FormateaNumerico(.REMUNERACION1, 15)) 'Remuneración código 1 - imponible
                sw.Write(FormateaNumerico(.REMUNERACION2, 15)) 'Remuneración código 2 - asignaciones familiares
                sw.Write(FormateaNumerico(.REMUNERACION3, 15)) 'Remuneración código 3 - S.A.C.
                sw.Write(FormateaNumerico(.REMUNERACION4, 15)) 'Remuneración código 4 - Art. 223 bis LCT - detraccion por vivienda
                sw.Write(FormateaNumerico(.REMUNERACION5, 15)) 'Remuneración código 5 - Art. 103 bis LCT - anticipos al sueldo
                sw.Write(FormateaNumerico(.REMUNERACION6, 15)) 'Remuneración código 6 - Suma que debe adicionar al neto 
                sw.Write(FormateaNumerico(.REMUNERACION7, 15)) 'Remuneración código 7 - Subsidios o similares
                sw.Write(FormateaNumerico(.REMUNERACION8, 15)) 'Remuneración código 8 - incremento salarial
                sw.Write(FormateaNumerico(.REMUNERACION9, 15)) 'Remuneración código 9 - asistencia y puntualidad  
                sw.Write(FormateaNumerico(.REMUNERACION_TIPO28, 15)) 'Remunerción imponible 5 tipo 28
                sw.Write(FormateaNumerico(.REMUNERACION_TIPO29, 15)) 'Remunerción imponible 6 tipo 29
                ' When TIPO24 is zero this field is written as all zeros; otherwise it is
                ' REMUNERACION2 minus TIPO24. For example, 1000 minus 300 gives 700, which is
                ' written as "000000000070000".
                If .REMUNERACION_TIPO24 = 0 Then
                    sw.Write(FormateaNumerico(0, 15))
                Else
                    sw.Write(FormateaNumerico(.REMUNERACION2 - .REMUNERACION_TIPO24, 15))
                End If
                sw.Write(FormateaNumerico(.REMUNERACION_TIPO24, 15)) 'APORTE ADICIONAL OBRA SOCIAL - remuneracion imponible 7
            End With
        Next
        ' Closing the shared writer ends the file, so this must be the last record writer called;
        ' nothing more can be written to sw afterwards.
        sw.Close()
    End Sub

    ''' <summary>
    ''' Renders an amount as a fixed-width digit string with two implied decimals. It formats with
    ''' "0.00", strips the current culture's decimal separator, prefixes 15 zeros and keeps the
    ''' rightmost len characters. For example, 1234.5 with len 15 becomes "1234.50", then "123450",
    ''' then "000000000123450". Digits beyond len are dropped from the left.
    ''' </summary>
    Private Function FormateaNumerico(importe As Object, len As Integer) As String
        ' Zero takes this branch and yields all zeros, for example "00000" for len 5.
        If CDec(importe) >= 0 Then
            FormateaNumerico = Strings.Right("000000000000000" & Replace(Format(CDec(importe), "0.00"), (System.Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator), ""), len)
            FormateaNumerico = Strings.Right("000000000000000" & Replace(Format(CDec(importe), "0.00"), (System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator), ""), len)
        Else
            ' A negative amount keeps a leading "-" and fills the remaining len - 1 places with
            ' its magnitude; for example, -12.3 with len 5 becomes "-1230".
            FormateaNumerico = "-" & Strings.Right("000000000000000" & Replace(Format(Math.Abs(CDec(importe)), "0.00"), (System.Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator), ""), len - 1)
            FormateaNumerico = "-" & Strings.Right("000000000000000" & Replace(Format(Math.Abs(CDec(importe)), "0.00"), (System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator), ""), len - 1)
        End If
    End Function

#End Region

#Region "TOOLSTRIPBUTTONS"

    Private Sub SalirToolStripButton1_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton1.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' The whole export is driven by GRABAR_TXT.
    ''' </summary>
    Private Sub GrabarToolStripButton1_Click(sender As Object, e As EventArgs) Handles GrabarToolStripButton1.Click
        GRABAR_TXT()
    End Sub

    ''' <summary>
    ''' Each tree node opens a modal viewer on one of the form's tables: the full padron, the rows
    ''' to export, the rows with errors, or the observations.
    ''' </summary>
    Private Sub tvExploredores_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tv.NodeMouseDoubleClick
        With e.Node
            Select Case .Name
                Case "NodoPadron"
                    ' The viewer is disposed after closing, so the next access through My.Forms
                    ' builds a fresh instance that receives the current table.
                    With My.Forms.frmListados_movimientos_lsd_padron
                        .dtPadron = dtPADRON
                        .ShowDialog()
                        .Dispose()
                    End With
                Case "NodoPadronExportar"
                    With My.Forms.frmListados_movimientos_lsd_padron_exprtar
                        .dtPadron = dtEXPORTAR
                        .ShowDialog()
                        .Dispose()
                    End With
                Case "NodoPadronErrores"
                    With My.Forms.frmListados_movimientos_lsd_padron_errores
                        .dtPadron = dtERRORES
                        .ShowDialog()
                        .Dispose()
                    End With
                Case "NodoObservaciones"
                    With My.Forms.frmListados_movimientos_lsd_padron_observaciones
                        .dtObservaciones = dtOBSERVACIONES
                        .ShowDialog()
                        .Dispose()
                    End With
            End Select
        End With
    End Sub

    Private Sub CancelarToolStripButton1_Click(sender As Object, e As EventArgs) Handles CancelarToolStripButton1.Click
        ' Only hides the cancel button; no other state is changed here.
        CancelarToolStripButton1.Visible = False
    End Sub

#End Region

#Region "EVENTOS"

    ''' <summary>
    ''' Escape closes the form by reusing the exit button's handler.
    ''' </summary>
    Private Sub frmSJ_Listados_movimientos_lsd_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            SalirToolStripButton1_Click(sender, e)
        End If
    End Sub


    Private Sub ExcluirLegajoSinRecibosToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Changes nothing itself: while saving is enabled, it only warns that the exclusion takes
        ' effect on the next run started from Inicio.
        If GrabarToolStripButton1.Enabled = True Then MostrarInformacion("Los cambios tendrán efecto una vez que reprocesa. Haga click en Inicio nuevamente.", "LISTADOS > MOVIMIENTOS > LIBRO DE SUELDOS DIGITAL")
    End Sub

    Private Sub ExcluirLegajoConErroresToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirLegajoConErroresToolStripMenuItem.Click
        ' Same warning as the receipt-less exclusion, shown only while the save button is enabled.
        If GrabarToolStripButton1.Enabled = True Then MostrarInformacion("Los cambios tendrán efecto una vez que reprocesa. Haga click en Inicio nuevamente.", "LISTADOS > MOVIMIENTOS > LIBRO DE SUELDOS DIGITAL")
    End Sub

    Private Sub CódigosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CódigosToolStripMenuItem.Click
        With My.Forms.frmListados_movimientos_lsd_codigos
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Asks for letterhead options, then builds the per-employee Crystal report for the active
    ''' year, month and liquidation and shows it in the shared report viewer.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(sender As Object, e As EventArgs) Handles ImpresoraToolStripButton.Click
        Dim frm As frmListados_movimientos_liquidacion_libro_sueldos_digital_mebrete
        Me.Cursor = Cursors.WaitCursor
        Dim conMembrete As Boolean
        Dim Numero As Integer
        Dim comoPdf As Boolean
        Dim cancelado As Boolean
        Dim REPORT As ReportDocument
        ' The wait cursor is set before the dialog opens and restored only at the end of this
        ' handler.
        frm = My.Forms.frmListados_movimientos_liquidacion_libro_sueldos_digital_mebrete
        frm.ShowDialog()
        If frm.cancelado = False Then
            If frm.opConMembrete.Checked = True Then
                conMembrete = True
                ' With a letterhead, the starting number comes from the dialog's text box, and
                ' text that is not numeric makes Integer.Parse throw; without a letterhead the
                ' number is 1.
                Numero = Integer.Parse(frm.txtNumero.Text)
            Else
                conMembrete = False
                Numero = 1
            End If
            cancelado = False
        Else
            cancelado = True
        End If
        ' The dialog's choices are copied into locals first, because the dialog is disposed here,
        ' before the report is built.
        frm.Dispose()
        frm = Nothing
        If cancelado = False Then
            ' The report is created and shown only when the letterhead dialog was not cancelled.
            REPORT = oListados_movimientos_libro_sueldos_digital.CrearReportDocumentPorLegajo(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, conMembrete, comoPdf, Numero)
            frmReportesViewer.crv.ReportSource = REPORT
            frmReportesViewer.Text = Me.Text & " - LIBRO DE SUELDOS DIGITAL"
            frmReportesViewer.Show()
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ComoToolStripButton1_Click(sender As Object, e As EventArgs) Handles ComoToolStripButton1.Click
        oAyudas.ComoTrabaja("frmSJ_Listados_movimientos_lsd_v41.txt")
    End Sub

#End Region

End Class
