' Checks the active payroll period and writes it out as the fixed-width digital payroll book text
' file. TOTALIZA uses one SQL connection to count the concept codes used in the active period that
' are not flagged for remuneration 9, and it adds a numbered observation for each non-zero count.
' It then sums the amounts of every row in dtEXPORTAR into dtRESUMEN. GRABAR_TXT asks for the send
' type, stores it in IDENTIFICACION_ENVIO and opens the shared writer sw. It then calls the record
' writers in a fixed order: 01 first, 02 and 03 only for type "SJ", and 04 last. The record
' writers need sw to be open, and they read the same active year, month and liquidation fields.
Imports System.Data.SqlClient
Imports GalteMex
Imports GalteMex.mSJ_TIPOS
Imports Melrilia_Logger

Partial Public Class frmSJ_Listados_movimientos_lsd_docentes
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds two outputs: observation rows warning about concept codes, and a summary table of
    ''' totals. dtRESUMEN is cleared here but dtOBSERVACIONES is not, so new observations continue
    ''' the numbering of any rows already in that table.
    ''' </summary>
    Private Sub TOTALIZA()

        Dim drRESUMEN As DataSetSM_Listados_libro_sueldos_digital.RESUMENRow
        Dim cantidad_remuneraciones9_conceptos_remunerativos As Integer
        Dim sSQL_remuneraciones9_conceptos_remunerativos As String

        Dim cantidad_remuneraciones9_conceptos_descuentos As Integer
        Dim sSQL_remuneraciones9_conceptos_descuentos As String

        Dim cantidad_remuneraciones9_conceptos_sac As Integer
        Dim sSQL_remuneraciones9_conceptos_sac As String

        Dim cantidad_remuneraciones9_conceptos_no_remunerativos As Integer
        Dim sSQL_remuneraciones9_conceptos_no_remunerativos As String

        Dim cantidad_remuneraciones9_conceptos_redondeo As Integer
        Dim sSQL_remuneraciones9_conceptos_redondeo As String

        Dim drOBSERVACIONES As DataSetSM_Listados_libro_sueldos_digital.OBSERVACIONESRow

        ' The loop below reaches the summary rows by position 0 to 9, so the table must start
        ' empty for those positions to hold the ten remuneration rows.
        dtRESUMEN.Rows.Clear()

        ' All five count queries share this one open connection, and it is closed before the
        ' totals are computed from the in-memory table.
        Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            con.Open()

            ' These text boxes show the number of rows in the roster table and in the error table;
            ' they are not counts of exported rows.
            txtCantidad_legajos.Text = dtPADRON.Count.ToString
            txtCantidad_errores.Text = dtERRORES.Count.ToString

            'VERIFICA QUE LOS CODIGOS RENUMERATIVOS TENGAN MARCADO EL TIPO DE REMUNERACION 09 ANTES DE GENERAR EL LSD
            sSQL_remuneraciones9_conceptos_remunerativos = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO)" _
                                                         & " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" _
                                                         & " INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO" _
                                                         & " WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT" _
                                                         & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO" _
                                                         & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES" _
                                                         & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION" _
                                                         & " AND SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TablaGlobalConceptosLiquidaciones.remunerativo _
                                                         & " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0" _
                                                         & " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & SJ_TIPOS_CONCEPTOS_SICOSS.AFORO_SINDICAL _
                                                         & " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & SJ_TIPOS_CONCEPTOS_SICOSS.TIPO_TERCEROS
            ' The query counts distinct concept codes, so a code used on 30 receipts counts as 1.
            ' The concept type and the SICOSS types are joined into the SQL text as constants,
            ' while the employer key and the period go in as parameters. Concepts of the
            ' union-dues and third-party SICOSS types are left out of the check.
            Using cmd As New SqlCommand(sSQL_remuneraciones9_conceptos_remunerativos, con)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", CInt(SJ_ANIO_ACTIVADO))
                cmd.Parameters.AddWithValue("@MES", CInt(SJ_MES_ACTIVADO))
                cmd.Parameters.AddWithValue("@LIQUIDACION", CInt(SJ_LIQUIDACION_ACTIVADO))
                ' COUNT always returns exactly one row, so the scalar is 0 and never empty when no
                ' concept matches.
                cantidad_remuneraciones9_conceptos_remunerativos = CType(cmd.ExecuteScalar, Integer)
            End Using
            ' An observation is added only when at least one unflagged code exists; a count of 0
            ' leaves the observations unchanged.
            If cantidad_remuneraciones9_conceptos_remunerativos > 0 Then
                drOBSERVACIONES = dtOBSERVACIONES.NewOBSERVACIONESRow
                ' RENGLON is 1-based and follows the current row count. With 2 rows already
                ' present, this row gets 3.
                drOBSERVACIONES.RENGLON = dtOBSERVACIONES.Rows.Count + 1
                drOBSERVACIONES.OBSERVACIONES = "Se encontraron " & cantidad_remuneraciones9_conceptos_remunerativos & " conceptos remunerativos no marcados como remuneración 9."
                dtOBSERVACIONES.AddOBSERVACIONESRow(drOBSERVACIONES)
            End If


            ' This is the same check as above, restricted to discount-type concepts.
            sSQL_remuneraciones9_conceptos_descuentos = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO)" _
                                                      & " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" _
                                                      & " INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO" _
                                                      & " WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT" _
                                                      & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO" _
                                                      & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES" _
                                                      & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION" _
                                                      & " AND SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TablaGlobalConceptosLiquidaciones.descuento _
                                                      & " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0" _
                                                      & " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & SJ_TIPOS_CONCEPTOS_SICOSS.AFORO_SINDICAL _
                                                      & " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & SJ_TIPOS_CONCEPTOS_SICOSS.TIPO_TERCEROS
            Using cmd As New SqlCommand(sSQL_remuneraciones9_conceptos_descuentos, con)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", CInt(SJ_ANIO_ACTIVADO))
                cmd.Parameters.AddWithValue("@MES", CInt(SJ_MES_ACTIVADO))
                cmd.Parameters.AddWithValue("@LIQUIDACION", CInt(SJ_LIQUIDACION_ACTIVADO))
                cantidad_remuneraciones9_conceptos_descuentos = CType(cmd.ExecuteScalar, Integer)
            End Using
            If cantidad_remuneraciones9_conceptos_descuentos > 0 Then
                drOBSERVACIONES = dtOBSERVACIONES.NewOBSERVACIONESRow
                drOBSERVACIONES.RENGLON = dtOBSERVACIONES.Rows.Count + 1
                drOBSERVACIONES.OBSERVACIONES = "Se encontraron " & cantidad_remuneraciones9_conceptos_descuentos & " conceptos de Descuento no marcados como remuneración 9."
                dtOBSERVACIONES.AddOBSERVACIONESRow(drOBSERVACIONES)
            End If


            ' This is the same check, restricted to concepts of the SAC type.
            sSQL_remuneraciones9_conceptos_sac = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO)" _
                                               & " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" _
                                               & " INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO" _
                                               & " WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT" _
                                               & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO" _
                                               & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES" _
                                               & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION" _
                                               & " AND SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TablaGlobalConceptosLiquidaciones.SAC _
                                               & " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0" _
                                               & " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & SJ_TIPOS_CONCEPTOS_SICOSS.AFORO_SINDICAL _
                                               & " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & SJ_TIPOS_CONCEPTOS_SICOSS.TIPO_TERCEROS
            Using cmd As New SqlCommand(sSQL_remuneraciones9_conceptos_sac, con)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", CInt(SJ_ANIO_ACTIVADO))
                cmd.Parameters.AddWithValue("@MES", CInt(SJ_MES_ACTIVADO))
                cmd.Parameters.AddWithValue("@LIQUIDACION", CInt(SJ_LIQUIDACION_ACTIVADO))
                cantidad_remuneraciones9_conceptos_sac = CType(cmd.ExecuteScalar, Integer)
            End Using
            If cantidad_remuneraciones9_conceptos_sac > 0 Then
                drOBSERVACIONES = dtOBSERVACIONES.NewOBSERVACIONESRow
                drOBSERVACIONES.RENGLON = dtOBSERVACIONES.Rows.Count + 1
                drOBSERVACIONES.OBSERVACIONES = "Se encontraron " & cantidad_remuneraciones9_conceptos_sac & " conceptos de SAC no marcados como remuneración 9."
                dtOBSERVACIONES.AddOBSERVACIONESRow(drOBSERVACIONES)
            End If


            ' This is the same check, restricted to non-remunerative concepts.
            sSQL_remuneraciones9_conceptos_no_remunerativos = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO)" _
                                                            & " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" _
                                                            & " INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO" _
                                                            & " WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT" _
                                                            & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO" _
                                                            & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES" _
                                                            & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION" _
                                                            & " AND SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TablaGlobalConceptosLiquidaciones.noremunerativo _
                                                            & " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0" _
                                                            & " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & SJ_TIPOS_CONCEPTOS_SICOSS.AFORO_SINDICAL _
                                                            & " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & SJ_TIPOS_CONCEPTOS_SICOSS.TIPO_TERCEROS
            Using cmd As New SqlCommand(sSQL_remuneraciones9_conceptos_no_remunerativos, con)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", CInt(SJ_ANIO_ACTIVADO))
                cmd.Parameters.AddWithValue("@MES", CInt(SJ_MES_ACTIVADO))
                cmd.Parameters.AddWithValue("@LIQUIDACION", CInt(SJ_LIQUIDACION_ACTIVADO))
                cantidad_remuneraciones9_conceptos_no_remunerativos = CType(cmd.ExecuteScalar, Integer)
            End Using
            If cantidad_remuneraciones9_conceptos_no_remunerativos > 0 Then
                drOBSERVACIONES = dtOBSERVACIONES.NewOBSERVACIONESRow
                drOBSERVACIONES.RENGLON = dtOBSERVACIONES.Rows.Count + 1
                drOBSERVACIONES.OBSERVACIONES = "Se encontraron " & cantidad_remuneraciones9_conceptos_no_remunerativos & " conceptos no remunerativos no marcados como remuneración 9."
                dtOBSERVACIONES.AddOBSERVACIONESRow(drOBSERVACIONES)
            End If


            ' This is the same check, restricted to rounding concepts. It is the last query that
            ' runs on the shared connection.
            sSQL_remuneraciones9_conceptos_redondeo = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO)" _
                                                    & " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" _
                                                    & " INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO" _
                                                    & " WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT" _
                                                    & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO" _
                                                    & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES" _
                                                    & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION" _
                                                    & " AND SJ_TABLA_CONCEPTOS.TIPO = " & SJ_TablaGlobalConceptosLiquidaciones.redondeo _
                                                    & " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0" _
                                                    & " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & SJ_TIPOS_CONCEPTOS_SICOSS.AFORO_SINDICAL _
                                                    & " AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> " & SJ_TIPOS_CONCEPTOS_SICOSS.TIPO_TERCEROS
            Using cmd As New SqlCommand(sSQL_remuneraciones9_conceptos_redondeo, con)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", CInt(SJ_ANIO_ACTIVADO))
                cmd.Parameters.AddWithValue("@MES", CInt(SJ_MES_ACTIVADO))
                cmd.Parameters.AddWithValue("@LIQUIDACION", CInt(SJ_LIQUIDACION_ACTIVADO))
                cantidad_remuneraciones9_conceptos_redondeo = CType(cmd.ExecuteScalar, Integer)
            End Using
            If cantidad_remuneraciones9_conceptos_redondeo > 0 Then
                drOBSERVACIONES = dtOBSERVACIONES.NewOBSERVACIONESRow
                drOBSERVACIONES.RENGLON = dtOBSERVACIONES.Rows.Count + 1
                drOBSERVACIONES.OBSERVACIONES = "Se encontraron " & cantidad_remuneraciones9_conceptos_redondeo & " conceptos de redondeo no marcados como remuneración 9."
                dtOBSERVACIONES.AddOBSERVACIONESRow(drOBSERVACIONES)
            End If

        End Using


        ' These Decimal accumulators start at zero, so an empty dtEXPORTAR produces zero totals
        ' and not missing rows.
        Dim LRT_FIJO_PAGADO As Decimal = 0
        Dim LRT_VARIABLE_PAGADO As Decimal = 0
        Dim SCVO_PAGADO As Decimal = 0

        Dim item As Integer

        ' Creates ten rows labelled "REMUNERACION 0" through "REMUNERACION 9", each starting at 0,
        ' at positions 0 to 9 of the freshly cleared table.
        For item = 0 To 9
            drRESUMEN = dtRESUMEN.NewRESUMENRow
            drRESUMEN.CONCEPTO = "REMUNERACION " & item.ToString.Trim
            drRESUMEN.TOTAL = 0
            dtRESUMEN.AddRESUMENRow(drRESUMEN)
        Next

        ' Each export row adds its amounts to the matching summary position. For example, two rows
        ' with REMUNERACION1 of 1000 and 500 leave 1500 in position 1.
        For Each drEXPORTAR As DataSetSM_Listados_libro_sueldos_digital.PADRONRow In dtEXPORTAR
            ' Position 0, labelled "REMUNERACION 0", receives REMUNERACION_TOTAL and not a
            ' numbered remuneration field.
            dtRESUMEN.Item(0).TOTAL = dtRESUMEN.Item(0).TOTAL + drEXPORTAR.REMUNERACION_TOTAL
            dtRESUMEN.Item(1).TOTAL = dtRESUMEN.Item(1).TOTAL + drEXPORTAR.REMUNERACION1
            dtRESUMEN.Item(2).TOTAL = dtRESUMEN.Item(2).TOTAL + drEXPORTAR.REMUNERACION2
            dtRESUMEN.Item(3).TOTAL = dtRESUMEN.Item(3).TOTAL + drEXPORTAR.REMUNERACION3
            dtRESUMEN.Item(4).TOTAL = dtRESUMEN.Item(4).TOTAL + drEXPORTAR.REMUNERACION4
            dtRESUMEN.Item(5).TOTAL = dtRESUMEN.Item(5).TOTAL + drEXPORTAR.REMUNERACION5
            dtRESUMEN.Item(6).TOTAL = dtRESUMEN.Item(6).TOTAL + drEXPORTAR.REMUNERACION6
            dtRESUMEN.Item(7).TOTAL = dtRESUMEN.Item(7).TOTAL + drEXPORTAR.REMUNERACION7
            dtRESUMEN.Item(8).TOTAL = dtRESUMEN.Item(8).TOTAL + drEXPORTAR.REMUNERACION8
            dtRESUMEN.Item(9).TOTAL = dtRESUMEN.Item(9).TOTAL + drEXPORTAR.REMUNERACION9

            ' These three amounts are summed in locals because their rows are only appended after
            ' the loop, at positions 10, 11 and 12.
            LRT_FIJO_PAGADO = LRT_FIJO_PAGADO + drEXPORTAR.LRT_FIJO_PAGADO
            LRT_VARIABLE_PAGADO = LRT_VARIABLE_PAGADO + drEXPORTAR.LRT_VARIABLE_PAGADO
            SCVO_PAGADO = SCVO_PAGADO + drEXPORTAR.SCVO_PAGADO
        Next

        'LRT FIJO
        drRESUMEN = dtRESUMEN.NewRESUMENRow
        ' The fixed row order is the ten remuneration rows, then LRT FIJO, LRT VARIABLE and SCVO.
        drRESUMEN.CONCEPTO = "LRT FIJO"
        drRESUMEN.TOTAL = LRT_FIJO_PAGADO
        dtRESUMEN.AddRESUMENRow(drRESUMEN)

        'LRT VARIABLE
        drRESUMEN = dtRESUMEN.NewRESUMENRow
        drRESUMEN.CONCEPTO = "LRT VARIABLE"
        drRESUMEN.TOTAL = LRT_VARIABLE_PAGADO
        dtRESUMEN.AddRESUMENRow(drRESUMEN)

        'SCVO
        drRESUMEN = dtRESUMEN.NewRESUMENRow
        drRESUMEN.CONCEPTO = "SCVO"
        drRESUMEN.TOTAL = SCVO_PAGADO
        dtRESUMEN.AddRESUMENRow(drRESUMEN)

    End Sub

    ''' <summary>
    ''' Asks for the send type, then for a file path, and writes the records through the shared
    ''' writer sw. Cancelling either dialog writes nothing.
    ''' </summary>
    Private Sub GRABAR_TXT()

        Dim cancelado As Boolean

        ' Uses the form's default instance modally. CANCELADO and RESPUESTA are read before
        ' Dispose, because the values are not read again after disposal.
        With frmSJ_ListadosMovimientosGenerarLSDTipo
            .ShowDialog()
            If Not .CANCELADO Then
                cancelado = False
                ' IDENTIFICACION_ENVIO changes only on confirmation. It decides which records are
                ' written and which fields are blank-filled.
                IDENTIFICACION_ENVIO = .RESPUESTA
            Else
                cancelado = True
            End If
            .Dispose()
        End With

        If Not cancelado Then

            Dim sfd As New SaveFileDialog

            ' Any failure while resolving the Documents folder is ignored, and the dialog opens in
            ' its own default folder.
            Try
                sfd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            Catch ex As Exception
            End Try

            sfd.DefaultExt = "TXT"
            ' For year 2021, month 8 and liquidation 3 the suggested name is
            ' LIBRO_SUELDOS_DIGITAL_2021_08_03. DefaultExt adds the TXT extension when the user
            ' types no extension.
            sfd.FileName = "LIBRO_SUELDOS_DIGITAL_" & Format(SJ_ANIO_ACTIVADO, "0000") & "_" & Format(SJ_MES_ACTIVADO, "00") & "_" & Format(SJ_LIQUIDACION_ACTIVADO, "00")
            If sfd.ShowDialog <> DialogResult.Cancel Then
                If sfd.FileName <> "" Then
                    Try
                        ' Passing False overwrites any existing file. The text uses the system
                        ' default encoding, and sw stays a shared field so the record writers can
                        ' reach it.
                        sw = New System.IO.StreamWriter(sfd.FileName, False, System.Text.Encoding.Default)
                        GrabarArchivoTxtRegistros01()
                        ' Records 02 and 03 are written only for type "SJ"; records 01 and 04 are
                        ' written for every send type.
                        If IDENTIFICACION_ENVIO = "SJ" Then
                            GrabarArchivoTxtRegistros02()
                            GrabarArchivoTxtRegistros03()
                        End If
                        GrabarArchivoTxtRegistros04()
                        ' Closing flushes the buffered text to disk, so the file is complete only
                        ' after this call.
                        sw.Close()
                    Catch ex As Exception
                        ' On any failure the writer is closed, which flushes whatever records were
                        ' already written. The error is shown and the method exits before the
                        ' success message.
                        If sw IsNot Nothing Then sw.Close()
                        MostrarExepcion("Error al intentar generar el archivo de salida.", "LISTADOS > MOVIMIENTOS > LIBRO DE SUELDOS DIGITAL", ex, "")
                        Exit Sub
                    End Try
                    MessageBox.Show("El archivo ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes the header fields one after another with no separators and no line end. Each field
    ''' keeps a fixed width, so the following records can start with their own line break. The last
    ''' field is the count of every row in dtEXPORTAR, padded to six digits, so 42 rows give
    ''' "000042".
    ''' </summary>
    Private Sub GrabarArchivoTxtRegistros01()

        'Tipo de archivo Control
        sw.Write("01")

        'Cuit empleador correcto de 11 digitos
        sw.Write(oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

        'Tipo de Envio
        sw.Write(IDENTIFICACION_ENVIO)

        'Periodo de la liquidación que se envía Ejemplo: 201811
        sw.Write(Format(SJ_ANIO_ACTIVADO, "0000") & Format(SJ_MES_ACTIVADO, "00"))

        'Tipo período del mes que se informa. Para levantamiento de información
        If IDENTIFICACION_ENVIO = "SJ" Then
            ' The period type comes from the liquidation type of the active year, month and
            ' liquidation, mapped to M, Q or S. A value outside these three cases writes nothing
            ' in this field.
            Select Case oSJ_TABLA_GLOBAL_TIPOS_LIQUIDACION.SELECT_TIPO_PERIODO_LSD(oSJ_LIQUIDACIONES.SELECT_TIPO_LIQUIDACION(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO))
                Case SJ_TiposPeriodoLibroSueldosDigitalNUM.Mes : sw.Write("M")
                Case SJ_TiposPeriodoLibroSueldosDigitalNUM.Quincena : sw.Write("Q")
                Case SJ_TiposPeriodoLibroSueldosDigitalNUM.Semana : sw.Write("S")
            End Select
        Else
            ' For other send types a single space takes up the one-character width of the period
            ' field.
            sw.Write(" ")
        End If

        'Tipo de liquidación SOLO DOCENTES
        If IDENTIFICACION_ENVIO = "SJ" Then
            ' The liquidation number is padded to five digits, so 3 becomes "00003". Other send
            ' types write five spaces of the same width.
            sw.Write(Format(SJ_LIQUIDACION_ACTIVADO, "00000"))
        Else
            sw.Write("     ")
        End If

        'Tipo de clase de archivo Ejemplo: 30
        If IDENTIFICACION_ENVIO = "SJ" Then
            ' The class field is "30" for "SJ" and "00" for any other send type, two characters in
            ' both cases.
            sw.Write("30")
        Else
            sw.Write("00")
        End If

        'Cantidad de registros
        sw.Write(Format(dtEXPORTAR.Count, "000000"))

    End Sub

    ''' <summary>
    ''' Writes one credit record per export row whose legajo passes EXISTE_LEGAJO; rows that fail
    ''' the check produce no record 02.
    ''' </summary>
    Private Sub GrabarArchivoTxtRegistros02()

        For Each dr As DataSetSM_Listados_libro_sueldos_digital.PADRONRow In dtEXPORTAR
            If oSJ_LIQUIDACIONES_RECIBOS.EXISTE_LEGAJO(dr.LEGAJO) Then
                ' Each record starts with a line break, which ends the previous line. The fields
                ' then follow in a fixed layout: CUIL as stored, legajo padded to ten digits,
                ' dependency cut or padded to 50 characters, CBU to 22, days to three digits,
                ' payment date as yyyyMMdd, eight spaces and the trimmed payment form. For the
                ' 50-character field, "CENTRAL" becomes 7 letters plus 43 spaces, and a
                ' 60-character value is cut to its first 50.
                sw.Write(vbCrLf)

                'Tipo de archivo Datos de Credito
                sw.Write("02")

                'CUIL empleada/o SIN GUION
                sw.Write(dr.CUIL)

                'Legajo LIBRE DESCRIPCIÓN
                sw.Write(Format(dr.LEGAJO, "0000000000"))

                'Dependencia LIBRE DESCRIPCIÓN
                sw.Write(Strings.Left(dr.DEPENDENCIA & Space(50), 50))

                'CBU DOCENTES
                sw.Write(Strings.Left(dr.CBU & Space(22), 22))

                'Cantidad de días de topes Ejemplo: 026 Cantidad de días licencia sin goce y llena con ceros '000'
                sw.Write(Format(dr.CANTIDAD_DIAS_TOPES, "000"))

                'Fecha de pago acreditación Fecha efectiva de acreditación de cobros para remuneraciones dinerarias de todo tipo de pagos Ejemplo: 20210817.
                sw.Write(Format(dr.FECHA_PAGO, "yyyyMMdd"))

                'BLANCO/ESPACIO 
                sw.Write(Space(8))

                'Forma de pago
                sw.Write(dr.FORMA_PAGO.ToString.Trim)

            End If
        Next

    End Sub

End Class
