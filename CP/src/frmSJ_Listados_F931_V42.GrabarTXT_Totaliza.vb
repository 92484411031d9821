' Builds a fixed-width ASCII text file from the exported payroll rows of the active employer, year
' and month, after checking and totalling them. The generate button loads the employer type and
' the remuneration maximums, clears the four row tables and asks for a file name. It then runs
' PROCESO and sorts each padron row into the omitted, error or exported table. Next, TOTALIZA adds
' warnings for unmarked concepts and fills the summary list view, and GRABAR_TXT writes one line
' per exported row. A CUIL text box separately looks up and shows the matching employee number and
' name.
Imports GalteMex
Imports WelviLor
Imports DorbeVik
Imports System.Data.SqlClient
Imports Fenix_Mensajes_Pantalla
Imports System.Text

Partial Public Class frmSJ_Listados_F931_V42
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Writes every row of dtExportado to SaveDlg.FileName as one fixed-width line, so it must run
    ''' after the click handler has chosen the file and filled dtExportado. Each field's width comes
    ''' from its Format mask, from the width passed to FormateaRemuneracion, or from space padding.
    ''' If any field changes width, every field after it on the line moves.
    ''' </summary>
    Private Sub GRABAR_TXT()
        Dim renglon As Integer = 0

        ' Passing False overwrites any existing file instead of appending to it. ASCII encoding
        ' writes any non-ASCII character, such as an accented letter in a name or locality, as
        ' '?'.
        Dim s As IO.StreamWriter = New IO.StreamWriter(SaveDlg.FileName, False, Encoding.ASCII)
        ' The Finally closes the writer even if a row throws partway through, for example in
        ' Long.Parse. The lines already written stay in the file.
        Try
        For m = 0 To dtExportado.Count - 1
            renglon = renglon + 1
            Dim r As DataSetLISTADOS_SICOSS.REGISTROS931Row = dtExportado.Item(m)
            ' Stores the 1-based output line number back on the row, so each row can be matched to
            ' its line in the file.
            r.RENGLON = renglon
            s.Write(r.CUIL)
            ' Text fields get a fixed width by appending spaces and cutting. A 10-character name
            ' becomes the name plus 20 spaces, and a 35-character name is cut to its first 30
            ' characters.
            s.Write((r.NOMBRE & Space(30)).Substring(0, 30))
            ' Boolean flags take exactly one character, T or F.
            If r.CONYUGE Then
                s.Write("T")
            Else
                s.Write("F")
            End If
            ' A mask of "00" pads to two digits, so 3 is written "03". A value of 100 or more
            ' gives three characters and shifts the rest of the line.
            s.Write(Format(r.CANTIDAD_HIJOS, "00"))
            s.Write(Format(r.CODIGO_SITUACION, "00"))
            s.Write(Format(r.CODIGO_CONDICION, "00"))
            s.Write(Format(r.CODIGO_ACTIVIDAD, "000"))
            s.Write(Format(r.CODIGO_ZONA, "00"))
            s.Write(FormatConComa(r.PORCENTAJE_APORTE_ADICIONAL_SS, "00.00"))
            s.Write(Format(r.CODIGO_CONTRATACION, "000"))
            ' The health-insurance code is stored as text and parsed before padding, so "1234" is
            ' written "001234". Text that is not numeric throws here and ends the file at this
            ' row.
            s.Write(Format(Long.Parse(r.CODIGO_OBRA_SOCIAL), "000000"))
            s.Write(Format(r.ADHERENTES_OS, "00"))
            ' Amounts go through FormateaRemuneracion, which right-aligns them within the width
            ' given: 12 for these columns and 9 for the narrower ones.
            s.Write(FormateaRemuneracion(r.REMUNERACION_TOTAL, 12))
            s.Write(FormateaRemuneracion(r.REMUNERACION1, 12))
            s.Write(FormateaRemuneracion(r.REMUNERACION_TIPO6, 9))
            s.Write(FormateaRemuneracion(r.REMUNERACION_TIPO4, 9))
            s.Write(FormateaRemuneracion(r.REMUNERACION_TIPO8, 9))
            s.Write(FormateaRemuneracion(r.REMUNERACION_TIPO5, 9))
            s.Write(FormateaRemuneracion(r.REMUNERACION_TIPO7, 9))
            s.Write((r.LOCALIDAD & Space(50)).Substring(0, 50))
            s.Write(FormateaRemuneracion(r.REMUNERACION2, 12))
            s.Write(FormateaRemuneracion(r.REMUNERACION3, 12))
            s.Write(FormateaRemuneracion(r.REMUNERACION4, 12))
            s.Write(Format(r.CODIGO_SINIESTRADO, "00"))
            If r.CORRESPONDE_REDUCCION Then
                s.Write("T")
            Else
                s.Write("F")
            End If
            ' A fixed column of zero, nine characters wide.
            s.Write(FormateaRemuneracion(0, 9))
            ' TIPO_EMPLEADOR is loaded by the click handler before the file is written, and it
            ' takes a single digit.
            s.Write(Format(TIPO_EMPLEADOR, "0"))
            s.Write(FormateaRemuneracion(r.REMUNERACION_TIPO9, 9))
            ' A constant "1" is written in this position on every line.
            s.Write("1")
            ' The three pairs of situation codes and days are written as they are, with no
            ' padding, so their width depends entirely on the stored values.
            s.Write(r.CODIGO_SITUACION_REVISTA1)  'RES 35/15
            s.Write(r.DIA_SITUACION_REVISTA1)     'RES 35/15
            s.Write(r.CODIGO_SITUACION_REVISTA2)  'RES 35/15
            s.Write(r.DIA_SITUACION_REVISTA2)     'RES 35/15
            s.Write(r.CODIGO_SITUACION_REVISTA3)  'RES 35/15
            s.Write(r.DIA_SITUACION_REVISTA3)     'RES 35/15
            s.Write(FormateaRemuneracion(r.REMUNERACION_TIPO10, 12))  'RES 35/15
            s.Write(FormateaRemuneracion(r.REMUNERACION_TIPO11, 12))  'RES 35/15
            s.Write(FormateaRemuneracion(r.REMUNERACION_TIPO12, 12))  'RES 35/15
            s.Write(FormateaRemuneracion(r.REMUNERACION_TIPO13, 12))  'RES 35/15
            s.Write(FormateaRemuneracion(r.REMUNERACION_TIPO14, 12))  'RES 35/15
            ' Days worked go through the amount formatter, so they come out with two decimals and
            ' are right-aligned within nine characters.
            s.Write(FormateaRemuneracion(r.DIAS_TRABAJADOS_MES, 9))  'RES 35/15  'RES 50/25
            s.Write(FormateaRemuneracion(r.REMUNERACION5, 12))  'RES 35/15
            ' This flag and the SCVO flag further on are written as 1 or 0, not as T or F.
            If r.TRABAJADOR_CONVENCIONADO Then
                s.Write("1")
            Else
                s.Write("0")
            End If
            s.Write(FormateaRemuneracion(r.REMUNERACION6, 12))   'RES 35/15
            ' A single blank column.
            s.Write(" ")
            s.Write(FormateaRemuneracion(r.REMUNERACION_TIPO17, 12))  'RES 35/15
            s.Write(FormateaRemuneracion(r.REMUNERACION_TIPO18, 12))  'RES 35/15
            s.Write(FormateaRemuneracion(r.REMUNERACION8, 12))   'RES 35/15
            s.Write(FormateaRemuneracion(r.REMUNERACION7, 12))   'RES 35/15
            ' Overtime hours and the monthly hours worked further on are zero-padded to three
            ' digits.
            s.Write(Format(r.CANTIDAD_HORAS_EXTRAS, "000"))                'RES 35/15
            s.Write(FormateaRemuneracion(r.REMUNERACION_TIPO3, 12))   'RES 35/15
            s.Write(FormateaRemuneracion(r.REMUNERACION_TIPO20, 12))   'RES 35/15
            ' A second fixed zero column, nine characters wide.
            s.Write(FormateaRemuneracion(0, 9))
            s.Write(FormateaRemuneracion(r.REMUNERACION9, 12))  'RES 35/15
            ' The percentage also goes through the amount formatter, so it has the same
            ' two-decimal, right-aligned layout as the amounts.
            s.Write(FormateaRemuneracion(r.PORCENTAJE_TAREA_DIFERENCIAL, 9))
            s.Write(Format(r.HORAS_TRABAJADAS_MES, "000"))
            If r.SCVO Then
                s.Write("1")
            Else
                s.Write("0")
            End If
            s.Write(FormateaRemuneracion(r.REMUNERACION_TIPO24, 12))
            s.Write(FormateaRemuneracion(r.REMUNERACION_TIPO31, 12))
            s.Write(FormateaRemuneracion(r.REMUNERACION11, 12))  'RES 35/15
            ' Each record ends with CR LF, including the last one.
            s.Write(vbCrLf)
        Next
        Finally
            s.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Converts importe to Decimal and formats it through FormatConComa with "0.00". It then puts
    ''' len spaces in front and keeps the rightmost len characters. A formatted text of 7 characters
    ''' at width 9 gets two leading spaces. A text longer than len loses its leftmost characters.
    ''' </summary>
    Private Function FormateaRemuneracion(ByVal importe As Object, ByVal len As Integer) As String
        FormateaRemuneracion = Microsoft.VisualBasic.Right(Space(len) & FormatConComa(CDec(importe), "0.00"), len)
    End Function


    ''' <summary>
    ''' Selecting all the text on focus lets the user type a new CUIL over the old one.
    ''' </summary>
    Private Sub txtCuil_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCuil.GotFocus
        'cuando el campo txtcuil tiene el foco selecciono todo el texto
        txtCuil.SelectAll()
    End Sub
    ''' <summary>
    ''' Enter runs the same lookup as leaving the box. Enter does not move the focus, so the lookup
    ''' runs again when the box really loses focus.
    ''' </summary>
    Private Sub txtCuil_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCuil.KeyPress
        'permite que al precionar enter en el campotxtcuil se produzca la lectura de datos
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            txtCuil_LostFocus(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Looks up the employee with the typed CUIL under the current REGISTRO_CUIT and shows their
    ''' number and name in txtNombre.
    ''' </summary>
    Private Sub txtCuil_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCuil.LostFocus
        'una vez que sale el txcuil entonces con transact sql leo los datos del mismo
        Using oConn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            Using oComm As New SqlCommand("SELECT LEGAJO, NOMBRE FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = " & CStr(REGISTRO_CUIT) & " AND CUIL = @CUIL", oConn)
                ' Keeps the first 2 characters, 8 characters from position 4, and the last
                ' character, which removes the separators from a masked entry. "20-12345678-9"
                ' becomes "20123456789".
                oComm.Parameters.AddWithValue("@CUIL", Microsoft.VisualBasic.Left(txtCuil.Text, 2) & Mid(txtCuil.Text, 4, 8) & Microsoft.VisualBasic.Right(txtCuil.Text, 1))
                Dim oDatareader As SqlDataReader = oComm.ExecuteReader
                ' Only the first matching row is used. If there is no match, the name box is
                ' cleared instead of keeping the previous employee's name.
                If oDatareader.Read Then
                    'si lo encuentra completo los datos.
                    txtNombre.Text = oDatareader("legajo").ToString() & " - " & oDatareader("nombre").ToString()
                Else
                    txtNombre.Text = ""
                End If
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Does two things. First, it runs five counting queries that warn about concepts which are not
    ''' flagged for remuneration 9. Second, it sums the exported rows into form-level totals and
    ''' into the summary list view. It does not clear lboxAdvertencias itself; the click handler
    ''' clears it before each run.
    ''' </summary>
    Private Sub TOTALIZA()
        'antes de grabar el txt se totaliza y se compara con los recibos para ver si esta todo bien o no#

        'TOTALIZA!!!!!!!!!!!!!!!
        TabPageAdvertencias.Visible = False
        Dim nRecibosTotalRemunerativo As Integer
        Dim SQLRecibosTotalRemunerativo As String
        Dim nRecibosTotalDescuento As Integer
        Dim SQLRecibosTotalDescuento As String
        Dim nRecibosTotalSac As Integer
        Dim SQLRecibosTotalSac As String
        Dim nRecibosTotalNoRemunerativos As Integer
        Dim SQLRecibosTotalNoRemunerativos As String
        Dim nRecibosTotalRedondeo As Integer
        Dim SQLRecibosTotalRedondeo As String

        Using oConn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()

            ' Counts the distinct concept codes of TIPO 1 that appear on receipts of this
            ' employer, year and month, have SICOSS_TIPOREM9 = 0, and have a TIPO_SICOSS other
            ' than 22 or 23. The four queries that follow are identical except for TIPO, which
            ' runs from 2 to 5.
            SQLRecibosTotalRemunerativo = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & CStr(REGISTRO_CUIT) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & CStr(SJ_ANIO_ACTIVADO) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & CStr(SJ_MES_ACTIVADO) & " AND SJ_TABLA_CONCEPTOS.TIPO = " & CStr(1) & " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & CStr(22) & " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & CStr(23)
            Using oComm As SqlCommand = New SqlCommand(SQLRecibosTotalRemunerativo, oConn)
                ' COUNT always returns a number, so the scalar result is converted to Integer
                ' directly. Zero means no warning is added.
                nRecibosTotalRemunerativo = oComm.ExecuteScalar
            End Using
            If nRecibosTotalRemunerativo > 0 Then
                lboxAdvertencias.Items.Add("Se encontraron " & CStr(nRecibosTotalRemunerativo) & " conceptos remunerativos no marcados como remuneración 9.")
            End If

            SQLRecibosTotalDescuento = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & CStr(REGISTRO_CUIT) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & CStr(SJ_ANIO_ACTIVADO) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & CStr(SJ_MES_ACTIVADO) & " AND SJ_TABLA_CONCEPTOS.TIPO = " & CStr(2) & " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & CStr(22) & " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & CStr(23)
            Using oComm As SqlCommand = New SqlCommand(SQLRecibosTotalDescuento, oConn)
                nRecibosTotalDescuento = oComm.ExecuteScalar
            End Using
            If nRecibosTotalDescuento > 0 Then
                lboxAdvertencias.Items.Add("Se encontraron " & CStr(nRecibosTotalDescuento) & " conceptos de Descuento no marcados como remuneración 9.")
            End If

            SQLRecibosTotalSac = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & CStr(REGISTRO_CUIT) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & CStr(SJ_ANIO_ACTIVADO) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & CStr(SJ_MES_ACTIVADO) & " AND SJ_TABLA_CONCEPTOS.TIPO = " & CStr(3) & " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & CStr(22) & " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & CStr(23)
            Using oComm As SqlCommand = New SqlCommand(SQLRecibosTotalSac, oConn)
                nRecibosTotalSac = oComm.ExecuteScalar
            End Using
            If nRecibosTotalSac > 0 Then
                lboxAdvertencias.Items.Add("Se encontraron " & CStr(nRecibosTotalSac) & " conceptos de SAC no marcados como remuneración 9.")
            End If

            SQLRecibosTotalNoRemunerativos = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & CStr(REGISTRO_CUIT) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & CStr(SJ_ANIO_ACTIVADO) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & CStr(SJ_MES_ACTIVADO) & " AND SJ_TABLA_CONCEPTOS.TIPO = " & CStr(4) & " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & CStr(22) & " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & CStr(23)
            Using oComm As SqlCommand = New SqlCommand(SQLRecibosTotalNoRemunerativos, oConn)
                nRecibosTotalNoRemunerativos = oComm.ExecuteScalar
            End Using
            If nRecibosTotalNoRemunerativos > 0 Then
                lboxAdvertencias.Items.Add("Se encontraron " & CStr(nRecibosTotalNoRemunerativos) & " conceptos no remunerativos no marcados como remuneración 9.")
            End If


            SQLRecibosTotalRedondeo = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & CStr(REGISTRO_CUIT) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & CStr(SJ_ANIO_ACTIVADO) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & CStr(SJ_MES_ACTIVADO) & " AND SJ_TABLA_CONCEPTOS.TIPO = " & CStr(5) & " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & CStr(22) & " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & CStr(23)
            Using oComm As SqlCommand = New SqlCommand(SQLRecibosTotalRedondeo, oConn)
                nRecibosTotalRedondeo = oComm.ExecuteScalar
            End Using
            If nRecibosTotalRedondeo > 0 Then
                lboxAdvertencias.Items.Add("Se encontraron " & CStr(nRecibosTotalRedondeo) & " conceptos de redondeo no marcados como remuneración 9.")
            End If
        End Using
        'muestro o no la advertencia
        If lboxAdvertencias.Items.Count > 0 Then
            TabPageAdvertencias.Visible = True
        Else
            TabPageAdvertencias.Visible = False
        End If

        Dim total_remuneracion_total As Decimal = 0
        Dim total_remuneracion1 As Decimal = 0
        Dim total_remuneracion2 As Decimal = 0
        Dim total_remuneracion3 As Decimal = 0
        Dim total_remuneracion4 As Decimal = 0
        Dim total_remuneracion5 As Decimal = 0
        Dim total_remuneracion6 As Decimal = 0
        Dim total_remuneracion7 As Decimal = 0
        Dim total_remuneracion8 As Decimal = 0
        Dim total_remuneracion9 As Decimal = 0
        Dim total_remuneracion11 As Decimal = 0

        Dim total_lrt_fijo As Decimal = 0
        Dim total_lrt_variable As Decimal = 0
        Dim total_scvo As Decimal = 0


        ' These totals are form-level fields, so they are reset here to keep a second run from
        ' adding onto the first run's sums.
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

        ' Only exported rows are summed. Omitted rows and error rows do not count toward these
        ' totals.
        For Each order As DataSetLISTADOS_SICOSS.REGISTROS931Row In dtExportado.Rows
            total_remuneracion_total = total_remuneracion_total + order.REMUNERACION_TOTAL
            total_remuneracion1 = total_remuneracion1 + order.REMUNERACION1
            total_remuneracion2 = total_remuneracion2 + order.REMUNERACION2
            total_remuneracion3 = total_remuneracion3 + order.REMUNERACION3
            total_remuneracion4 = total_remuneracion4 + order.REMUNERACION4
            total_remuneracion5 = total_remuneracion5 + order.REMUNERACION5
            total_remuneracion6 = total_remuneracion6 + order.REMUNERACION6
            total_remuneracion7 = total_remuneracion7 + order.REMUNERACION7
            total_remuneracion8 = total_remuneracion8 + order.REMUNERACION8
            total_remuneracion9 = total_remuneracion9 + order.REMUNERACION9
            total_remuneracion11 = total_remuneracion11 + order.REMUNERACION11
            total_lrt_fijo = total_lrt_fijo + order.LRT_FIJO_PAGADO
            total_lrt_variable = total_lrt_variable + order.LRT_VARIABLE_PAGADO
            total_scvo = total_scvo + order.SCVO_PAGADO
            total_remunerativos = total_remunerativos + order.REMUNERATIVOS
            total_descuento = total_descuento + order.DESCUENTO
            total_sac = total_sac + order.SAC
            total_no_remunerativos = total_no_remunerativos + order.NO_REMUNERATIVOS
            total_redondeo = total_redondeo + order.REDONDEO
            total_no_imponible_indemnizaciones = total_no_imponible_indemnizaciones + order.NO_IMPONIBLE_INDEMNIZACIONES
            total_tipo_sicoss_otros_no_imponibles = total_tipo_sicoss_otros_no_imponibles + order.TIPO_SICOSS_OTROS_NO_IMPONIBLES
            total_remuneracion_esperada9 = total_remuneracion_esperada9 + order.REMUNERACION_ESPERADA_9
        Next
        ' Remuneration 9 is summed separately over the rows that failed validation, so it is kept
        ' apart from the exported total.
        total_remuneracion9_en_datatable_errores = 0
        For Each order As DataSetLISTADOS_SICOSS.REGISTROS931Row In dtErrores.Rows
            total_remuneracion9_en_datatable_errores = total_remuneracion9_en_datatable_errores + order.REMUNERACION9
        Next

        Dim lvItem As ListViewItem
        Dim lvsubitem As ListViewItem.ListViewSubItem


        ' Each list-view row has an empty first column, a label second and a value third. The
        ' first row shows the exported row count and the last row shows the error count.
        lvItem = lv.Items.Add("")
        lvsubitem = lvItem.SubItems.Add("EXPORTADO")
        lvsubitem = lvItem.SubItems.Add(dtExportado.Rows.Count.ToString())


        lvItem = lv.Items.Add("")
        lvsubitem = lvItem.SubItems.Add("REMUNERACION 1")
        ' "#,###,##0.00" adds group separators and two decimals, so 1234567.8 shows as
        ' 1,234,567.80, using the current culture's separator characters.
        lvsubitem = lvItem.SubItems.Add(Format(total_remuneracion1, "#,###,##0.00"))

        lvItem = lv.Items.Add("")
        lvsubitem = lvItem.SubItems.Add("REMUNERACION 2")
        lvsubitem = lvItem.SubItems.Add(Format(total_remuneracion2, "#,###,##0.00"))

        lvItem = lv.Items.Add("")
        lvsubitem = lvItem.SubItems.Add("REMUNERACION 3")
        lvsubitem = lvItem.SubItems.Add(Format(total_remuneracion3, "#,###,##0.00"))

        lvItem = lv.Items.Add("")
        lvsubitem = lvItem.SubItems.Add("REMUNERACION 4")
        lvsubitem = lvItem.SubItems.Add(Format(total_remuneracion4, "#,###,##0.00"))

        lvItem = lv.Items.Add("")
        lvsubitem = lvItem.SubItems.Add("REMUNERACION 5")
        lvsubitem = lvItem.SubItems.Add(Format(total_remuneracion5, "#,###,##0.00"))

        lvItem = lv.Items.Add("")
        lvsubitem = lvItem.SubItems.Add("REMUNERACION 6")
        lvsubitem = lvItem.SubItems.Add(Format(total_remuneracion6, "#,###,##0.00"))

        lvItem = lv.Items.Add("")
        lvsubitem = lvItem.SubItems.Add("REMUNERACION 7")
        lvsubitem = lvItem.SubItems.Add(Format(total_remuneracion7, "#,###,##0.00"))

        lvItem = lv.Items.Add("")
        lvsubitem = lvItem.SubItems.Add("REMUNERACION 8")
        lvsubitem = lvItem.SubItems.Add(Format(total_remuneracion8, "#,###,##0.00"))

        lvItem = lv.Items.Add("")
        lvsubitem = lvItem.SubItems.Add("REMUNERACION 9")
        lvsubitem = lvItem.SubItems.Add(Format(total_remuneracion9, "#,###,##0.00"))

        lvItem = lv.Items.Add("")
        lvsubitem = lvItem.SubItems.Add("REMUNERACION 11")
        lvsubitem = lvItem.SubItems.Add(Format(total_remuneracion11, "#,###,##0.00"))

        lvItem = lv.Items.Add("")
        lvsubitem = lvItem.SubItems.Add("REMUNERACION TOTAL")
        lvsubitem = lvItem.SubItems.Add(Format(total_remuneracion_total, "#,###,##0.00"))

        lvItem = lv.Items.Add("")
        lvsubitem = lvItem.SubItems.Add("ERRORES DE EXPORTACION")
        lvsubitem = lvItem.SubItems.Add(dtErrores.Rows.Count.ToString())

    End Sub

    ''' <summary>
    ''' Runs the whole export: it loads the parameters, clears the previous results, asks for a
    ''' file, processes and sorts the rows, totals them, writes the file, and then reports errors,
    ''' omissions and warnings.
    ''' </summary>
    Private Sub GenerarToolStripButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GenerarToolStripButton1.Click
        TIPO_EMPLEADOR = oTABLA_CUIT.SJ_SICOSS_TIPO_EMPLEADOR(REGISTRO_CUIT)
        ' Copies the 11 maximums, at indices 1 to 11, from oPARAMETROS into
        ' SICOSS_REMUNERACION_MAXIMO before processing starts.
        For i = 1 To 11
            SICOSS_REMUNERACION_MAXIMO(i) = oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i)
        Next
        ' Clearing all four tables and the warnings makes each run start from empty rather than
        ' piling onto the previous results.
        dtPadron.Rows.Clear()
        dtExportado.Rows.Clear()
        dtOmitidos.Rows.Clear()
        dtErrores.Rows.Clear()
        lboxAdvertencias.Items.Clear()


        ' If the Documents folder cannot be resolved, the error is ignored and the dialog opens in
        ' its default folder.
        Try
            SaveDlg.InitialDirectory = CStr(System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal))
        Catch ex As Exception
        End Try
        SaveDlg.DefaultExt = "TXT"
        ' The suggested name pads the year to four digits and the month to two, so month 3 becomes
        ' "03". DefaultExt adds the TXT extension.
        SaveDlg.FileName = "SICOSS_" & Format(SJ_ANIO_ACTIVADO, "0000") & "_" & Format(SJ_MES_ACTIVADO, "00")
        ' Cancelling the dialog, or getting back an empty file name, ends the handler without
        ' processing anything.
        If SaveDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            If SaveDlg.FileName <> "" Then
                ' While the export runs, only the cancel button is visible. The cancel button only
                ' sets the cancelado flag.
                GenerarToolStripButton1.Visible = False
                SalirToolStripButton1.Visible = False
                CancelarToolStripButton1.Visible = True

                Try
                PROCESO()

                ' Each padron row goes into exactly one table. OMITIR931 is checked first, so an
                ' omitted row that is also invalid counts as omitted, not as an error.
                For Each order As DataSetLISTADOS_SICOSS.REGISTROS931Row In dtPadron.Rows
                    If order.OMITIR931 = True Then
                        dtOmitidos.ImportRow(order)
                    ElseIf order.VALIDO = False Then
                        dtErrores.ImportRow(order)
                    Else
                        dtExportado.ImportRow(order)
                    End If
                Next

                ' TOTALIZA runs before GRABAR_TXT. Both read dtExportado, so the sorting loop
                ' above must finish first.
                TOTALIZA()
                GRABAR_TXT()

                Finally
                ' The Finally restores the toolbar even when processing or writing throws. The
                ' exception still propagates, so the messages below are skipped in that case.
                GenerarToolStripButton1.Visible = True ''habilito el boton para que se pueda comenzar una nueva exportacion
                SalirToolStripButton1.Visible = True
                CancelarToolStripButton1.Visible = False
                End Try

                ' The messages appear one after another in this order: errors, omitted employees,
                ' warnings, and finally completion.
                If dtErrores.Rows.Count > 0 Then
                    MessageBox.Show("Se han encontrado " & dtErrores.Rows.Count.ToString() & " errores." & vbCrLf & "Haga click en la solapa de errores para explorar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                If dtOmitidos.Rows.Count > 0 Then
                    MessageBox.Show("Se han encontrado " & dtOmitidos.Rows.Count.ToString() & " legajos omitidos por el usuario." & vbCrLf & "Haga click en la solapa omitidos para explorar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                If lboxAdvertencias.Items.Count > 0 Then
                    MessageBox.Show("Hay advertencias." & vbCrLf & "Haga click en la solapa de advertencias para explorar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Only raises the cancelado flag; this handler does not stop anything directly.
    ''' </summary>
    Private Sub CancelarToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelarToolStripButton1.Click
        cancelado = True
    End Sub


    Private Sub SalirToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton1.Click
        Close()
    End Sub
    ''' <summary>
    ''' Escape closes the form through the same path as the exit button.
    ''' </summary>
    Private Sub frmSJ_Listados_SICOSS41_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            SalirToolStripButton1_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Opens the help text for this screen through oHELP.
    ''' </summary>
    Private Sub ComoToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComoToolStripButton1.Click
        oHELP.Help("www.ayudas-sueldos.example/ayudas/cp/como trabaja/frmSJ_Listados_F931_V42.txt")
    End Sub
End Class
