' Builds a summary of totals and configuration warnings for the active payroll run, and writes
' that run to a fixed-width text file. TOTALIZA runs five count queries against the concept tables
' for the active CUIT, year, month and liquidation, and adds one observation row for each nonzero
' count. It then rebuilds dtRESUMEN from the rows in dtEXPORTAR. GRABAR_TXT asks for a send
' identification, then for a target path, and opens the shared writer sw that the
' GrabarArchivoTxtRegistros methods write into. It writes record 01 first, records 02 and 03 only
' when the identification is "SJ", and record 04 last. IDENTIFICACION_ENVIO is set by GRABAR_TXT
' and read by the record writers, so it must be assigned before any of them run.
Imports System.Data.SqlClient

Imports CP.DataSetSM_Listados_libro_sueldos_digital

Partial Public Class frmSJ_Listados_movimientos_lsd_v41b
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only dtRESUMEN is cleared here, so observations are appended after any rows already in
    ''' dtOBSERVACIONES, and their RENGLON numbering continues from the current count.
    ''' </summary>
    Private Sub TOTALIZA()
        dtRESUMEN.Rows.Clear()

        Dim itemROW As RESUMENRow

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' These two counts come from dtPADRON and dtERRORES, while the totals below come from
            ' dtEXPORTAR.
            txtCantidad_legajos.Text = dtPADRON.Count.ToString
            txtCantidad_errores.Text = dtERRORES.Count.ToString

            ' Counts distinct concept codes, not receipt lines, with TIPO 1, SICOSS_TIPOREM9 = 0
            ' and TIPO_SICOSS other than 22 or 23. If code 100 appears on 30 receipts and code 105
            ' on 2, the result is 2.
            Dim sql_conceptos9 As String = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO) " _
                & "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " _
                & "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT " _
                & "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO " _
                & "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES " _
                & "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION " _
                & "AND SJ_TABLA_CONCEPTOS.TIPO = 1 " _
                & "AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0 " _
                & "AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> 22 " _
                & "AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> 23"
            Dim CUENTA_CONCEPTOS9 As Integer
            Using cm As New SqlCommand(sql_conceptos9, cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", CInt(SJ_ANIO_ACTIVADO))
                cm.Parameters.AddWithValue("@MES", CInt(SJ_MES_ACTIVADO))
                cm.Parameters.AddWithValue("@LIQUIDACION", CInt(SJ_LIQUIDACION_ACTIVADO))
                ' ExecuteScalar returns Object. COUNT always yields a number, so the implicit
                ' conversion to Integer receives a value.
                CUENTA_CONCEPTOS9 = cm.ExecuteScalar
            End Using
            If CUENTA_CONCEPTOS9 > 0 Then
                Dim ROW_OBSERVACION = dtOBSERVACIONES.NewOBSERVACIONESRow
                ' Numbers the new row one past the current count, so with two observations already
                ' present this row gets 3.
                ROW_OBSERVACION.RENGLON = dtOBSERVACIONES.Rows.Count + 1
                ROW_OBSERVACION.OBSERVACIONES = "Se encontraron " & CUENTA_CONCEPTOS9 & " conceptos remunerativos no marcados como remuneración 9."
                dtOBSERVACIONES.AddOBSERVACIONESRow(ROW_OBSERVACION)
            End If

            ' Same query and message pattern as above, with TIPO = 2. The five blocks differ only
            ' in TIPO and in the message text.
            Dim sql_descuentos9 As String = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO) " _
                & "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " _
                & "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT " _
                & "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO " _
                & "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES " _
                & "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION " _
                & "AND SJ_TABLA_CONCEPTOS.TIPO = 2 " _
                & "AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0 " _
                & "AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> 22 " _
                & "AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> 23"
            Dim cuenta_descuentos9 As Integer
            Using cm As New SqlCommand(sql_descuentos9, cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", CInt(SJ_ANIO_ACTIVADO))
                cm.Parameters.AddWithValue("@MES", CInt(SJ_MES_ACTIVADO))
                cm.Parameters.AddWithValue("@LIQUIDACION", CInt(SJ_LIQUIDACION_ACTIVADO))
                cuenta_descuentos9 = cm.ExecuteScalar
            End Using
            If cuenta_descuentos9 > 0 Then
                Dim ROW_OBSERVACION = dtOBSERVACIONES.NewOBSERVACIONESRow
                ROW_OBSERVACION.RENGLON = dtOBSERVACIONES.Rows.Count + 1
                ROW_OBSERVACION.OBSERVACIONES = "Se encontraron " & cuenta_descuentos9 & " conceptos de Descuento no marcados como remuneración 9."
                dtOBSERVACIONES.AddOBSERVACIONESRow(ROW_OBSERVACION)
            End If

            ' Same check for TIPO = 3, reported as SAC concepts.
            Dim sql_sac9 As String = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO) " _
                & "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " _
                & "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT " _
                & "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO " _
                & "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES " _
                & "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION " _
                & "AND SJ_TABLA_CONCEPTOS.TIPO = 3 " _
                & "AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0 " _
                & "AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> 22 " _
                & "AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> 23"
            Dim cuenta_sac9 As Integer
            Using cm As New SqlCommand(sql_sac9, cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", CInt(SJ_ANIO_ACTIVADO))
                cm.Parameters.AddWithValue("@MES", CInt(SJ_MES_ACTIVADO))
                cm.Parameters.AddWithValue("@LIQUIDACION", CInt(SJ_LIQUIDACION_ACTIVADO))
                cuenta_sac9 = cm.ExecuteScalar
            End Using
            If cuenta_sac9 > 0 Then
                Dim ROW_OBSERVACION = dtOBSERVACIONES.NewOBSERVACIONESRow
                ROW_OBSERVACION.RENGLON = dtOBSERVACIONES.Rows.Count + 1
                ROW_OBSERVACION.OBSERVACIONES = "Se encontraron " & cuenta_sac9 & " conceptos de SAC no marcados como remuneración 9."
                dtOBSERVACIONES.AddOBSERVACIONESRow(ROW_OBSERVACION)
            End If

            ' Same check for TIPO = 4, reported as non-remunerative concepts.
            Dim sql_conceptos_no_remunerativos9 As String = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO) " _
                & "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " _
                & "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT " _
                & "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO " _
                & "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES " _
                & "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION " _
                & "AND SJ_TABLA_CONCEPTOS.TIPO = 4 " _
                & "AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0 " _
                & "AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> 22 " _
                & "AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> 23"
            Dim cuenta_NR9 As Integer
            Using cm As New SqlCommand(sql_conceptos_no_remunerativos9, cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", CInt(SJ_ANIO_ACTIVADO))
                cm.Parameters.AddWithValue("@MES", CInt(SJ_MES_ACTIVADO))
                cm.Parameters.AddWithValue("@LIQUIDACION", CInt(SJ_LIQUIDACION_ACTIVADO))
                cuenta_NR9 = cm.ExecuteScalar
            End Using
            If cuenta_NR9 > 0 Then
                Dim ROW_OBSERVACION = dtOBSERVACIONES.NewOBSERVACIONESRow
                ROW_OBSERVACION.RENGLON = dtOBSERVACIONES.Rows.Count + 1
                ROW_OBSERVACION.OBSERVACIONES = "Se encontraron " & cuenta_NR9 & " conceptos no remunerativos no marcados como remuneración 9."
                dtOBSERVACIONES.AddOBSERVACIONESRow(ROW_OBSERVACION)
            End If

            ' Same check for TIPO = 5, reported as rounding concepts.
            Dim sql_redondeo9 As String = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO) " _
                & "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " _
                & "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT " _
                & "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO " _
                & "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES " _
                & "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION " _
                & "AND SJ_TABLA_CONCEPTOS.TIPO = 5 " _
                & "AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0 " _
                & "AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> 22 " _
                & "AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> 23"
            Dim cuenta_redondeo9 As Integer
            Using cm As New SqlCommand(sql_redondeo9, cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", CInt(SJ_ANIO_ACTIVADO))
                cm.Parameters.AddWithValue("@MES", CInt(SJ_MES_ACTIVADO))
                cm.Parameters.AddWithValue("@LIQUIDACION", CInt(SJ_LIQUIDACION_ACTIVADO))
                cuenta_redondeo9 = cm.ExecuteScalar
            End Using
            If cuenta_redondeo9 > 0 Then
                Dim ROW_OBSERVACION = dtOBSERVACIONES.NewOBSERVACIONESRow
                ROW_OBSERVACION.RENGLON = dtOBSERVACIONES.Rows.Count + 1
                ROW_OBSERVACION.OBSERVACIONES = "Se encontraron " & cuenta_redondeo9 & " conceptos de redondeo no marcados como remuneración 9."
                dtOBSERVACIONES.AddOBSERVACIONESRow(ROW_OBSERVACION)
            End If

        End Using

        ' The connection is already closed here, and the totals below use only in-memory rows.
        Dim TOTAL_LRT_FIJO As Decimal = 0
        Dim TOTAL_LRT_VARIABLE As Decimal = 0
        Dim TOTAL_SCVO As Decimal = 0

        ' Creates ten rows in order so that dtRESUMEN(0) to dtRESUMEN(9) line up with the
        ' additions below. Those index positions depend on the table having been cleared at the
        ' top.
        For renglon As Integer = 0 To 9
            itemROW = dtRESUMEN.NewRESUMENRow
            ' Row 0 is labelled "REMUNERACION 0", but the loop below fills it with
            ' REMUNERACION_TOTAL.
            itemROW.CONCEPTO = "REMUNERACION " & renglon.ToString.Trim
            itemROW.TOTAL = 0
            dtRESUMEN.AddRESUMENRow(itemROW)
        Next

        ' Adds each exported row into the fixed positions. For example, two rows with
        ' REMUNERACION1 of 1000 and 1500 leave dtRESUMEN(1).TOTAL at 2500.
        For Each item As PADRONRow In dtEXPORTAR
            dtRESUMEN(0).TOTAL += item.REMUNERACION_TOTAL
            dtRESUMEN(1).TOTAL += item.REMUNERACION1
            dtRESUMEN(2).TOTAL += item.REMUNERACION2
            dtRESUMEN(3).TOTAL += item.REMUNERACION3
            dtRESUMEN(4).TOTAL += item.REMUNERACION4
            dtRESUMEN(5).TOTAL += item.REMUNERACION5
            dtRESUMEN(6).TOTAL += item.REMUNERACION6
            dtRESUMEN(7).TOTAL += item.REMUNERACION7
            dtRESUMEN(8).TOTAL += item.REMUNERACION8
            dtRESUMEN(9).TOTAL += item.REMUNERACION9

            TOTAL_LRT_FIJO += item.LRT_FIJO_PAGADO
            TOTAL_LRT_VARIABLE += item.LRT_VARIABLE_PAGADO
            TOTAL_SCVO += item.SCVO_PAGADO
        Next

        'AGREGO LOS VALORES EN LOS RENGLONES 11, 12 Y 13 
        itemROW = dtRESUMEN.NewRESUMENRow
        ' These three rows are appended after the ten remuneration rows, so they sit at zero-based
        ' indices 10, 11 and 12.
        itemROW.CONCEPTO = "LRT FIJO"
        itemROW.TOTAL = TOTAL_LRT_FIJO
        dtRESUMEN.AddRESUMENRow(itemROW)

        itemROW = dtRESUMEN.NewRESUMENRow
        itemROW.CONCEPTO = "LRT VARIABLE"
        itemROW.TOTAL = TOTAL_LRT_VARIABLE
        dtRESUMEN.AddRESUMENRow(itemROW)

        itemROW = dtRESUMEN.NewRESUMENRow
        itemROW.CONCEPTO = "SCVO"
        itemROW.TOTAL = TOTAL_SCVO
        dtRESUMEN.AddRESUMENRow(itemROW)

    End Sub

    ''' <summary>
    ''' Does nothing when the identification dialog is cancelled or the save dialog is cancelled. On
    ''' a write failure, it reports the error and skips the success message.
    ''' </summary>
    Private Sub GRABAR_TXT()

        Dim cancelar As Boolean

        ' Uses the default instance of the dialog form. CANCELADO and RESPUESTA are read before
        ' Dispose is called on it.
        With frmSJ_ListadosMovimientosGenerarLSDTipo
            .ShowDialog()
            If .CANCELADO = False Then
                cancelar = False
                ' Stored in a shared field because record 01 writes it, and this method and
                ' GrabarArchivoTxtRegistros01 branch on whether it equals "SJ".
                IDENTIFICACION_ENVIO = .RESPUESTA
            Else
                cancelar = True
            End If
            .Dispose()
        End With

        If cancelar = False Then

            Dim FileDialogSave As New SaveFileDialog

            ' If the Documents folder cannot be resolved, the error is ignored and the dialog
            ' opens at its default location.
            Try
                FileDialogSave.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            Catch ex As Exception

            End Try

            FileDialogSave.DefaultExt = "TXT"
            ' Builds the suggested name from a four-digit year, a two-digit month and a two-digit
            ' liquidation number, such as LIBRO_SUELDOS_DIGITAL_yyyy_MM_NN. DefaultExt supplies
            ' the extension when the user types none.
            FileDialogSave.FileName = "LIBRO_SUELDOS_DIGITAL_" & Format(SJ_ANIO_ACTIVADO, "0000") & "_" & Format(SJ_MES_ACTIVADO, "00") & "_" & Format(SJ_LIQUIDACION_ACTIVADO, "00")
            If FileDialogSave.ShowDialog <> DialogResult.Cancel Then
                If FileDialogSave.FileName <> "" Then
                    Try
                        ' Passing False overwrites any existing file. Encoding.Default writes in
                        ' the system's ANSI code page.
                        sw = New System.IO.StreamWriter(FileDialogSave.FileName, False, System.Text.Encoding.Default)
                        GrabarArchivoTxtRegistros01()
                        ' Records 02 and 03 are written only for "SJ", between the header and
                        ' record 04.
                        If IDENTIFICACION_ENVIO = "SJ" Then
                            GrabarArchivoTxtRegistros02()
                            GrabarArchivoTxtRegistros03()
                        End If
                        GrabarArchivoTxtRegistros04()
                        sw.Close()
                    Catch ex As Exception
                        ' Closes the writer so the file handle is released. The partly written
                        ' file remains on disk, and Exit Sub skips the success message.
                        If sw IsNot Nothing Then sw.Close()
                        MostrarExepcion("Error al intentar generar el archivo de salida.", _
                                        "LISTADOS > MOVIMIENTOS > LIBRO DE SUELDOS DIGITAL", ex, "")
                        Exit Sub
                    End Try
                    MessageBox.Show("El archivo ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Writes the header fields back to back with no separators and no trailing line break. Each
    ''' record 02 starts with its own line break instead. The fields are "01", the CUIT, the
    ''' identification, the period as yyyyMM, then a period-type letter, the liquidation number, a
    ''' two-character code and a six-digit row count.
    ''' </summary>
    Private Sub GrabarArchivoTxtRegistros01()

        '#Registro 01. Única vez al inicio de cada archivo

        sw.Write("01")
        sw.Write(oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        sw.Write(IDENTIFICACION_ENVIO)
        sw.Write(Format(SJ_ANIO_ACTIVADO, "0000") & Format(SJ_MES_ACTIVADO, "00"))

        If IDENTIFICACION_ENVIO = "SJ" Then
            ' Looks up the liquidation type of the active run, then maps it to a period type that
            ' is written as M, Q or S. If the type matches none of the three cases, no character
            ' is written, and every later field shifts left by one.
            Select Case oSJ_TABLA_GLOBAL_TIPOS_LIQUIDACION.SELECT_TIPO_PERIODO_LSD(oSJ_LIQUIDACIONES.SELECT_TIPO_LIQUIDACION( _
                                                                            SJ_ANIO_ACTIVADO, _
                                                                            SJ_MES_ACTIVADO, _
                                                                            SJ_LIQUIDACION_ACTIVADO))
                Case mSJ_TIPOS.SJ_TiposPeriodoLibroSueldosDigitalNUM.Mes
                    sw.Write("M")
                Case mSJ_TIPOS.SJ_TiposPeriodoLibroSueldosDigitalNUM.Quincena
                    sw.Write("Q")
                Case mSJ_TIPOS.SJ_TiposPeriodoLibroSueldosDigitalNUM.Semana
                    sw.Write("S")    'cambio REALIZADO A FECHA 22-09-2011 sin comunicación aún de AFIP
            End Select
        Else
            ' For identifications other than "SJ", blanks keep the same widths as the "SJ" fields,
            ' here one character.
            sw.Write(" ")
        End If

        If IDENTIFICACION_ENVIO = "SJ" Then
            ' Zero-pads the liquidation number to five digits, so 3 becomes "00003". The else
            ' branch writes five spaces of the same width.
            sw.Write(Format(SJ_LIQUIDACION_ACTIVADO, "00000"))
        Else
            sw.Write("     ")
        End If

        If IDENTIFICACION_ENVIO = "SJ" Then
            ' "SJ" headers write "30" and all others write "00". Both values are two characters
            ' wide.
            sw.Write("30")
        Else
            sw.Write("00")
        End If

        ' Counts every row in dtEXPORTAR as six digits, so 42 becomes "000042". Record 02 skips
        ' rows whose legajo fails EXISTE_LEGAJO, so this count can exceed the number of 02
        ' records.
        sw.Write(Format(dtEXPORTAR.Count, "000000"))

    End Sub

    ''' <summary>
    ''' Writes one employee record per exported row in ascending CUIL order, limited to rows whose
    ''' legajo passes EXISTE_LEGAJO.
    ''' </summary>
    Private Sub GrabarArchivoTxtRegistros02()

        '#Registro 02. Por cada legajo, para indicar la identificación del trabajador

        Dim dtOrdenado As PADRONDataTable

        Dim dv As DataView

        ' Setting Sort on DefaultView leaves that sort in place on dtEXPORTAR's default view after
        ' this method returns.
        dv = dtEXPORTAR.DefaultView

        dv.Sort = "CUIL ASC"

        dtOrdenado = New PADRONDataTable
        ' ToTable copies the rows in sorted order. Importing them into a typed PADRONDataTable
        ' allows the loop below to read typed columns.
        For Each dr As System.Data.DataRow In dv.ToTable.Rows
            dtOrdenado.ImportRow(dr)
        Next

        For Each item As PADRONRow In dtOrdenado
            If oSJ_LIQUIDACIONES_RECIBOS.EXISTE_LEGAJO(item.LEGAJO) Then
                'El que conforma la cabecera de datos de 02 Registro Empleado
                sw.Write(vbNewLine)
                sw.Write("02")
                ' CUIL is written as stored, with no padding or width check.
                sw.Write(item.CUIL)
                ' Zero-pads the legajo to ten digits, so 123 becomes "0000000123".
                sw.Write(Format(item.LEGAJO, "0000000000"))
                ' Pads with spaces and then cuts to exactly 50 characters. "VENTAS" becomes VENTAS
                ' followed by 44 spaces, and longer text is truncated.
                sw.Write(Strings.Left(item.DEPENDENCIA & Space(50), 50))
                ' The same pad-and-cut rule applies to the CBU, fixed at 22 characters.
                sw.Write(Strings.Left(item.CBU & Space(22), 22))
                ' Zero-pads to three digits, so 30 becomes "030".
                sw.Write(Format(item.CANTIDAD_DIAS_TOPES, "000"))
                ' The payment date is written as eight digits, yyyyMMdd.
                sw.Write(Format(item.FECHA_PAGO, "yyyyMMdd"))
                ' Eight blank characters fill the field after the payment date.
                sw.Write(Space(8))
                ' FORMA_PAGO is trimmed and written with no fixed width, so its length depends on
                ' the stored value.
                sw.Write(item.FORMA_PAGO.ToString.Trim)
            End If
        Next

    End Sub

End Class
