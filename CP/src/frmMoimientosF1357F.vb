' Lists, calculates, deletes, prints and exports income tax F.1357 records for one employer
' (REGISTRO_CUIT) and the year/month typed in txtPeriodo, which every action reads back through
' GetAnioPeriodo and GetMesPeriodo. MostrarGrabados fills lvGrabados from SJ_F1357, and delete and
' print rely on its layout, where SubItems(1) holds the legajo number. A new record needs a period
' matching the legajo's exit month and no existing record. Calcular then runs ClassGanancias2021
' and inserts its results in one transaction. The export hands the period, type, sequence and file
' name to oMovimientosF135DDJJ before calling Generar.
Imports TellaNo
Imports Melrilia_Logger.Module1
Imports GalteMex.Module1
Imports GalteMex
Imports System.Data.SqlClient
Imports DorbeVik
Imports GalteMex.mSJ_TIPOS
Imports System.Windows.Forms.ListView


Public Class frmMoimientosF1357F

    ''' <summary>
    ''' Selecting the whole period on focus lets the user type over it instead of editing around the
    ''' old value.
    ''' </summary>
    Private Sub txtPeriodo_GotFocus(sender As Object, e As EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub

    ''' <summary>
    ''' Passes the keystroke to KeyPressed in Entero mode, the shared integer-only key filter.
    ''' </summary>
    Private Sub txtEjercicio_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Pins the form to the top-left corner and maximizes it when it opens.
    ''' </summary>
    Private Sub frmMoimientosF649_Anual_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' The list is reloaded only when PeriodoOk accepts the text; an invalid period leaves the rows
    ''' of the last valid period on screen.
    ''' </summary>
    Private Sub txtPeriodo_LostFocus(sender As Object, e As EventArgs) Handles txtPeriodo.LostFocus
        If PeriodoOk(txtPeriodo.Text) Then MostrarGrabados()
    End Sub

    ''' <summary>
    ''' Rebuilds lvGrabados from SJ_F1357 for the current employer and period, ordered by name;
    ''' delete and print read the legajo back from column 1, so that column must stay in place.
    ''' </summary>
    Private Sub MostrarGrabados()

        ' Clearing first means an empty result set leaves an empty list rather than stale rows.
        lvGrabados.Items.Clear()

        Using oXACT_CONNECTION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            oXACT_CONNECTION.Open()

            ' Parameters carry the employer and the year and month parsed from txtPeriodo, so the
            ' period text is never concatenated into the SQL.
            Using SQL As New SqlClient.SqlCommand("SELECT * FROM SJ_F1357 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES ORDER BY NOMBRE", oXACT_CONNECTION)
                SQL.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                SQL.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                SQL.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                Dim DATAREADER As SqlDataReader = SQL.ExecuteReader
                Do While DATAREADER.Read
                    ' The item text is left blank so the first column holds only the check box;
                    ' the visible data starts at SubItems(1).
                    Dim oListViewItem As ListViewItem = lvGrabados.Items.Add("")
                    oListViewItem.SubItems.Add(DATAREADER.Item("legajo").ToString)
                    oListViewItem.SubItems.Add(DATAREADER.Item("nombre").ToString)
                    ' TIPO 3 is shown as INFORMATIVA; every other stored value, including any
                    ' unexpected one, is shown as FINAL.
                    If CByte(DATAREADER.Item("TIPO")) = 3 Then
                        oListViewItem.SubItems.Add("INFORMATIVA")
                    Else
                        oListViewItem.SubItems.Add("FINAL")
                    End If
                    ' Amounts are formatted with two decimals, so 1000 is shown as 1000.00.
                    oListViewItem.SubItems.Add(Format(CDec(DATAREADER.Item("IMPUESTO_DETERMINADO")), "0.00"))
                    ' The second amount column adds tax withheld and payments on account, e.g.
                    ' withheld 600 plus payments 150 shows 750.00.
                    oListViewItem.SubItems.Add(Format(CDec(DATAREADER.Item("IMPUESTO_RETENIDO")) + CDec(DATAREADER.Item("IMPUESTO_PAGOS_CUENTA")), "0.00"))
                    ' The balance is determined tax minus withheld minus payments on account, e.g.
                    ' 1000 - 600 - 150 shows 250.00; a negative result shows with its minus sign.
                    oListViewItem.SubItems.Add(Format((CDec(DATAREADER.Item("IMPUESTO_DETERMINADO")) - CDec(DATAREADER.Item("IMPUESTO_RETENIDO")) - CDec(DATAREADER.Item("IMPUESTO_PAGOS_CUENTA"))), "0.00"))
                    oListViewItem.SubItems.Add(DATAREADER.Item("ANIO").ToString)
                    ' A trailing empty subitem fills the last column of the list.
                    oListViewItem.SubItems.Add("")
                Loop
            End Using

        End Using
    End Sub

    Private Sub SalirToolStripButton1_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Creates an F.1357 record for one chosen legajo, but only when the user has add rights for
    ''' this menu entry; without them the click does nothing and no message is shown.
    ''' </summary>
    Private Sub SeleccionarToolStripButton1_Click(sender As Object, e As EventArgs) Handles NuevoToolStripButton1.Click
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "GANANCIAS - F.1357 - LIQUIDACION ANUAL") = True Then

            ' The period is checked before the legajo search so the user is not asked for a legajo
            ' that cannot be used.
            If PeriodoOk(txtPeriodo.Text) = False Then
                MostrarError("Período inválido.", "MOVIMIENTOS > F1357 Informativas y finales", "", Nothing)
                txtPeriodo.Focus()
                Exit Sub
            End If

            ' The legajo search leaves its choice in oSJ_BuscarLegajo.LEGAJO, and 0 there means
            ' nothing was chosen.
            Call oSJ_BuscarLegajo.Buscar(True, False)

            If oSJ_BuscarLegajo.LEGAJO = 0 Then Exit Sub

            ' The chosen legajo is stored in the shared M_LEGAJOS.LEGAJO, which the checks and the
            ' calculation below read.
            M_LEGAJOS.LEGAJO = oSJ_BuscarLegajo.LEGAJO

            '-------------------------------------------------------------------------
            If oSJ_TABLA_LEGAJOS.SELECT_EGRESO(M_LEGAJOS.LEGAJO) = Date.MinValue Then
                ' An unset exit date is read back as Date.MinValue; without an exit date there is
                ' no month to compare with the period, so the process stops.
                MostrarError("La fecha de egreso del legajo no está establecida.", "MOVIMIENTOS > F1357 Informativas y finales", "", Nothing)
                Exit Sub
            End If
            ' Both sides are built as year plus two-digit month, e.g. an exit date in month 7
            ' gives "…07", which must equal the period's four-digit year followed by "07".
            If Format(oSJ_TABLA_LEGAJOS.SELECT_EGRESO(M_LEGAJOS.LEGAJO), "yyyyMM") <> Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & Format(GetMesPeriodo(txtPeriodo.Text), "00") Then
                MostrarError("La fecha de egreso no coincide con el período indicado.", "MOVIMIENTOS > F1357 Informativas y finales", "", Nothing)
                txtPeriodo.Focus()
                Exit Sub
            End If
            '-------------------------------------------------------------------------
            If oSJ_F1357.EXISTE_MENSUAL(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), M_LEGAJOS.LEGAJO) = True Then
                ' An existing record for this legajo in the same year and month blocks a second
                ' calculation, so each legajo gets at most one record per period.
                MostrarError("Registro existente.", "MOVIMIENTOS > F1357 Informativas y finales", "", Nothing)
                txtPeriodo.Focus()
                Exit Sub
            End If
            '-------------------------------------------------------------------------

            Dim RTA As mSJ_TIPOS.TiposLiquidacionGananciasENUM
            ' The type dialog returns its choice in TIPO; disposing the default instance means the
            ' next access creates a fresh form with no leftover selection.
            With frmMovimientosF1357F_Tipo
                .ShowDialog()
                RTA = .TIPO
                .Dispose()
            End With

            ' A type of 0 means no type was chosen in the dialog, so nothing is calculated.
            If RTA = 0 Then
                Exit Sub
            End If

            ' Calcular both computes and saves; the list is reloaded only if it finishes without
            ' throwing.
            Try
                Call Calcular(M_LEGAJOS.LEGAJO, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), RTA)

                MostrarGrabados()

            Catch ex As Exception
                ' Any failure, such as a legajo row not found or a database error, is shown as a
                ' message, and the "Proceso concluido" notice below still appears afterwards.
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            MessageBox.Show("Proceso concluido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

    ''' <summary>
    ''' Restores the toolbar so that Nuevo is enabled again and Cancelar is hidden.
    ''' </summary>
    Private Sub CancelarToolStripButton2_Click(sender As Object, e As EventArgs) Handles CancelarToolStripButton2.Click
        NuevoToolStripButton1.Enabled = True
        CancelarToolStripButton2.Visible = False
    End Sub

    ''' <summary>
    ''' Deletes the checked records of the current period, only for users with delete rights.
    ''' </summary>
    Private Sub BorrarToolStripButton1_Click(sender As Object, e As EventArgs) Handles BorrarToolStripButton1.Click
        If oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "GANANCIAS - F.1357 - LIQUIDACION ANUAL") = True Then
            If lvGrabados.CheckedItems.Count = 0 Then
                MessageBox.Show("Debe seleccionar los items que desea eliminar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                ' The second button (No) is the default, so pressing Enter declines; only an
                ' explicit Yes goes on to delete.
                If MessageBox.Show("Ha seleccionado eliminar los items." & vbCrLf & vbCrLf & "Está seguro que desea eliminarlos?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                    Using oXACT_CONNECTION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        oXACT_CONNECTION.Open()
                        ' All deletions share one open connection, and each checked item gets its
                        ' own transaction.
                        For Each olvi As ListViewItem In lvGrabados.CheckedItems
                            Dim oXACT_TRANSACTION As SqlClient.SqlTransaction = oXACT_CONNECTION.BeginTransaction
                            ' The legajo is parsed from column 1 as written by MostrarGrabados,
                            ' and the year and month come from the period text as it is now, not
                            ' from the period when the list was loaded.
                            oSJ_F1357.DELETE(oXACT_TRANSACTION,
                                             GetAnioPeriodo(txtPeriodo.Text),
                                             GetMesPeriodo(txtPeriodo.Text),
                                             Long.Parse(olvi.SubItems(1).Text)
                                             )
                            ' Each row is committed on its own, so if a later deletion throws, the
                            ' rows already deleted stay deleted.
                            oXACT_TRANSACTION.Commit()
                        Next
                    End Using
                    ' Reloading shows what remains after the deletion and clears the check marks.
                    MostrarGrabados()
                    MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Checks every row in the list so that delete or print act on all of them.
    ''' </summary>
    Private Sub TodosToolStripButton1_Click(sender As Object, e As EventArgs) Handles TodosToolStripButton1.Click
        For Each olvi As ListViewItem In lvGrabados.Items
            olvi.Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Prints the checked legajos' F.1357 for the current period, only for users with print rights.
    ''' </summary>
    Private Sub ImprimirToolStripButton1_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripButton1.Click
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "GANANCIAS - F.1357 - LIQUIDACION ANUAL") = True Then

            ' The typed PARAMETRO_LEGAJOS table carries one row per checked legajo, which is how
            ' the report receives its selection.
            Dim DATATABLE_LEGAJOS As New DataSetF1357.PARAMETRO_LEGAJOSDataTable

            For Each olvi As ListViewItem In lvGrabados.CheckedItems
                Dim DATAROW_LEGAJOS As DataSetF1357.PARAMETRO_LEGAJOSRow = DATATABLE_LEGAJOS.NewPARAMETRO_LEGAJOSRow
                ' The legajo number is parsed from column 1 of the list.
                DATAROW_LEGAJOS.LEGAJO = Long.Parse(olvi.SubItems(1).Text)
                DATATABLE_LEGAJOS.AddPARAMETRO_LEGAJOSRow(DATAROW_LEGAJOS)
            Next

            ' The report is built from the legajo table and the current year and month before the
            ' selection count is checked.
            Dim oCrystalReportAdapter As crF1357 = oMovimientosF1357Imprimir.Reporte(DATATABLE_LEGAJOS,
                                                              GetAnioPeriodo(txtPeriodo.Text),
                                                              GetMesPeriodo(txtPeriodo.Text))

            ' With nothing checked, the prepared report is not shown and the user is asked to
            ' select a legajo.
            If lvGrabados.CheckedItems.Count = 0 Then
                MessageBox.Show("Seleccione un legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                ' The shared report viewer takes the form's title and is shown non-modally, so
                ' this form stays usable.
                frmReportesViewer.crv.ReportSource = oCrystalReportAdapter
                frmReportesViewer.Text = Me.Text
                frmReportesViewer.WindowState = Windows.Forms.FormWindowState.Maximized
                frmReportesViewer.Show()
            End If


        End If
    End Sub

    ''' <summary>
    ''' Flips the check state of every row, so checked rows become unchecked and the others become
    ''' checked.
    ''' </summary>
    Private Sub InvertirToolStripButton1_Click(sender As Object, e As EventArgs) Handles InvertirToolStripButton1.Click
        For Each olvi As ListViewItem In lvGrabados.Items
            olvi.Checked = Not olvi.Checked
        Next
    End Sub

    ''' <summary>
    ''' Generates the declaration file for the current period; this action makes no oSeguridad call.
    ''' </summary>
    Private Sub GenerarDDJJSIRADIGToolStripButton1_Click(sender As Object, e As EventArgs) Handles GenerarDDJJSIRADIGToolStripButton1.Click

        Dim RTA As mSJ_TIPOS.TiposLiquidacionGananciasENUM
        ' The same type dialog as in Nuevo is used, and a result of 0 cancels the export.
        With frmMovimientosF1357F_Tipo
            .ShowDialog()
            RTA = .TIPO
            .Dispose()
        End With

        If RTA = 0 Then
            Exit Sub
        End If

        ' SECUENCIA is a Short so that -1 can mark cancellation, a value outside the range the
        ' dialog returns.
        Dim SECUENCIA As Short
        With frmMovimientosF1357_Secuencia
            .ShowDialog()
            If Not .CANCELADO Then
                ' The sequence from the dialog is converted with CByte, so it must lie between 0
                ' and 255.
                SECUENCIA = CByte(.txtSecuencia.Value)
            Else
                SECUENCIA = -1
            End If
            .Dispose()
        End With

        If SECUENCIA < 0 Then
            Exit Sub
        End If

        Dim oSaveFileDialog As SaveFileDialog = New SaveFileDialog
        ' If the Documents folder cannot be resolved, the error is ignored and the dialog opens in
        ' its default folder.
        Try
            oSaveFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Catch ex As Exception
        End Try
        oSaveFileDialog.DefaultExt = "TXT"
        ' The suggested name is F1357, the employer's CUIT, the year as four digits, the month as
        ' four digits, and the sequence as four digits. For example, month 3 with sequence 1 ends
        ' in "0003.0001".
        oSaveFileDialog.FileName = "F1357." & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT) & "." & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & Format(GetMesPeriodo(txtPeriodo.Text), "0000") & "." & Format(SECUENCIA, "0000")
        If oSaveFileDialog.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            ' An empty name also stops the export, even though the dialog was not cancelled.
            If oSaveFileDialog.FileName = "" Then
                Exit Sub
            End If
            ' oMovimientosF135DDJJ is driven through properties, so all five PARAMETRO values must
            ' be set before Generar reads them.
            oMovimientosF135DDJJ.PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)

            oMovimientosF135DDJJ.PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)

            oMovimientosF135DDJJ.PARAMETRO_TIPO = RTA

            oMovimientosF135DDJJ.PARAMETRO_SECUENCIA = CByte(SECUENCIA)

            oMovimientosF135DDJJ.PARAMETRO_ARCHIVO = oSaveFileDialog.FileName

            ' Generar writes the file to PARAMETRO_ARCHIVO; any exception it raises is not caught
            ' here.
            oMovimientosF135DDJJ.Generar()

            MessageBox.Show("El archivo ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

    ''' <summary>
    ''' Calculates the F.1357 for one legajo, year, month and type, and inserts the result as one
    ''' SJ_F1357 row; it is public, so callers must do the period, exit-date and duplicate checks
    ''' themselves.
    ''' </summary>
    Public Sub Calcular(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal tipo As mSJ_TIPOS.TiposLiquidacionGananciasENUM)
        Dim DataRow_LEGAJO As DataRow
        ' The legajo row is read only to get the employee name stored with the record.
        Using oDataAdapter_LEGAJO As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", CADENA_CONEXION_SQLSERVER)
            oDataAdapter_LEGAJO.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            oDataAdapter_LEGAJO.SelectCommand.Parameters.AddWithValue("@LEGAJO", legajo)
            Dim DataTable_LEGAJOS As New DataTable
            oDataAdapter_LEGAJO.Fill(DataTable_LEGAJOS)
            ' Rows(0) throws when the legajo does not exist for this employer, which ends the
            ' method before any calculation or insert.
            DataRow_LEGAJO = DataTable_LEGAJOS.Rows(0)
        End Using
        ' A new calculator per call keeps RESULTADO values from an earlier legajo out of this
        ' record.
        Dim oClassGanancias2021 As New ClassGanancias2021
        ' After Calcular returns, the results are read from the RESULTADO properties of the same
        ' object.
        Call oClassGanancias2021.Calcular(legajo,
                                            anio,
                                            mes,
                                            tipo,
                                            Nothing
                                            )
        ' The insert runs on its own connection and transaction; if INSERT throws, Commit is never
        ' reached and the row is not saved.
        Using oXACT_CONNECTION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oXACT_CONNECTION.Open()
            Dim oXACT_TRANSACTION As SqlClient.SqlTransaction = oXACT_CONNECTION.BeginTransaction
            ' Arguments are positional and must match the parameter order of oSJ_F1357.INSERT. The
            ' total remuneration is computed here as taxable plus exempt, e.g. 800000 + 50000
            ' gives 850000.
            Call oSJ_F1357.INSERT(
                        oXACT_TRANSACTION,
                        anio,
                        mes,
                        tipo,
                        legajo,
                        DataRow_LEGAJO!nombre.ToString,
                        oClassGanancias2021.RESULTADO_FECHA_DESDE,
                        oClassGanancias2021.RESULTADO_FECHA_HASTA,
                        oClassGanancias2021.RESULTADO_MESES,
                        oClassGanancias2021.RESULTADO_BENEFICIO,
                        oClassGanancias2021.RESULTADO_TRANSPORTE_LARGA_DISTANCIA,
                        oClassGanancias2021.RESULTADO_REMUNERACION_BRUTA,
                        oClassGanancias2021.RESULTADO_REMUNERACION_BRUTA_EVENTUAL,
                        oClassGanancias2021.RESULTADO_REMUNERACION_SAC_1RACUOTA,
                        oClassGanancias2021.RESULTADO_REMUNERACION_SAC_2DACUOTA,
                        oClassGanancias2021.RESULTADO_REMUNERACION_HORAS_EXTRAS,
                        oClassGanancias2021.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS,
                        oClassGanancias2021.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO,
                        oClassGanancias2021.RESULTADO_REMUNERACION_EXENTO,
                        oClassGanancias2021.RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO,
                        oClassGanancias2021.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO,
                        oClassGanancias2021.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO,
                        oClassGanancias2021.RESULTADO_REMUNERACION_EMPLEADORES_BRUTA,
                        oClassGanancias2021.RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL,
                        oClassGanancias2021.RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA,
                        oClassGanancias2021.RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA,
                        oClassGanancias2021.RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES,
                        oClassGanancias2021.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES,
                        oClassGanancias2021.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES,
                        oClassGanancias2021.RESULTADO_REMUNERACION_EXENTO_EMPLEADORES,
                        oClassGanancias2021.RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES,
                        oClassGanancias2021.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES,
                        oClassGanancias2021.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES,
                        oClassGanancias2021.RESULTADO_TOTAL_REMUNERACION_GRAVADA,
                        oClassGanancias2021.RESULTADO_TOTAL_REMUNERACION_EXENTA,
                        oClassGanancias2021.RESULTADO_TOTAL_REMUNERACION_GRAVADA + oClassGanancias2021.RESULTADO_TOTAL_REMUNERACION_EXENTA,
                        oClassGanancias2021.RESULTADO_DEDUCCION_JUBILACION,
                        oClassGanancias2021.RESULTADO_DEDUCCION_OBRA_SOCIAL,
                        oClassGanancias2021.RESULTADO_DEDUCCION_CUOTA_SINDICAL,
                        oClassGanancias2021.RESULTADO_DEDUCCION_OTROS_DESCUENTOS,
                        oClassGanancias2021.RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES,
                        oClassGanancias2021.RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES,
                        oClassGanancias2021.RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES,
                        oClassGanancias2021.RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES,
                        oClassGanancias2021.RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES,
                        oClassGanancias2021.RESULTADO_DEDUCCION_SEGURO_VIDA,
                        oClassGanancias2021.RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO,
                        oClassGanancias2021.RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION,
                        oClassGanancias2021.RESULTADO_DEDUCCION_GASTOS_SEPELIO,
                        oClassGanancias2021.RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS,
                        oClassGanancias2021.RESULTADO_DEDUCCION_DONACIONES_FISCO,
                        oClassGanancias2021.RESULTADO_DEDUCCION_HONORARIOS_MEDICOS,
                        oClassGanancias2021.RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS,
                        oClassGanancias2021.RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL,
                        oClassGanancias2021.RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION,
                        oClassGanancias2021.RESULTADO_DEDUCCION_ALQUILER_VIVIENDA,
                        oClassGanancias2021.RESULTADO_DEDUCCION_PERSONAL_DOMESTICO,
                        oClassGanancias2021.RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR,
                        oClassGanancias2021.RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO,
                        oClassGanancias2021.RESULTADO_TOTAL_DEDUCCION_GENERAL,
                        oClassGanancias2021.RESULTADO_DEDUCCION_GNI,
                        oClassGanancias2021.RESULTADO_DEDUCCION_ESPECIAL,
                        oClassGanancias2021.RESULTADO_DEDUCCION_ESPECIFICA,
                        oClassGanancias2021.RESULTADO_DEDUCCION_FAMILIARES,
                        oClassGanancias2021.RESULTADO_DEDUCCION_CONYUGE,
                        oClassGanancias2021.RESULTADO_CANTIDAD_HIJOS,
                        oClassGanancias2021.RESULTADO_DEDUCCION_HIJOS,
                        oClassGanancias2021.RESULTADO_TOTAL_DEDUCCION_PERSONAL,
                        oClassGanancias2021.RESULTADO_IMPUESTO_REMUNERACION_NETA,
                        oClassGanancias2021.RESULTADO_IMPUESTO_ALICUOTA_90,
                        oClassGanancias2021.RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS,
                        oClassGanancias2021.RESULTADO_IMPUESTO_DETERMINADO,
                        oClassGanancias2021.RESULTADO_IMPUESTO_RETENIDO,
                        oClassGanancias2021.RESULTADO_IMPUESTO_PAGOS_CUENTA,
                        oClassGanancias2021.RESULTADO_IMPUESTO_SALDO,
                        oClassGanancias2021.RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO, oClassGanancias2021.RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO, oClassGanancias2021.RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD, oClassGanancias2021.RESULTADO_REMUNERACION_FALLO_CAJA, oClassGanancias2021.RESULTADO_REMUNERACION_EXENTO_L27549,
                        oClassGanancias2021.RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO, oClassGanancias2021.RESULTADO_REMUNERACION_FALLO_CAJA_EXENTO, oClassGanancias2021.RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628, oClassGanancias2021.RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628
                        )
            oXACT_TRANSACTION.Commit()
        End Using
        ' Clearing the reference releases the calculator and its results once they have been
        ' saved.
        oClassGanancias2021 = Nothing
    End Sub

End Class
