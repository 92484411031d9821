' Builds the SICOSS fixed-width text export for the active year and month, and shows totals and
' warnings for it. GenerarToolStripButton1_Click drives the run: it loads the employer type and
' remuneration limits, clears the shared tables and asks for a file name. It then calls PROCESO
' and sorts the rows of dtPadron into dtOmitidos, dtErrores or dtExportado. Next, TOTALIZA checks
' concept setup and fills the summary list view, and GRABAR_TXT writes one line per dtExportado
' row. TIPO_EMPLEADOR and the data tables are shared state, so the click handler must fill them
' before TOTALIZA and GRABAR_TXT run.
Imports System.Windows.Forms.FolderBrowserDialog
Imports System.IO
Imports System.Data.SqlClient
Imports GalteMex

Partial Public Class frmSJ_Listados_F931_V42_docentes
    Inherits System.Windows.Forms.Form

    Friend WithEvents GenerarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CancelarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents SalirToolStripButton1 As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' Employer type written as a single digit in every exported line; it is reloaded at the start
    ''' of each generation, and holds 0 if GRABAR_TXT runs before any generation.
    ''' </summary>
    Dim TIPO_EMPLEADOR As Byte

    ''' <summary>
    ''' Writes every row of dtExportado as one fixed-width ASCII record in SaveDlg.FileName,
    ''' overwriting any existing file, and stamps each row with its line number; the trailing
    ''' comments give each field's width.
    ''' </summary>
    Private Sub GRABAR_TXT()
        'CREA EL ARCHIVO TXT

        Dim renglon As Integer
        Dim row As DataSetLISTADOS_SICOSS.REGISTROS931Row

        renglon = 0

        ' Opened before the Try, so a failure to create the file propagates with nothing to close;
        ' ASCII encoding turns any non-ASCII character, such as an accented letter in a name, into
        ' '?'.
        Dim objWriter As New System.IO.StreamWriter(SaveDlg.FileName, False, System.Text.Encoding.ASCII)
        Try

        ' An empty dtExportado produces an empty file, because the writer is still created and
        ' closed.
        For i As Integer = 0 To dtExportado.Count - 1

            renglon = renglon + 1
            row = dtExportado(i)
            ' RENGLON always equals i + 1, so the row keeps the number of the line it occupies in
            ' the file.
            row.RENGLON = renglon

            ' Written as stored with no padding or trimming, so the 11-character width holds only
            ' if the stored CUIL is exactly 11 characters.
            objWriter.Write(row.CUIL) '11
            ' Pads with 30 spaces, then cuts to 30, so "ANA" becomes "ANA" followed by 27 spaces
            ' and a 40-character name loses its last 10.
            objWriter.Write((row.NOMBRE & Space(30)).Substring(0, 30)) '30
            If row.CONYUGE Then objWriter.Write("T") Else objWriter.Write("F") '01
            objWriter.Write(Format(row.CANTIDAD_HIJOS, "00")) '02
            objWriter.Write(Format(row.CODIGO_SITUACION, "00")) '02
            objWriter.Write(Format(row.CODIGO_CONDICION, "00")) '02
            objWriter.Write(Format(row.CODIGO_ACTIVIDAD, "000")) '03
            objWriter.Write(Format(row.CODIGO_ZONA, "00")) '02
            objWriter.Write(FormatConComa(row.PORCENTAJE_APORTE_ADICIONAL_SS, "00.00")) '05
            objWriter.Write(Format(row.CODIGO_CONTRATACION, "000")) '03
            ' The obra social code is stored as text; parsing to Long and formatting with six
            ' zeros turns "1234" into "001234", and non-numeric text throws here, leaving the
            ' lines written so far in the file.
            objWriter.Write(Format(Long.Parse(row.CODIGO_OBRA_SOCIAL), "000000")) '06
            objWriter.Write(Format(row.ADHERENTES_OS, "00")) '02
            ' Amount fields are right-aligned in 12 characters, and the narrower fields in 9, by
            ' FormateaRemuneracion.
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION_TOTAL, 12))
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION1, 12))
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION_TIPO6, 9))
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION_TIPO4, 9))
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION_TIPO8, 9))
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION_TIPO5, 9))
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION_TIPO7, 9))
            ' Same pad-then-cut approach as the name, at 50 characters.
            objWriter.Write((row.LOCALIDAD & Space(50)).Substring(0, 50)) '50
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION2, 12))
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION3, 12))
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION4, 12))
            objWriter.Write(Format(row.CODIGO_SINIESTRADO, "00")) '02
            If row.CORRESPONDE_REDUCCION Then objWriter.Write("T") Else objWriter.Write("F") '01
            ' Fixed zero amount occupying a 9-character field.
            objWriter.Write(FormateaRemuneracion(0, 9))
            objWriter.Write(Format(TIPO_EMPLEADOR, "0")) '01
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION_TIPO9, 9))
            ' Constant "1" in this position for every record.
            objWriter.Write("1") '01
            ' The three pairs of code and day are written raw, so their 2-character widths depend
            ' on the stored values.
            objWriter.Write(row.CODIGO_SITUACION_REVISTA1) '02
            objWriter.Write(row.DIA_SITUACION_REVISTA1) '02
            objWriter.Write(row.CODIGO_SITUACION_REVISTA2) '02
            objWriter.Write(row.DIA_SITUACION_REVISTA2) '02
            objWriter.Write(row.CODIGO_SITUACION_REVISTA3) '02
            objWriter.Write(row.DIA_SITUACION_REVISTA3) '02
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION_TIPO10, 12))
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION_TIPO11, 12))
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION_TIPO12, 12))
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION_TIPO13, 12))
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION_TIPO14, 12))
            ' Days worked go through the amount formatter, so they take the same "0.00" pattern
            ' and 9-character right alignment as the money fields.
            objWriter.Write(FormateaRemuneracion(row.DIAS_TRABAJADOS_MES, 9))
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION5, 12))
            ' This flag and SCVO use "1"/"0", unlike CONYUGE and CORRESPONDE_REDUCCION, which use
            ' "T"/"F".
            If row.TRABAJADOR_CONVENCIONADO Then objWriter.Write("1") Else objWriter.Write("0")
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION6, 12))
            ' Single blank filler character between two amount fields.
            objWriter.Write(" ")
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION_TIPO17, 12))
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION_TIPO18, 12))
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION8, 12))
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION7, 12))
            objWriter.Write(Format(row.CANTIDAD_HORAS_EXTRAS, "000"))
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION_TIPO3, 12))
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION_TIPO20, 12))
            objWriter.Write(FormateaRemuneracion(0, 9)) 'CONCEPTOS_NO_REMUNERATIVOS_FALTA_DECLARAR
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION9, 12))
            objWriter.Write(FormateaRemuneracion(row.PORCENTAJE_TAREA_DIFERENCIAL, 9))
            objWriter.Write(Format(row.HORAS_TRABAJADAS_MES, "000"))
            If row.SCVO Then objWriter.Write("1") Else objWriter.Write("0")
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION_TIPO24, 12))
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION_TIPO31, 12))
            objWriter.Write(FormateaRemuneracion(row.REMUNERACION11, 12))
            ' vbNewLine is CR+LF, so every record, including the last, ends with a line break.
            objWriter.Write(vbNewLine)
        Next

        Finally
        ' Runs even if a row throws partway through, so the file handle is released, though the
        ' file may then hold only some of the records.
        objWriter.Close()
        End Try

    End Sub

    ''' <summary>
    ''' CDec converts the value, which throws on DBNull or non-numeric input. The text is formatted
    ''' with "0.00", prefixed with len spaces, and cut to the rightmost len characters. Example: a
    ''' 7-character result with len 9 gets 2 leading spaces; a 13-character result with len 12 loses
    ''' its first character.
    ''' </summary>
    Private Function FormateaRemuneracion(ByVal importe As Object, ByVal len As Integer) As String
        Return Microsoft.VisualBasic.Right(Space(len) & FormatConComa(CDec(importe), "0.00"), len)
    End Function

    ''' <summary>
    ''' Selecting all on focus lets a new CUIL be typed over the old one.
    ''' </summary>
    Private Sub txtCuil_GotFocus(sender As Object, e As EventArgs) Handles txtCuil.GotFocus
        txtCuil.SelectAll()
    End Sub

    ''' <summary>
    ''' Enter runs the lookup at once without moving focus, so the lookup runs again when focus
    ''' really leaves the box.
    ''' </summary>
    Private Sub txtCuil_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCuil.KeyPress
        If e.KeyChar = vbCr Then
            txtCuil_LostFocus(sender, e)
        End If
    End Sub


    ''' <summary>
    ''' Looks up the employee for the typed CUIL within the current REGISTRO_CUIT and shows "legajo
    ''' - nombre" from the first match, or clears txtNombre when there is none.
    ''' </summary>
    Private Sub txtCuil_LostFocus(sender As Object, e As EventArgs) Handles txtCuil.LostFocus

        Dim rdr As SqlDataReader

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cm As New SqlCommand("SELECT LEGAJO, NOMBRE FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND CUIL = @CUIL", cn)
                ' Keeps the first 2 characters, 8 characters from position 4 and the last
                ' character, which drops the separators of "20-12345678-9" to give "20123456789";
                ' input in any other layout produces a different key.
                cm.Parameters.AddWithValue("@CUIL", Microsoft.VisualBasic.Left(txtCuil.Text, 2) & Mid(txtCuil.Text, 4, 8) & Microsoft.VisualBasic.Right(txtCuil.Text, 1))
                rdr = cm.ExecuteReader
                If rdr.Read Then
                    txtNombre.Text = rdr.Item("legajo").ToString & " - " & rdr.Item("nombre").ToString
                Else
                    txtNombre.Text = ""
                End If
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Runs five counts of concepts that the current CUIT used in the active month but that are not
    ''' flagged for remuneration 9, one each for TIPO 1 to 5. These are remunerative, discount, SAC,
    ''' non-remunerative and rounding, and TIPO_SICOSS 22 and 23 are excluded. It then sums the
    ''' exported and error rows into the class totals and the summary list view.
    ''' </summary>
    Private Sub TOTALIZA()
        ' Hidden first, then shown again further down only if a warning was added.
        TabPageAdvertencias.Visible = False

        Dim n As Integer
        Dim consulta As String
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            consulta = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO) " &
                   "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                   "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                   "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT &
                   " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO &
                   " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO &
                   " AND SJ_TABLA_CONCEPTOS.TIPO = " & 1 &
                   " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0" &
                   " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & 22 &
                   " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & 23

            Using cm As New SqlCommand(consulta, cn)
                ' COUNT with no GROUP BY always returns exactly one row, so the scalar is never
                ' empty and converts directly to Integer.
                n = cm.ExecuteScalar
            End Using
            ' A count of zero adds nothing, so the warning list only names the categories that
            ' have unflagged concepts.
            If n > 0 Then lboxAdvertencias.Items.Add("Se encontraron " & n & " conceptos remunerativos no marcados como remuneración 9.")

            consulta = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO) " &
                       "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                       "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                       "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT &
                       " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO &
                       " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO &
                       " AND SJ_TABLA_CONCEPTOS.TIPO = " & 2 &
                       " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0" &
                       " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & 22 &
                       " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & 23

            Using cm As New SqlCommand(consulta, cn)
                n = cm.ExecuteScalar
            End Using
            If n > 0 Then lboxAdvertencias.Items.Add("Se encontraron " & n & " conceptos de Descuento no marcados como remuneración 9.")

            consulta = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO) " &
                       "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                       "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                       "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT &
                       " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO &
                       " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO &
                       " AND SJ_TABLA_CONCEPTOS.TIPO = " & 3 &
                       " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0" &
                       " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & 22 &
                       " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & 23

            Using cm As New SqlCommand(consulta, cn)
                n = cm.ExecuteScalar
            End Using
            If n > 0 Then lboxAdvertencias.Items.Add("Se encontraron " & n & " conceptos de SAC no marcados como remuneración 9.")

            consulta = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO) " &
                       "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                       "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                       "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT &
                       " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO &
                       " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO &
                       " AND SJ_TABLA_CONCEPTOS.TIPO = " & 4 &
                       " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0" &
                       " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & 22 &
                       " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & 23

            Using cm As New SqlCommand(consulta, cn)
                n = cm.ExecuteScalar
            End Using
            If n > 0 Then lboxAdvertencias.Items.Add("Se encontraron " & n & " conceptos no remunerativos no marcados como remuneración 9.")

            consulta = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO) " &
                       "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                       "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                       "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT &
                       " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO &
                       " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO &
                       " AND SJ_TABLA_CONCEPTOS.TIPO = " & 5 &
                       " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0" &
                       " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & 22 &
                       " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & 23

            Using cm As New SqlCommand(consulta, cn)
                n = cm.ExecuteScalar
            End Using
            If n > 0 Then lboxAdvertencias.Items.Add("Se encontraron " & n & " conceptos de redondeo no marcados como remuneración 9.")

        End Using

        ' lboxAdvertencias is cleared by the Generar click, not here, so calling TOTALIZA on its
        ' own would keep earlier warnings and show the tab because of them.
        If lboxAdvertencias.Items.Count > 0 Then
            TabPageAdvertencias.Visible = True
        Else
            TabPageAdvertencias.Visible = False
        End If

        Dim t_rt As Decimal = 0
        Dim t_r1 As Decimal = 0
        Dim t_r2 As Decimal = 0
        Dim t_r3 As Decimal = 0
        Dim t_r4 As Decimal = 0
        Dim t_r5 As Decimal = 0
        Dim t_r6 As Decimal = 0
        Dim t_r7 As Decimal = 0
        Dim t_r8 As Decimal = 0
        Dim t_r9 As Decimal = 0
        Dim total_remuneracion11_datatable As Decimal = 0
        Dim total_lrt_fijo_pagado As Decimal = 0
        Dim total_lrt_variable_pagado As Decimal = 0
        Dim total_scvo_pagado As Decimal = 0

        ' These class-level totals are reset on every call, so repeated generations don't add onto
        ' a previous run's figures.
        total_remunerativos = 0
        total_descuento = 0
        total_sac = 0
        total_no_remunerativos = 0
        total_redondeo = 0
        total_no_imponible_indemnizaciones = 0
        total_tipo_sicoss_otros_no_imponibles = 0
        total_remuneracion_esperada9 = 0
        total_remuneracion9_en_datatable_errores = 0

        lv.Items.Clear()

        ' CDec on each amount means a DBNull or non-numeric value stops the totals with an
        ' exception.
        For Each row As DataSetLISTADOS_SICOSS.REGISTROS931Row In dtExportado.Rows
            t_rt = t_rt + CDec(row.REMUNERACION_TOTAL)
            t_r1 = t_r1 + CDec(row.REMUNERACION1)
            t_r2 = t_r2 + CDec(row.REMUNERACION2)
            t_r3 = t_r3 + CDec(row.REMUNERACION3)
            t_r4 = t_r4 + CDec(row.REMUNERACION4)
            t_r5 = t_r5 + CDec(row.REMUNERACION5)
            t_r6 = t_r6 + CDec(row.REMUNERACION6)
            t_r7 = t_r7 + CDec(row.REMUNERACION7)
            t_r8 = t_r8 + CDec(row.REMUNERACION8)
            t_r9 = t_r9 + CDec(row.REMUNERACION9)
            total_remuneracion11_datatable = total_remuneracion11_datatable + CDec(row.REMUNERACION11)
            total_lrt_fijo_pagado = total_lrt_fijo_pagado + CDec(row.LRT_FIJO_PAGADO)
            total_lrt_variable_pagado = total_lrt_variable_pagado + CDec(row.LRT_VARIABLE_PAGADO)
            total_scvo_pagado = total_scvo_pagado + CDec(row.SCVO_PAGADO)

            total_remunerativos += row.REMUNERATIVOS
            total_descuento += row.DESCUENTO
            total_sac += row.SAC
            total_no_remunerativos += row.NO_REMUNERATIVOS
            total_redondeo += row.REDONDEO
            total_no_imponible_indemnizaciones += row.NO_IMPONIBLE_INDEMNIZACIONES
            total_tipo_sicoss_otros_no_imponibles += row.TIPO_SICOSS_OTROS_NO_IMPONIBLES
            total_remuneracion_esperada9 += row.REMUNERACION_ESPERADA_9
        Next

        total_remuneracion9_en_datatable_errores = 0
        ' Remuneration 9 of rejected rows is summed separately, so error rows never enter the
        ' exported totals shown below.
        For Each row As DataSetLISTADOS_SICOSS.REGISTROS931Row In dtErrores.Rows
            total_remuneracion9_en_datatable_errores += row.REMUNERACION9
        Next

        Dim li As ListViewItem

        ' Each list view row has an empty first column, a label and a value. The rows run:
        ' exported count, remunerations 1 to 9, 11, total and error count.
        li = lv.Items.Add("")
        li.SubItems.Add("EXPORTADO")
        li.SubItems.Add(dtExportado.Rows.Count.ToString)

        Dim li_r1 As ListViewItem
        li_r1 = lv.Items.Add("")
        li_r1.SubItems.Add("REMUNERACION 1")
        ' "#,###,##0.00" groups thousands with the current culture's separators, so 1234567.5
        ' shows as 1,234,567.50 under a comma-grouping culture.
        li_r1.SubItems.Add(Format(t_r1, "#,###,##0.00"))

        Dim li_r2 As ListViewItem
        li_r2 = lv.Items.Add("")
        li_r2.SubItems.Add("REMUNERACION 2")
        li_r2.SubItems.Add(Format(t_r2, "#,###,##0.00"))

        Dim li_r3 As ListViewItem
        li_r3 = lv.Items.Add("")
        li_r3.SubItems.Add("REMUNERACION 3")
        li_r3.SubItems.Add(Format(t_r3, "#,###,##0.00"))

        Dim li_r4 As ListViewItem
        li_r4 = lv.Items.Add("")
        li_r4.SubItems.Add("REMUNERACION 4")
        li_r4.SubItems.Add(Format(t_r4, "#,###,##0.00"))

        Dim li_r5 As ListViewItem
        li_r5 = lv.Items.Add("")
        li_r5.SubItems.Add("REMUNERACION 5")
        li_r5.SubItems.Add(Format(t_r5, "#,###,##0.00"))

        Dim li_r6 As ListViewItem
        li_r6 = lv.Items.Add("")
        li_r6.SubItems.Add("REMUNERACION 6")
        li_r6.SubItems.Add(Format(t_r6, "#,###,##0.00"))

        Dim li_r7 As ListViewItem
        li_r7 = lv.Items.Add("")
        li_r7.SubItems.Add("REMUNERACION 7")
        li_r7.SubItems.Add(Format(t_r7, "#,###,##0.00"))


        Dim li_r8 As ListViewItem
        li_r8 = lv.Items.Add("")
        li_r8.SubItems.Add("REMUNERACION 8")
        li_r8.SubItems.Add(Format(t_r8, "#,###,##0.00"))


        Dim li_r9 As ListViewItem
        li_r9 = lv.Items.Add("")
        li_r9.SubItems.Add("REMUNERACION 9")
        li_r9.SubItems.Add(Format(t_r9, "#,###,##0.00"))

        Dim li_r11 As ListViewItem
        li_r11 = lv.Items.Add("")
        li_r11.SubItems.Add("REMUNERACION 11")
        li_r11.SubItems.Add(Format(total_remuneracion11_datatable, "#,###,##0.00"))

        Dim li_rt As ListViewItem
        li_rt = lv.Items.Add("")
        li_rt.SubItems.Add("REMUNERACION TOTAL")
        li_rt.SubItems.Add(Format(t_rt, "#,###,##0.00"))

        Dim li_errores As ListViewItem
        li_errores = lv.Items.Add("")
        li_errores.SubItems.Add("ERRORES DE EXPORTACION")
        li_errores.SubItems.Add(dtErrores.Rows.Count.ToString)

    End Sub

    ''' <summary>
    ''' Runs the whole export synchronously on the UI thread. Cancelling the dialog, or leaving an
    ''' empty name, does nothing, not even the final messages.
    ''' </summary>
    Private Sub GenerarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerarToolStripButton1.Click


        TIPO_EMPLEADOR = oTABLA_CUIT.SJ_SICOSS_TIPO_EMPLEADOR(REGISTRO_CUIT)

        ' Copies limits 1 to 11 by index, so SICOSS_REMUNERACION_MAXIMO needs an upper bound of at
        ' least 11.
        For i As Integer = 1 To 11
            SICOSS_REMUNERACION_MAXIMO(i) = oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i)
        Next

        ' Clearing every table, and the warnings, keeps a second run from mixing its rows with the
        ' previous one.
        dtPadron.Rows.Clear()
        dtExportado.Rows.Clear()
        dtOmitidos.Rows.Clear()
        dtErrores.Rows.Clear()
        lboxAdvertencias.Items.Clear()

        Dim ex As Exception

        ' A failure resolving the documents folder is ignored, and the dialog still opens with its
        ' own default folder.
        Try
            SaveDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Catch ex
        End Try

        SaveDlg.DefaultExt = "TXT" 'ponemos el nombre de la extension del documento 
        ' Suggested name is "SICOSS_", the year padded to four digits, "_" and the month padded to
        ' two, so month 3 appears as "03"; DefaultExt adds the TXT extension.
        SaveDlg.FileName = "SICOSS_" & Format(SJ_ANIO_ACTIVADO, "0000") & "_" & Format(SJ_MES_ACTIVADO, "00")

        If SaveDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel AndAlso SaveDlg.FileName <> "" Then

            ' While processing, only Cancelar is visible; the Finally below restores the normal
            ' buttons even if processing throws.
            GenerarToolStripButton1.Visible = False
            SalirToolStripButton1.Visible = False
            CancelarToolStripButton1.Visible = True

            Try
            ' dtPadron was cleared above and is read right after, so the rows classified below are
            ' exactly those present when PROCESO returns.
            PROCESO()

            For Each row As DataSetLISTADOS_SICOSS.REGISTROS931Row In dtPadron.Rows
                ' Omission is checked first, so a row marked OMITIR931 goes to dtOmitidos even
                ' when it is also invalid; only rows that are neither omitted nor invalid are
                ' exported.
                If row.OMITIR931 Then
                    dtOmitidos.ImportRow(row)
                Else
                    If Not row.VALIDO Then
                        dtErrores.ImportRow(row)
                    Else
                        dtExportado.ImportRow(row)
                    End If
                End If
            Next


            ' TOTALIZA must follow the classification because it reads dtExportado and dtErrores.
            ' An exception in PROCESO, TOTALIZA or GRABAR_TXT skips the remaining steps and the
            ' messages below.
            TOTALIZA()
            GRABAR_TXT()

            Finally
            GenerarToolStripButton1.Visible = True
            SalirToolStripButton1.Visible = True
            CancelarToolStripButton1.Visible = False
            End Try

            ' Errors, omissions and warnings each get their own message, and the completion notice
            ' follows them.
            If dtErrores.Rows.Count > 0 Then
                MessageBox.Show("Se han encontrado " & dtErrores.Rows.Count.ToString & " errores." & vbNewLine & "Haga click en la solapa de errores para explorar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            If dtOmitidos.Rows.Count > 0 Then
                MessageBox.Show("Se han encontrado " & dtOmitidos.Rows.Count.ToString & " legajos omitidos por el usuario." & vbNewLine & "Haga click en la solapa omitidos para explorar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            If lboxAdvertencias.Items.Count > 0 Then
                MessageBox.Show("Hay advertencias." & vbNewLine & "Haga click en la solapa de advertencias para explorar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub


    ''' <summary>
    ''' Only raises the cancelado flag; it takes effect solely where the processing code checks that
    ''' flag.
    ''' </summary>
    Private Sub CancelarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelarToolStripButton1.Click
        cancelado = True
    End Sub

    Private Sub SalirToolStripButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SalirToolStripButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The form receives Escape while a child control has focus only when KeyPreview is enabled;
    ''' Escape then behaves like the Salir button.
    ''' </summary>
    Private Sub frmSJ_Listados_SICOSS41_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            SalirToolStripButton1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Passes a fixed help path to oHELP.Help.
    ''' </summary>
    Private Sub ComoToolStripButton1_Click(sender As Object, e As EventArgs) Handles ComoToolStripButton1.Click
        oHELP.Help("www.soporte-sistema.example/ayudas/cp/como trabaja/frmSJ_Listados_F931_V42.txt")
    End Sub


End Class
