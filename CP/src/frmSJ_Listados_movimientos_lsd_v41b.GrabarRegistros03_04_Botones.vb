' Writes the 03 and 04 records of a fixed-width text export built from the employee roster in
' dtEXPORTAR, and handles this form's toolbar, tree and menu events. Both record writers sort
' dtEXPORTAR's default view by CUIL and write through the shared writer sw. Each record starts
' with a line break rather than ending with one. GrabarArchivoTxtRegistros04 closes sw when it
' finishes, so any writing to sw has to happen before it is called. Type 03 lines come from
' concept rows queried per employee from SQL Server, type 04 lines from the roster's own columns,
' and both pass their amounts through FormateaNumerico.
Imports System.IO
Imports GalteMex
Imports GalteMex.Module1
Imports GalteMex.SJ_Module1
Imports Melrilia_Logger.Module1
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmSJ_Listados_movimientos_lsd_v41b
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one 03 record for each concept of each exported employee, with employees in CUIL
    ''' order and concepts ordered by code. The query is run once per employee, so the number of
    ''' database round trips equals the number of roster rows.
    ''' </summary>
    Private Sub GrabarArchivoTxtRegistros03()

        'doy ordne al padron
        Dim dvEXPORTAR As DataView = dtEXPORTAR.DefaultView
        ' The sort is set on the table's shared default view, so it stays in effect for any other
        ' code that reads dtEXPORTAR.DefaultView, including GrabarArchivoTxtRegistros04.
        dvEXPORTAR.Sort = "CUIL ASC"

        'convierto el dataview en datatable.
        Dim dtCOPIA As New DataSetSM_Listados_libro_sueldos_digital.PADRONDataTable

        ' ToTable produces the rows in the view's sorted order, and ImportRow copies each one into
        ' the typed table so the loop can read typed columns such as CUIL and LEGAJO.
        For Each drFILA As DataRow In dvEXPORTAR.ToTable.Rows
            dtCOPIA.ImportRow(drFILA)
        Next drFILA

        'recorro el padron
        Dim dr As DataSetSM_Listados_libro_sueldos_digital.PADRONRow
        For Each dr In dtCOPIA

            'busco las novedades del legajo
            'armo la consulta
            Dim dt As New DataTable
            Dim strSQLSERVER As String

                    ' Only the period filters and LEGAJO are parameters; the TIPO values 1 to 7
                    ' are concatenated literals. The LEFT JOIN still returns concepts that have no
                    ' match in SJ_TABLA_CONCEPTOS. Because SELECT * and the extra column both
                    ' carry a CODIGO column, the adapter keeps the first one under the name
                    ' CODIGO, and that is the column read below.
                    strSQLSERVER = "SELECT *, SJ_TABLA_CONCEPTOS.CODIGO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO" & _
                                   " WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND" & _
                                   " SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND" & _
                                   " SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND" & _
                                   " SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION AND" & _
                                   " SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO AND" & _
                                   " (SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = " & 1 & _
                                   " OR SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = " & 3 & _
                                   " OR SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = " & 2 & _
                                   " OR SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = " & 4 & _
                                   " OR SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = " & 6 & _
                                   " OR SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = " & 5 & _
                                   " OR SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = " & 7 & " )" & _
                                   "ORDER BY SJ_TABLA_CONCEPTOS.CODIGO"
            

            'cargo el data
            Using da As New SqlClient.SqlDataAdapter(strSQLSERVER, CADENA_CONEXION_SQLSERVER)
                ' REGISTRO_CUIT and the active year, month and liquidation are module-level values
                ' that must already be set. Otherwise the query matches nothing and no 03 lines
                ' are written for this employee.
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", SJ_ANIO_ACTIVADO)
                da.SelectCommand.Parameters.AddWithValue("@MES", SJ_MES_ACTIVADO)
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", SJ_LIQUIDACION_ACTIVADO)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", dr.LEGAJO)
                da.Fill(dt)
            End Using

            Dim drCONCEPTO As DataRow
            For Each drCONCEPTO In dt.Rows

                Dim CODIGO_LSD As String
                ' A concept with an entry in the LSD table is exported under its mapped code.
                ' Otherwise its own code is used, trimmed.
                If oSJ_TABLA_CONCEPTOS_LSD.EXISTE(drCONCEPTO.Item("CODIGO")) Then
                    CODIGO_LSD = oSJ_TABLA_CONCEPTOS_LSD.SELECT_CODIGO_LSD(drCONCEPTO.Item("CODIGO"))
                Else
                    CODIGO_LSD = drCONCEPTO.Item("CODIGO").ToString.Trim
                End If

                ' The line break goes before the record, so the file does not end with a trailing
                ' blank line.
                sw.Write(vbCrLf)
                sw.Write("03")
                sw.Write(dr.CUIL)
                ' Pads or cuts the code to exactly 10 characters. For example, "ABC" becomes "ABC"
                ' followed by seven spaces, and a 12-character code loses its last two characters.
                sw.Write(Strings.Left(CODIGO_LSD.ToString.Trim & Space(10), 10)) '---33 concecpto

                'cantidad
                sw.Write(FormateaNumerico(CDec(drCONCEPTO.Item("CANTIDAD")), 5))

                'signo (valor fijo D)
                sw.Write("D")

                'importe
                sw.Write(FormateaNumerico(Math.Abs(CDec(drCONCEPTO.Item("MONTO"))), 15))

                'naturaleza---
                If CByte(drCONCEPTO.Item("TIPO")) = 1 Or CByte(drCONCEPTO.Item("TIPO")) = 3 Or CByte(drCONCEPTO.Item("TIPO")) = 4 Or CByte(drCONCEPTO.Item("TIPO")) = 6 Or CByte(drCONCEPTO.Item("TIPO")) = 5 Then

                    'remuneratiovo y no remunerativo
                    If CDec(drCONCEPTO.Item("MONTO")) > 0 Then
                        ' Because the amount above was written without its sign, the sign is
                        ' carried by this letter. TIPO 1, 3, 4, 5 and 6 give C for a positive
                        ' amount and D for zero or negative. TIPO 2 and 7 take the else branch and
                        ' get the opposite letters, so a zero amount there is written as C.
                        sw.Write("C")
                    Else
                        'cuando es negativo siempre va D.
                        sw.Write("D")
                    End If
                Else

                    'descuento

                    If CDec(drCONCEPTO.Item("MONTO")) > 0 Then

                        'positivo
                        sw.Write("D")
                    Else

                        'negativo
                        sw.Write("C")

                    End If

                End If
                ' The six trailing spaces complete the fixed record width.
                sw.Write(Space(6))

            Next drCONCEPTO

        Next dr

    End Sub

    ''' <summary>
    ''' Writes one 04 record per exported employee in CUIL order, numbers each one in RENGLON, and
    ''' closes sw after the last record.
    ''' </summary>
    Private Sub GrabarArchivoTxtRegistros04()

        'doy ordne al padron
        Dim dvEXPORTAR As DataView = dtEXPORTAR.DefaultView
        ' This is the same shared-view sort as in the 03 writer, so both record types list
        ' employees in the same order.
        dvEXPORTAR.Sort = "CUIL ASC"

        'convierto el dataview en datatable.
        Dim dtCOPIA As New DataSetSM_Listados_libro_sueldos_digital.PADRONDataTable

        For Each drFILA As DataRow In dvEXPORTAR.ToTable.Rows
            dtCOPIA.ImportRow(drFILA)
        Next drFILA

        ' Renglon is 1-based: the employee with the lowest CUIL gets 1, the next gets 2, and so
        ' on.
        Dim Renglon As Integer = 0
        ' dtCOPIA only supplies the row count here, which equals the view's count because it was
        ' filled from that view.
        For i As Integer = 0 To dtCOPIA.Count - 1

            Renglon = Renglon + 1
            ' The row is taken from dvEXPORTAR, not from dtCOPIA, so the RENGLON assignment below
            ' changes dtEXPORTAR's own rows.
            Dim dr As DataSetSM_Listados_libro_sueldos_digital.PADRONRow = CType(dvEXPORTAR(i).Row, DataSetSM_Listados_libro_sueldos_digital.PADRONRow)
            dr.RENGLON = Renglon

            sw.Write(vbCrLf)
            sw.Write("04")

            'cuil
            sw.Write(dr.CUIL)

            'conyuge
            If dr.CONYUGE Then
                ' Each boolean flag in this record is written as a single character, "1" or "0".
                sw.Write("1")
            Else
                sw.Write("0")
            End If

            'hijos.
            sw.Write(Format(dr.CANTIDAD_HIJOS, "00"))

            'trabajador convencionado
            If dr.TRABAJADOR_CONVENCIONADO Then
                sw.Write("1")
            Else
                sw.Write("0")
            End If

            'SCVO
            If dr.SCVO Then
                sw.Write("1")
            Else
                sw.Write("0")
            End If

            'CORRESPONDE_REDUCCION
            If dr.CORRESPONDE_REDUCCION Then
                sw.Write("1")
            Else
                sw.Write("0")
            End If

            'capitulo 3- tipo de empleador
            sw.Write(Format(dr.TIPO_EMPLEADOR, "0"))

            'capitulo 3 - codigo aporte adicional y aporte diferencial
            sw.Write("0")

            'codigo de situacion.
            sw.Write(Format(dr.CODIGO_SITUACION, "00"))

            'condicion
            sw.Write(Format(dr.CODIGO_CONDICION, "00"))

            'actividad
            sw.Write(Format(dr.CODIGO_ACTIVIDAD, "000"))

            'modalidad de contratacion.
            sw.Write(Format(dr.CODIGO_CONTRATACION, "000"))

            'siniestrado
            sw.Write(Format(dr.CODIGO_SINIESTRADO, "00"))

            'zona
            sw.Write(Format(dr.CODIGO_ZONA, "00"))

            'situaciones de revista
            sw.Write(dr.CODIGO_SITUACION_REVISTA1)
            ' The situation-of-revista codes and days are written as stored, with no padding.
            ' Their width in the file therefore depends on the stored values.
            sw.Write(dr.DIA_SITUACION_REVISTA1)
            sw.Write(dr.CODIGO_SITUACION_REVISTA2)
            sw.Write(dr.DIA_SITUACION_REVISTA2)
            sw.Write(dr.CODIGO_SITUACION_REVISTA3)
            sw.Write(dr.DIA_SITUACION_REVISTA3)

            'dias trabajados.
            sw.Write(Format(dr.DIAS_TRABAJADOS, "00"))

            'Horas Trabajadas.
            sw.Write(Format(dr.HORAS_TRABAJADAS_MES, "000"))

            'Porcentaje d eaporte adicional de la Seguridad social.
            sw.Write(FormateaNumerico(dr.PORCENTAJE_APORTE_ADICIONAL_SS, 5))

            'Contribucion Adicional de la Seguridad social.
            sw.Write(FormateaNumerico(dr.PORCENTAJE_TAREA_DIFERENCIAL, 5))

            'Obra social.
            sw.Write(Format(Int64.Parse(dr.CODIGO_OBRA_SOCIAL), "000000"))

            'Cantidad de Adherentes a la Obra Social.
            sw.Write(Format(dr.ADHERENTES_OS, "00"))

            'REMUNERACIONES
            'Regimen de capitalizacion
            sw.Write(FormateaNumerico(dr.REMUNERACION_TIPO9, 15))


            'Aporte Adicional de obra Social (AAOS) - Contribucion Diferencial de Obra social (CDOS)
            sw.Write(FormateaNumerico(dr.REMUNERACION_TIPO8, 15))

            'Asignaciones Familiares Pagadas por el empleador - 3553;3560  AF POR:HIJO +PRE DECRETO +SUAF 
            sw.Write(FormateaNumerico(dr.REMUNERACION_TIPO25 + dr.REMUNERACION_TIPO32, 15))

            'Asignaciones Familiares Pagadas por el empleador - 3554(JUBILADO-PNC-INVALIDES-AFPJI-SUAF)  
            sw.Write(FormateaNumerico(dr.REMUNERACION_TIPO26 + dr.REMUNERACION_TIPO32, 15))

            '3555;3558  REGIMEN DE RECUPERO DE HABERES: recuperocarta de pago por licencia medica.
            sw.Write(FormateaNumerico(dr.REMUNERACION_TIPO27, 15))

            '3553 Impuesto a las ganancias --sifere
            sw.Write(FormateaNumerico(dr.REMUNERACION_TIPO20, 15))    '3458

            'REMUNERACION TOTAL.
            sw.Write(FormateaNumerico(dr.REMUNERACION_TOTAL, 15))

            'OTROS CONCEPTOS EN HABERES
            '1.Otros Conceptos no remunerativos
            sw.Write(FormateaNumerico(dr.REMUNERACION1, 15))

            '2.Otros Conceptos remunerativos
            sw.Write(FormateaNumerico(dr.REMUNERACION2, 15))

            '3.Cantidad de Horas Extras.
            sw.Write(FormateaNumerico(dr.REMUNERACION3, 15))

            '4.Conceptos no remunerativos Garantizados
            sw.Write(FormateaNumerico(dr.REMUNERACION4, 15))

            '5.Zona Desfavorable
            sw.Write(FormateaNumerico(dr.REMUNERACION5, 15))
            '6.Vacaciones


            sw.Write(FormateaNumerico(dr.REMUNERACION6, 15))


            'OTROS CONCEPTOS DESCUENTOS
            '7.Anticipos
            sw.Write(FormateaNumerico(dr.REMUNERACION7, 15))
            '8.Contribuciones sindicales
            sw.Write(FormateaNumerico(dr.REMUNERACION8, 15))

            '9.Contribuciones Solidarias
            sw.Write(FormateaNumerico(dr.REMUNERACION9, 15))

            'beca de estudios deducible
            sw.Write(FormateaNumerico(dr.REMUNERACION_TIPO28, 15))

            'bonificacion menor 300 pesos:
            sw.Write(FormateaNumerico(dr.REMUNERACION_TIPO29, 15))

            'y a este monto se lo resto a la REMUNERACION 2 para
            'determinar la base imponible 6. 


            'deduccion especial;
            If (dr.REMUNERACION_TIPO24 = 0) Then
                ' With no TIPO24 amount, the special deduction field is written as fifteen zeros.
                sw.Write(FormateaNumerico(0, 15))
            Else
                ' Otherwise the field is REMUNERACION2 minus TIPO24. For example, 50000.00 −
                ' 8000.00 = 42000.00, which is written as "000000004200000". TIPO24 itself follows
                ' in the next field.
                sw.Write(FormateaNumerico(dr.REMUNERACION2 - dr.REMUNERACION_TIPO24, 15))
            End If

            'bonustra dispence
            sw.Write(FormateaNumerico(dr.REMUNERACION_TIPO24, 15))

        Next i

        ' Closing flushes and releases the writer, so nothing can be written to sw after this
        ' point.
        sw.Close()

    End Sub

    ''' <summary>
    ''' Turns an amount into a fixed-width digit string with two implied decimals: it formats the
    ''' value as "0.00", removes the decimal separator, left-pads with zeros, and keeps the
    ''' rightmost len characters.
    ''' </summary>
    Private Function FormateaNumerico(ByVal importe As Object, ByVal len As Integer) As String

        Dim t As String
        ' Zero takes this branch, so it is written as all zeros with no sign.
        If CDec(importe) >= 0 Then
            t = Strings.Right("000000000000000" & Replace(Format(CDec(importe), "0.00"), Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator, ""), len)
            ' The value returned is the one built on this line, which strips the current culture's
            ' number decimal separator. For example, 1234.5 with len 15 gives "1234.50", then
            ' "123450", then "000000000123450". A value with more digits than len loses its
            ' leading digits: 1234567 with len 5 gives "56700".
            t = Strings.Right("000000000000000" & Replace(Format(CDec(importe), "0.00"), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ""), len)
        Else
            t = "-" & Strings.Right("000000000000000" & Replace(Format(Math.Abs(CDec(importe)), "0.00"), Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator, ""), len - 1)
            ' A negative value uses one character for the minus sign and len − 1 digits. For
            ' example, −12.3 with len 5 gives "1230" and then "-1230".
            t = "-" & Strings.Right("000000000000000" & Replace(Format(Math.Abs(CDec(importe)), "0.00"), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ""), len - 1)
        End If
        Return t

    End Function

    ''' <summary>
    ''' Closes the form. The Escape key also comes here.
    ''' </summary>
    Private Sub SalirToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalirToolStripButton1.Click
        Me.Close()
    End Sub

    Private Sub GrabarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrabarToolStripButton1.Click
        ' Saving is delegated entirely to GRABAR_TXT.
        GRABAR_TXT()
    End Sub

    Private Sub tvExploredores_NodeMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tv.NodeMouseDoubleClick

        ' Each node hands one of the form's tables to its viewer, shows it modally, and disposes
        ' it once it closes.
        Select Case e.Node.Name
            Case "NodoPadron"
                With frmListados_movimientos_lsd_padron
                    .dtPadron = dtPADRON
                    .ShowDialog()
                    .Dispose()
                End With

            Case "NodoPadronExportar"
                With frmListados_movimientos_lsd_padron_exprtar
                    .dtPadron = dtEXPORTAR
                    .ShowDialog()
                    .Dispose()
                End With

            Case "NodoPadronErrores"
                With frmListados_movimientos_lsd_padron_errores
                    .dtPadron = dtERRORES
                    .ShowDialog()
                    .Dispose()
                End With

            Case "NodoObservaciones"
                'muestro las observaciones
                With frmListados_movimientos_lsd_padron_observaciones
                    .dtObservaciones = dtOBSERVACIONES
                    .ShowDialog()
                    .Dispose()
                End With

        End Select

    End Sub

    Private Sub CancelarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelarToolStripButton1.Click
        ' This only hides the button; it does not stop any work already running.
        CancelarToolStripButton1.Visible = False
    End Sub

    Private Sub frmSJ_Listados_movimientos_lsd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape reuses the Salir handler so both paths close the form the same way.
        If e.KeyCode = Keys.Escape Then
            Call SalirToolStripButton1_Click(sender, e)
        End If
    End Sub

    Private Sub ExcluirLegajoSinRecibosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' While saving is enabled, the user is told the exclusion only applies after reprocessing.
        ' Otherwise the handler does nothing.
        If GrabarToolStripButton1.Enabled Then
            MostrarInformacion("Los cambios tendrán efecto una vez que reprocesa. Haga click en Inicio nuevamente.", "LISTADOS > MOVIMIENTOS > LIBRO DE SUELDOS DIGITAL")
            Return
        End If

    End Sub

    Private Sub ExcluirLegajoConErroresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcluirLegajoConErroresToolStripMenuItem.Click

        ' Works the same as the receipts exclusion: it only shows the reprocess notice while
        ' saving is enabled.
        If GrabarToolStripButton1.Enabled Then
            MostrarInformacion("Los cambios tendrán efecto una vez que reprocesa. Haga click en Inicio nuevamente.", "LISTADOS > MOVIMIENTOS > LIBRO DE SUELDOS DIGITAL")
            Return
        End If

    End Sub

    Private Sub CódigosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CódigosToolStripMenuItem.Click

        'despliego el formulario
        With frmListados_movimientos_lsd_codigos
            ' The codes dialog is modal and is disposed once it closes.
            .ShowDialog()
            .Dispose()
        End With

    End Sub

    Private Sub ImpresoraToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click

        ' The wait cursor is set before the letterhead dialog opens and is restored in both
        ' branches below.
        Me.Cursor = Cursors.WaitCursor

        Dim ConMembrete As Boolean
        Dim Numero As Integer
        Dim ConLogo As Boolean
        Dim Cancelar As Boolean

        With frmListados_movimientos_liquidacion_libro_sueldos_digital_mebrete
            .ShowDialog()
            ' If the dialog reports it was cancelled, no report is built.
            If Not .cancelado Then
                If .opConMembrete.Checked Then
                    ConMembrete = True
                    ' Integer.Parse throws if the number box does not hold a whole number.
                    Numero = Integer.Parse(.txtNumero.Text)
                Else
                    ConMembrete = False
                    ' Without a letterhead, numbering starts from 1.
                    Numero = 1
                End If
                Cancelar = False
            Else
                Cancelar = True
            End If
            .Dispose()
        End With

        ' ConLogo is never assigned in this method, so it reaches the report builder as False.
        If Not Cancelar Then

            'creo el reporte
            Dim rpt As ReportDocument

            'creo el reporte
            rpt = oListados_movimientos_libro_sueldos_digital.CrearReportDocumentPorLegajo(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, ConMembrete, ConLogo, Numero)

            'muestro el reporte
            frmReportesViewer.crv.ReportSource = rpt
            frmReportesViewer.Text = Me.Text & " - LIBRO DE SUELDOS DIGITAL"
            ' The viewer is shown non-modally, so the cursor reset below runs right away instead
            ' of after the report is closed.
            frmReportesViewer.Show()

            Me.Cursor = Cursors.Default

        Else
            Me.Cursor = Cursors.Default
        End If


    End Sub

    Private Sub ComoToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComoToolStripButton1.Click
        ' Opens the help text registered under this file name.
        oAyudas.ComoTrabaja("frmSJ_Listados_movimientos_lsd_v41.txt")
    End Sub

End Class
