' Menu click handlers of the main MDI form for the payroll module. Most handlers call INGRESO with
' the user and a section and option pair, and only open a form when it returns True. The listing
' handlers also need an active period that oSJ_LIQUIDACIONES.EXISTE finds. MDI children get this
' form as MdiParent and are then shown and focused, while modal tools run through ShowDialog and
' are disposed once closed. Three import handlers share one sequence: pick an Excel file, read
' sheet HOJA1 through OLE DB into a DataTable, then replace the year 2022 rows of a table inside
' one SQL Server transaction.
Imports System.Data.SqlClient
Imports Sylania_Mensajes_Pantalla.Module1
Imports Melrilia_Driver_HARDKey.Module1
Imports Melrilia_Encripta_Lib.Module1
Imports GalteMex
Imports GalteMex.Module1
Imports GalteMex.SJ_Module1
Imports GalteMex.CB_Module1
Imports Melrilia_Logger.Module1
Imports System.IO
Imports TellaNo.oSeguridad
Imports System.IO.Compression
Imports Microsoft.VisualBasic.FileSystem
Imports DorbeVik
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine


Partial Public Class frmSJ_Menu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs the LISTADOS / REGIMEN LIBRO DE SUELDOS DIGITAL option and an active period.
    ''' SJ_ANIO_ACTIVADO of 0 means no year has been set, and the year, month and liquidation triple
    ''' must match an existing liquidation before the listing form opens.
    ''' </summary>
    Private Sub ListadosRegimenLibroSueldosDigitalToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ListadosRegimenLibroSueldosDigitalV41ToolStripMenuItem2.Click
        If INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "REGIMEN LIBRO DE SUELDOS DIGITAL") Then
            If SJ_ANIO_ACTIVADO = 0 Then
                Melrilia_Logger.Module1.MostrarError("No establecio el período.", "LISTADOS > MOVIMIENTOS > DDJJ - SICOSS")
            Else
                ' A year that is set is not enough: the month and liquidation number chosen with
                ' it must also exist, or the listing has nothing to read.
                If Not oSJ_LIQUIDACIONES.EXISTE(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO) Then
                    Melrilia_Logger.Module1.MostrarError("Período inexistente.", "LISTADOS > MOVIMIENTOS > Régimen de Libro de Sueldos Digital")
                Else
                    ' The default form instance becomes a child of this MDI window. Show followed
                    ' by Focus moves input to it, including when it was already open.
                    With frmSJ_Listados_movimientos_lsd_v41b
                        .MdiParent = Me
                        .Show()
                        .Focus()
                    End With
                End If
            End If
        End If
    End Sub

    Private Sub MomvimientosPagosPorVentanillaToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ConceptosFijosPorConceptoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConceptosFijosPorConceptoToolStripMenuItem.Click
        ' Only the CONCEPTOS FIJOS option is checked here; no active period is required to open
        ' the per-concept view.
        If INGRESO(USUARIO, "SUELDOS Y JORNALES", "PERSONAL", "CONCEPTOS FIJOS") Then
            With frmSJ_Legajos_conceptos_fijos_por_concepto
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    Private Sub ListadosF931v42ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ListadosF931v42ToolStripMenuItem2.Click
        ' Same two period checks as the digital payroll book listing, gated by the DDJJ - SICOSS
        ' option.
        If INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "DDJJ - SICOSS") Then
            If SJ_ANIO_ACTIVADO = 0 Then
                Melrilia_Logger.Module1.MostrarError("No establecio el período.", "LISTADOS > MOVIMIENTOS > DDJJ - SICOSS")
            Else
                If Not oSJ_LIQUIDACIONES.EXISTE(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO) Then
                    Melrilia_Logger.Module1.MostrarError("Período inexistente.", "LISTADOS > MOVIMIENTOS > DDJJ - SICOSS")
                Else
                    With frmSJ_Listados_F931_V42
                        .MdiParent = Me
                        .Show()
                        .Focus()
                    End With
                End If
            End If
        End If
    End Sub

    Private Sub MovimientosF1357FToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles MovimientosF1357FToolStripMenuItem10.Click
        If INGRESO(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "GANANCIAS - F.1357") Then
            With frmMoimientosF1357F
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    Private Sub MovimientosF1357AToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles MovimientosF1357AToolStripMenuItem10.Click
        ' Uses the same GANANCIAS - F.1357 option as the handler above, so one grant enables both
        ' forms.
        If INGRESO(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "GANANCIAS - F.1357") Then
            With frmMoimientosSJ_F1357A2021
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    Private Sub AyudaLicenciaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AyudaLicenciaToolStripMenuItem.Click
        ' Opens with no INGRESO check. Dispose after ShowDialog releases the default instance, so
        ' the next click builds a fresh one.
        With frmAyudaInformacionSistema
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub HerramientasMoverLiquidaciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HerramientasMoverLiquidaciónToolStripMenuItem.Click
        ' Modal tool behind the HERRAMIENTAS / MOVER LIQUIDACION option; the menu form stays
        ' blocked until it closes.
        If INGRESO(USUARIO, "SUELDOS Y JORNALES", "HERRAMIENTAS", "MOVER LIQUIDACION") Then
            With frmSJ_HerramientasMoverLiqudiacion
                .ShowDialog()
                .Dispose()
            End With
        End If
    End Sub

    Private Sub DiasDelMesTrabajadosToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles DiasDelMesTrabajadosToolStripMenuItem2.Click
        ' Opens as an MDI child without an INGRESO check or an active period.
        With frmMovimientosLegajosDiasTrabajados
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub


    Private Sub MostrarActualizaciónDisponibleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MostrarActualizaciónDisponibleToolStripMenuItem.Click
        Module1.MostrarDialogoActualizacionDisponible(True)
    End Sub

    ''' <summary>
    ''' Replaces the 2022 rows of SJ_TABLA_RG_5076_2022_01 with the rows of a chosen workbook. The
    ''' sheet must be named HOJA1 and have SUELDO and DE as header cells in its first row.
    ''' </summary>
    Private Sub ImportarTABLADEDUCCIONINCREMENTADA2002XLSXToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HerramientasGananciasImportarTABLA_RG_5076_2022_01ToolStripMenuItem6.Click
        Dim oFD As New OpenFileDialog
        Dim sImportar_archivo As String
        oFD.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        oFD.DefaultExt = "*.XLSX"
        oFD.InitialDirectory = Application.ExecutablePath
        ' Cancel leaves before any connection opens, so nothing is read or deleted.
        If oFD.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        sImportar_archivo = oFD.FileName

        Dim EcxelconCadena As New System.Data.OleDb.OleDbConnectionStringBuilder
        EcxelconCadena.DataSource = sImportar_archivo

        ' The provider follows the extension, compared in upper case. 'tabla.xls' gives '.XLS' and
        ' the Jet 4.0 provider with Excel 8.0, while 'tabla.xlsx' or any other extension gets ACE
        ' 12.0 with Excel 12.0 Xml. HDR=YES turns the first sheet row into column names.
        If UCase(IO.Path.GetExtension(sImportar_archivo)) = ".XLS" Then
            EcxelconCadena.Provider = "Microsoft.Jet.OLEDB.4.0"
            EcxelconCadena.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
        Else
            EcxelconCadena.Provider = "Microsoft.ACE.OLEDB.12.0"
            EcxelconCadena.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
        End If

        Dim Trabajos_tabla_en_excel As New DataTable()
        Using Ecxelcon As New System.Data.OleDb.OleDbConnection(EcxelconCadena.ConnectionString)
            Try
                Ecxelcon.Open()
                ' HOJA1$ addresses the worksheet named HOJA1; a workbook without it fails inside
                ' Fill.
                Using Eadapter As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM [HOJA1$]", Ecxelcon)
                    Try
                        ' Errors while filling are shown and end the handler before the SQL
                        ' connection is opened, so the existing table rows stay as they were.
                        Eadapter.Fill(Trabajos_tabla_en_excel)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                End Using
            Catch ex As Exception
                ' Catches Open failures, such as an unreadable file or a provider that is not
                ' installed. Each Return still disposes the OLE DB connection through its Using
                ' block.
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try
        End Using

        Using oC As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oC.Open()
            Dim oT As SqlClient.SqlTransaction
            ' The delete and all inserts share this transaction. If any INSERT throws, the handler
            ' leaves before Commit, and disposing the connection rolls back the pending work, so
            ' the old 2022 rows survive.
            oT = oC.BeginTransaction

            ' Only rows with ANIO = 2022 are cleared, and each imported row is written with year
            ' 2022, so other years are left as they are.
            Using oIC As New SqlClient.SqlCommand("DELETE FROM SJ_TABLA_RG_5076_2022_01 WHERE ANIO = 2022", oT.Connection, oT)
                oIC.ExecuteNonQuery()
            End Using

            ' Rows are inserted in sheet order. An empty sheet still commits the delete, which
            ' leaves no 2022 rows at all.
            For i As Integer = 0 To Trabajos_tabla_en_excel.Rows.Count - 1
                ' SUELDO and DE are passed as raw cell objects. A sheet whose header row lacks
                ' either name throws here, inside the open transaction.
                oSJ_TABLA_RG_5076_2022_01.INSERT(oT, 2022, Trabajos_tabla_en_excel.Rows(i)("SUELDO"), Trabajos_tabla_en_excel.Rows(i)("DE"))
            Next
            oT.Commit()
        End Using
        ' Reached only after Commit, so the message confirms that the whole replacement was
        ' stored.
        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub MovimientosListasPagoTooNuevaBancalStripMenuItem_Click(sender As Object, e As EventArgs) Handles MovimientosListasPagoTooNuevaBancalStripMenuItem.Click
        ' Modal payment-list form with no INGRESO check, disposed when it closes.
        With frmMovimientos_listas_pago
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub ListadosDDJJ_CECEToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ListadosDDJJ_CECEToolStripMenuItem2.Click
        ' Only the DDJJ - CECE option is checked; no period check is made before the form opens.
        If INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "DDJJ - CECE") Then
            With frmSJ_Listados_ddjj_cece
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    Private Sub ListadosMovimientosDDJJFaecysToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ListadosMovimientosDDJJFaecysToolStripMenuItem2.Click
        ' Gated by the DDJJ - FAECYS option alone, with no period check.
        If INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "DDJJ - FAECYS") Then
            With frmSJ_Listados_ddjj_facecys
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    Private Sub HerramientasConceptosBuscarReemplazarFórmulasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HerramientasConceptosBuscarReemplazarFórmulasToolStripMenuItem.Click
        If INGRESO(USUARIO, "SUELDOS Y JORNALES", "HERRAMIENTAS", "BUSCAR Y REEMPLAZAR FORMULAS") Then
            ' Asks whether a backup exists before the formula replacement tool opens. Only a No
            ' answer stops here, and Button2 is passed as the default button.
            If Melrilia_Logger.Module1.MostrarPregunta("Antes de continuar se recomienda que realice un backup de la base de datos del sistema." & vbCrLf & "Ha realizado un backup de sus datos ?" & vbCrLf, "MENU PRINCIPAL", MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            With frmHerramientasTablaConceptosReemplazarFormula
                .ShowDialog()
                .Dispose()
            End With
        End If
    End Sub

    Private Sub HerramientasCambiarCódigoDeConeptoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HerramientasCambiarCódigoDeConeptoToolStripMenuItem.Click
        ' The concept code change tool opens modally without an INGRESO check.
        With frmHerramientasTablaConceptosModificarCodigo
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Same import sequence as the 2022_01 handler, aimed at SJ_TABLA_RG_5076_2022_11 and its
    ''' oSJ_TABLA_RG_5076_2022_11 helper.
    ''' </summary>
    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles HerramientasGananciasImportarTABLA_RG_5076_2022_11ToolStripMenuItem6.Click
        Dim oFD As New OpenFileDialog
        Dim sImportar_archivo As String
        oFD.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        oFD.DefaultExt = "*.XLSX"
        oFD.InitialDirectory = Application.ExecutablePath
        If oFD.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        sImportar_archivo = oFD.FileName

        Dim EcxelconCadena As New System.Data.OleDb.OleDbConnectionStringBuilder
        EcxelconCadena.DataSource = sImportar_archivo

        If UCase(IO.Path.GetExtension(sImportar_archivo)) = ".XLS" Then
            EcxelconCadena.Provider = "Microsoft.Jet.OLEDB.4.0"
            EcxelconCadena.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
        Else
            EcxelconCadena.Provider = "Microsoft.ACE.OLEDB.12.0"
            EcxelconCadena.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
        End If

        Dim Trabajos_tabla_en_excel As New DataTable()
        Using Ecxelcon As New System.Data.OleDb.OleDbConnection(EcxelconCadena.ConnectionString)
            Try
                Ecxelcon.Open()
                Using Eadapter As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM [HOJA1$]", Ecxelcon)
                    Try
                        Eadapter.Fill(Trabajos_tabla_en_excel)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try
        End Using

        Using oC As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oC.Open()
            Dim oT As SqlClient.SqlTransaction
            oT = oC.BeginTransaction

            ' This DELETE and the INSERT helper in the loop refer to the same table. That is what
            ' makes running the import again replace rows instead of adding them.
            Using oIC As New SqlClient.SqlCommand("DELETE FROM SJ_TABLA_RG_5076_2022_11 WHERE ANIO = 2022", oT.Connection, oT)
                oIC.ExecuteNonQuery()
            End Using

            For i As Integer = 0 To Trabajos_tabla_en_excel.Rows.Count - 1
                oSJ_TABLA_RG_5076_2022_11.INSERT(oT, 2022, Trabajos_tabla_en_excel.Rows(i)("SUELDO"), Trabajos_tabla_en_excel.Rows(i)("DE"))
            Next
            ' Until this Commit the deleted 2022 rows are still recoverable by rollback.
            oT.Commit()
        End Using
        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Same import sequence again; here both the DELETE and the INSERT helper work on
    ''' SJ_TABLA_RG_5076_2022_06.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles HerramientasGananciasImportarTABLA_RG_5076_2022_05ToolStripMenuItem6.Click
        Dim oFD As New OpenFileDialog
        Dim sImportar_archivo As String
        oFD.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        oFD.DefaultExt = "*.XLSX"
        oFD.InitialDirectory = Application.ExecutablePath
        If oFD.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        sImportar_archivo = oFD.FileName

        Dim EcxelconCadena As New System.Data.OleDb.OleDbConnectionStringBuilder
        EcxelconCadena.DataSource = sImportar_archivo

        If UCase(IO.Path.GetExtension(sImportar_archivo)) = ".XLS" Then
            EcxelconCadena.Provider = "Microsoft.Jet.OLEDB.4.0"
            EcxelconCadena.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
        Else
            EcxelconCadena.Provider = "Microsoft.ACE.OLEDB.12.0"
            EcxelconCadena.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
        End If

        Dim Trabajos_tabla_en_excel As New DataTable()
        Using Ecxelcon As New System.Data.OleDb.OleDbConnection(EcxelconCadena.ConnectionString)
            Try
                Ecxelcon.Open()
                Using Eadapter As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM [HOJA1$]", Ecxelcon)
                    Try
                        Eadapter.Fill(Trabajos_tabla_en_excel)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try
        End Using

        Using oC As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oC.Open()
            Dim oT As SqlClient.SqlTransaction
            oT = oC.BeginTransaction

            ' The year filter is fixed at 2022, as in the other two imports, and rows of any other
            ' year stay in the table.
            Using oIC As New SqlClient.SqlCommand("DELETE FROM SJ_TABLA_RG_5076_2022_06 WHERE ANIO = 2022", oT.Connection, oT)
                oIC.ExecuteNonQuery()
            End Using

            For i As Integer = 0 To Trabajos_tabla_en_excel.Rows.Count - 1
                oSJ_TABLA_RG_5076_2022_06.INSERT(oT, 2022, Trabajos_tabla_en_excel.Rows(i)("SUELDO"), Trabajos_tabla_en_excel.Rows(i)("DE"))
            Next
            ' Commit comes only after every row has gone through INSERT, so a partial sheet is
            ' never stored.
            oT.Commit()
        End Using
        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub ListadosF931Docenesv42ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ListadosF931Docenesv42ToolStripMenuItem2.Click
        ' Opens the _docentes form of the F931 listing under the same DDJJ - SICOSS option and the
        ' same period checks as the general form.
        If INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "DDJJ - SICOSS") Then
            If SJ_ANIO_ACTIVADO = 0 Then
                Melrilia_Logger.Module1.MostrarError("No establecio el período.", "LISTADOS > MOVIMIENTOS > DDJJ - SICOSS")
            Else
                If Not oSJ_LIQUIDACIONES.EXISTE(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO) Then
                    Melrilia_Logger.Module1.MostrarError("Período inexistente.", "LISTADOS > MOVIMIENTOS > DDJJ - SICOSS")
                Else
                    With frmSJ_Listados_F931_V42_docentes
                        .MdiParent = Me
                        .Show()
                        .Focus()
                    End With
                End If
            End If
        End If
    End Sub

    Private Sub ListadosMovimientosLibroSueldosDigitalDocentesToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ListadosMovimientosLibroSueldosDigitalDocentesToolStripMenuItem2.Click
        ' Opens the _docentes form of the digital payroll book listing. It requires the same
        ' option and an existing year, month and liquidation, like the handler at the top.
        If INGRESO(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "REGIMEN LIBRO DE SUELDOS DIGITAL") Then
            If SJ_ANIO_ACTIVADO = 0 Then
                Melrilia_Logger.Module1.MostrarError("No establecio el período.", "LISTADOS > MOVIMIENTOS > DDJJ - SICOSS")
            Else
                If Not oSJ_LIQUIDACIONES.EXISTE(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO) Then
                    Melrilia_Logger.Module1.MostrarError("Período inexistente.", "LISTADOS > MOVIMIENTOS > Régimen de Libro de Sueldos Digital")
                Else
                    ' Shown as an MDI child like the other listings, so several listings can stay
                    ' open inside the menu window at once.
                    With frmSJ_Listados_movimientos_lsd_docentes
                        .MdiParent = Me
                        .Show()
                        .Focus()
                    End With
                End If
            End If
        End If
    End Sub


End Class
