Imports System.Data.SqlClient

Imports TellaNo
Imports Melrilia_Logger.Module1

Imports GalteMex


''' <summary>
''' Grid form over the withholding rows of the active CUIT. Rows live in dtDATAGRID and are shown
''' through bsDATAGRID. Inserts and edits reload only the affected row by its REGISTRO key rather
''' than refilling the whole table. TOTALIZA must run after every change so the status bar matches
''' the table.
''' </summary>
Public Class frmMovimientos_retenciones_sufridas_iva

    ''' <summary>
    ''' Holds every row shown in the grid. TOTALIZA sums its "importe" column, so deleted rows must
    ''' be cleared with AcceptChanges before totalling.
    ''' </summary>
    Private dtDATAGRID As New DataTable
    ''' <summary>
    ''' Sits between dtDATAGRID and dg. Its Sort keeps imported rows in FECHA, REGISTRO order, and
    ''' its Find is used to move the cursor to a just-saved REGISTRO.
    ''' </summary>
    Private bsDATAGRID As New BindingSource
    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        If oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") Then

            ' The audit columns for creation date, modification date and user are shown only when
            ' the user belongs to the SUPERVISORES group; everyone else gets them hidden in the
            ' Else branch.
            dgcf_alta.Visible = True
            dgcf_modi.Visible = True
            dgcUsuario.Visible = True

        Else

            dgcf_alta.Visible = False
            dgcf_modi.Visible = False
            dgcUsuario.Visible = False

        End If
        'SELECT PARA EL DATAGRID

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Dim strSQL As String
            ' Loads only rows for the current REGISTRO_CUIT in the active year and month
            ' (LI_ANIO_ACTIVADO, LI_MES_ACTIVADO), so the form opens on the working period. Values
            ' are concatenated straight into the text, so they must already be numeric.
            strSQL = oLI_RETENCIONES_SUFRIDAS_IVA.SQL & " WHERE LI_RETENCIONES_SUFRIDAS_IVA.REGISTRO_CUIT = " & REGISTRO_CUIT & _
                " AND LI_RETENCIONES_SUFRIDAS_IVA.ANIO = " & LI_ANIO_ACTIVADO & " AND LI_RETENCIONES_SUFRIDAS_IVA.MES = " & LI_MES_ACTIVADO & " ORDER BY LI_RETENCIONES_SUFRIDAS_IVA.FECHA, LI_RETENCIONES_SUFRIDAS_IVA.REGISTRO"

            Using da As New SqlDataAdapter(strSQL, cn)

                ' Clearing before Fill keeps a refill from appending duplicate rows to whatever
                ' the table already holds.
                dtDATAGRID.Rows.Clear()
                da.Fill(dtDATAGRID)
                ' At this point dg is not yet bound, so the REGISTROS label reflects the unbound
                ' grid; the second TOTALIZA after binding sets the correct count.
                Call TOTALIZA()

            End Using

        End Using


        ' Columns come from the designer and are mapped by DataPropertyName, so extra columns
        ' returned by the SQL are not added to the grid.
        dg.AutoGenerateColumns = False

        bsDATAGRID.DataSource = dtDATAGRID
        ' Sorting on the BindingSource, not only in the query, keeps rows added later by ImportRow
        ' in date order, with REGISTRO breaking ties.
        bsDATAGRID.Sort = "FECHA, REGISTRO"

        dg.DataSource = bsDATAGRID
        ' Recomputed now that dg shows the rows, so the REGISTROS count equals the number of
        ' loaded rows.
        Call TOTALIZA()


    End Sub
    Private Sub frmMovimientos_retenciones_iva_sufridas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Position is reset to the top-left corner before maximizing, so the restored size starts
        ' from the origin.
        Me.Top = 0
        Me.Left = 0

        Me.WindowState = FormWindowState.Maximized

    End Sub
    ''' <summary>
    ''' Creates a withholding in the active period. It checks the user's add permission, that a
    ''' period is set and that the period is open. It then shows the entry dialog, inserts the
    ''' record in a transaction, and pulls back just the new row for the grid.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton1.Click

        '---------------------------------------------------------------------------
        'DEFINIR UN WITH frmMovimientos_retenciones_sufridas_iva_grabar
        '---------------------------------------------------------------------------
        Dim frm As frmMovimientos_retenciones_sufridas_iva_grabar
        '---------------------------------------------------------------------------

        'SI NO TIENE PERMISO SALIR
        If oSeguridad.AGREGAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "RETENCIONES SUFRIDAS DE IVA") = False Then Exit Sub

        ' A year of zero is taken to mean no working period has been chosen yet, so nothing may be
        ' inserted.
        If LI_ANIO_ACTIVADO = 0 Then
            MostrarError("No ha establecido el período de trabajo.", "MOVIMIENTOS > VENTAS > Nuevo", "", Nothing)
            Exit Sub
        End If

        'VERIFICA QUE EL PERIDODO ACTIVO NO ESTE CERRADO
        If oLI_PERIODOS.SELECT_CERRADO(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) = True Then

            'MENSAJE
            '--------------------------------------------------------------------------------------
            MostrarError("El período activo está cerrado.", "MOVIMIENTOS > VENTAS > FACTURAS", "", Nothing)
            '--------------------------------------------------------------------------------------

            Exit Sub

        End If

        Dim REGISTRO As Integer

        '------------------------------------------------------------------------------------------------------------------
        'EJECUTAR GRABAR
        frm = frmMovimientos_retenciones_sufridas_iva_grabar
        ' Uses the VB default instance of the dialog; because it is disposed at the end, the next
        ' access builds a fresh instance with empty fields.
        frm.ShowDialog()
        'EVALUAR SI SE HAN GRABADO DATOS
        If frm.CANCELADO = False Then

            'INSERTAR EL REGISTRO
            '----------------------------------------------------------------------------
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                ' The dialog's text boxes are parsed here with no further checks, so an unparsable
                ' date, code or amount throws before the transaction starts.
                cn.Open()

                'CARGAR DATOS EN VARIABLES

                Dim FECHA As Date = Date.Parse(frm.txtFecha.Text)
                ' Short.Parse limits the regime code to -32768..32767 before it is widened to
                ' Integer; for example, "70000" throws an overflow.
                Dim CODIGO_REGIMEN As Integer = Short.Parse(frm.txtCodigo_regimen.Text)
                ' Decimal.Parse follows the current culture, so the decimal separator typed in the
                ' dialog must match the machine settings.
                Dim IMPORTE As Decimal = Decimal.Parse(frm.txtImporte.Text)
                'DEFINE EL TRANSACTION
                Dim tr As SqlClient.SqlTransaction = cn.BeginTransaction
                'INSERTA LOS DATOS
                REGISTRO = oLI_RETENCIONES_SUFRIDAS_IVA.INSERT(tr, LI_ANIO_ACTIVADO, LI_MES_ACTIVADO, FECHA, frm.txtNumero_documento.Text, CODIGO_REGIMEN, frm.txtNumero_certificado.Text, IMPORTE)
                ' INSERT returns the new REGISTRO key, which the next block uses to fetch exactly
                ' the saved row. Commit comes first so the fresh connection can see it.
                tr.Commit()

            End Using
            '--------------------------------------------------------------------------------------------------

            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                ' The connection is never opened explicitly; SqlDataAdapter.Fill opens and closes
                ' it itself.
                Dim strSQL As String
                strSQL = oLI_RETENCIONES_SUFRIDAS_IVA.SQL & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND REGISTRO = " & REGISTRO

                Using da As New SqlDataAdapter(strSQL, cn)

                    Dim dtNEW As New DataTable

                    da.Fill(dtNEW)

                    ' ImportRow copies the row in as unchanged, so the table does not treat it as
                    ' a pending insert. Rows(0) assumes the query found the record that was just
                    ' inserted.
                    dtDATAGRID.ImportRow(dtNEW.Rows(0))

                    ' Find returns the index in the sorted view, so the cursor lands on the new
                    ' row wherever the FECHA, REGISTRO order places it.
                    bsDATAGRID.Position = bsDATAGRID.Find("REGISTRO", REGISTRO)

                    Call TOTALIZA()

                End Using

            End Using

            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

        ' Disposing the default instance drops its entered values; clearing frm only releases the
        ' local reference.
        frm.Dispose()
        frm = Nothing

    End Sub
    ''' <summary>
    ''' Reloads the grid with the active period's rows using the same query as the constructor, and
    ''' warns when nothing is found.
    ''' </summary>
    Private Sub PeriodoActivoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PeriodoActivoToolStripMenuItem1.Click

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Dim strSQL As String
            strSQL = oLI_RETENCIONES_SUFRIDAS_IVA.SQL & " WHERE LI_RETENCIONES_SUFRIDAS_IVA.REGISTRO_CUIT = " & REGISTRO_CUIT & _
                " AND LI_RETENCIONES_SUFRIDAS_IVA.ANIO = " & LI_ANIO_ACTIVADO & " AND LI_RETENCIONES_SUFRIDAS_IVA.MES = " & LI_MES_ACTIVADO & " ORDER BY LI_RETENCIONES_SUFRIDAS_IVA.FECHA, LI_RETENCIONES_SUFRIDAS_IVA.REGISTRO"

            Using da As New SqlDataAdapter(strSQL, cn)

                dtDATAGRID.Rows.Clear()
                da.Fill(dtDATAGRID)
                Call TOTALIZA()

                'MENSAJE
                '----------------------------------------------------------------------
                If dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                '----------------------------------------------------------------------

            End Using

        End Using

        Call TOTALIZA()


    End Sub
    ''' <summary>
    ''' Lists the CUIT's rows dated today. The date is passed as a yyyyMMdd literal, the unambiguous
    ''' form SQL Server reads regardless of language settings.
    ''' </summary>
    Private Sub FiltroHoyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Dim strSQL As String
            strSQL = oLI_COMPRAS_FACTURAS.SQL & " WHERE LI_RETENCIONES_SUFRIDAS_IVA.REGISTRO_CUIT = " & REGISTRO_CUIT & _
                " AND FECHA = '" & Format(Date.Today, "yyyyMMdd") & "' ORDER BY LI_RETENCIONES_SUFRIDAS_IVA.FECHA, LI_RETENCIONES_SUFRIDAS_IVA.REGISTRO"

            Using da As New SqlDataAdapter(strSQL, cn)

                dtDATAGRID.Rows.Clear()
                da.Fill(dtDATAGRID)
                Call TOTALIZA()

                'MENSAJE
                '----------------------------------------------------------------------
                If dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                '----------------------------------------------------------------------

            End Using

        End Using

    End Sub
    Private Sub FiltroEstaSemanaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        dtDATAGRID.Rows.Clear()

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Dim strSQL As String
            ' The week runs Sunday to Saturday, because DayOfWeek is 0 on Sunday. On Wednesday the
            ' 10th (DayOfWeek 3) the range is the 7th to the 13th. DateSerial carries negative or
            ' overflowing days into the adjacent month.
            strSQL = oLI_COMPRAS_FACTURAS.SQL & " WHERE LI_RETENCIONES_SUFRIDAS_IVA.REGISTRO_CUIT = " & REGISTRO_CUIT & _
                                     " AND FECHA >= '" & Format(DateSerial(Date.Today.Year, Date.Today.Month, Date.Today.Day - (Date.Today.DayOfWeek)), "yyyyMMdd") & "'" & _
                                     " AND FECHA <= '" & Format(DateSerial(Date.Today.Year, Date.Today.Month, Date.Today.Day - (Date.Today.DayOfWeek) + 6), "yyyyMMdd") & "'" & _
                                     " ORDER BY LI_RETENCIONES_SUFRIDAS_IVA.FECHA, LI_RETENCIONES_SUFRIDAS_IVA.REGISTRO"

            Using da As New SqlDataAdapter(strSQL, cn)

                dtDATAGRID.Rows.Clear()
                da.Fill(dtDATAGRID)
                Call TOTALIZA()

                'MENSAJE
                '----------------------------------------------------------------------
                If dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                '----------------------------------------------------------------------

            End Using

        End Using

    End Sub
    Private Sub FiltroEsteMesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        dtDATAGRID.Rows.Clear()

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Dim strSQL As String
            ' Day 0 of the next month gives the last day of the current one. For example, month 2
            ' of a leap year gives Feb 29, and month 12 rolls to day 0 of January of the next
            ' year, which is Dec 31.
            strSQL = oLI_COMPRAS_FACTURAS.SQL & " WHERE LI_RETENCIONES_SUFRIDAS_IVA.REGISTRO_CUIT = " & REGISTRO_CUIT & _
                                      " AND LI_RETENCIONES_SUFRIDAS_IVA.FECHA >= '" & Format(DateSerial(Date.Today.Year, Date.Today.Month, 1), "yyyyMMdd") & "'" & _
                                      " AND LI_RETENCIONES_SUFRIDAS_IVA.FECHA <= '" & Format(DateSerial(Date.Today.Year, Date.Today.Month + 1, 0), "yyyyMMdd") & "'"

            Using da As New SqlDataAdapter(strSQL, cn)

                dtDATAGRID.Rows.Clear()
                da.Fill(dtDATAGRID)
                Call TOTALIZA()

                'MENSAJE
                '----------------------------------------------------------------------
                If dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                '----------------------------------------------------------------------

            End Using

        End Using

    End Sub
    Private Sub FiltroEsteAñoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        dtDATAGRID.Rows.Clear()

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Dim strSQL As String
            ' The whole calendar year containing today is covered, Jan 1 through Dec 31, both
            ' bounds inclusive.
            strSQL = oLI_COMPRAS_FACTURAS.SQL & " WHERE LI_RETENCIONES_SUFRIDAS_IVA.REGISTRO_CUIT = " & REGISTRO_CUIT & _
                                      " AND FECHA >= '" & Format(DateSerial(Date.Today.Year, 1, 1), "yyyyMMdd") & "'" & _
                                      " AND FECHA <= '" & Format(DateSerial(Date.Today.Year, 12, 31), "yyyyMMdd") & "'" & _
                                      " ORDER BY LI_RETENCIONES_SUFRIDAS_IVA.FECHA, LI_RETENCIONES_SUFRIDAS_IVA.REGISTRO"

            Using da As New SqlDataAdapter(strSQL, cn)

                dtDATAGRID.Rows.Clear()
                da.Fill(dtDATAGRID)
                Call TOTALIZA()

                'MENSAJE
                '----------------------------------------------------------------------
                If dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                '----------------------------------------------------------------------

            End Using

        End Using

    End Sub
    ''' <summary>
    ''' Opens the search dialog and, unless cancelled, reloads the grid with the CUIT's rows that
    ''' match the condition the dialog builds.
    ''' </summary>
    Private Sub EstablecerFiltroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles BuscarParametrizadoToolStripMenuItem.Click
        '------------------------------------------------------
        'DEFINE UN WITH A frmLI_Buscar_compras_factura1
        '------------------------------------------------------
        Dim frm As frmLI_Buscar_compras_factura1
        '------------------------------------------------------

        'EJECUTA FORMULARIO PARA BUSCAR REGISTROS
        '------------------------------------------------------------------------
        frm = frmLI_Buscar_compras_factura1
        frm.ShowDialog()
        'EVALUA SI SE HA PARAMETRIZADO LA BUSQUEDA
        If frm.CANCELADO = False Then

            dtDATAGRID.Rows.Clear()

            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

                cn.Open()

                Dim strSQL As String
                ' frm.SQL_WHERE is appended after AND, so the dialog must return a complete
                ' condition. There is no ORDER BY here; the BindingSource sort still orders the
                ' grid.
                strSQL = oLI_RETENCIONES_SUFRIDAS_IVA.SQL & " WHERE LI_RETENCIONES_SUFRIDAS_IVA.REGISTRO_CUIT = " & REGISTRO_CUIT & _
                    " AND " & frm.SQL_WHERE

                Using da As New SqlDataAdapter(strSQL, cn)

                    dtDATAGRID.Rows.Clear()
                    da.Fill(dtDATAGRID)
                    Call TOTALIZA()

                    'MENSAJE
                    '----------------------------------------------------------------------
                    If dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    '----------------------------------------------------------------------

                End Using

            End Using

        End If

        frm.Dispose()
        frm = Nothing

    End Sub
    ''' <summary>
    ''' Menu entry that shares the toolbar's insert logic, including its permission and period
    ''' checks.
    ''' </summary>
    Private Sub NuevoFEToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoFEToolStripMenuItem2.Click

        NuevoToolStripButton_Click(sender, e)

    End Sub
    ''' <summary>
    ''' Menu entry that reuses the toolbar delete handler.
    ''' </summary>
    Private Sub BorrarToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripMenuItem2.Click

        BorrarToolStripButton1_Click(sender, e)

    End Sub
    ''' <summary>
    ''' Deletes every selected grid row inside one transaction. It checks delete permission, that a
    ''' period is set and open, and that each row belongs to the active period, then reports how
    ''' many rows were removed.
    ''' </summary>
    Private Sub BorrarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton1.Click

        Dim REGISTRO As Integer

        'SI NO TIENE PERMISO SALIR
        If oSeguridad.BORRAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "RETENCIONES SUFRIDAS DE IVA") = False Then Exit Sub

        If LI_ANIO_ACTIVADO = 0 Then
            MostrarError("No ha establecido el período de trabajo.", "MOVIMIENTOS > VENTAS > Nuevo", "", Nothing)
            Exit Sub
        End If

        'VERIFICA QUE EL PERIDODO ACTIVO NO ESTE CERRADO
        If oLI_PERIODOS.SELECT_CERRADO(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) = True Then

            'MENSAJE
            '--------------------------------------------------------------------------------------
            MostrarError("El período activo está cerrado.", "MOVIMIENTOS > VENTAS > FACTURAS", "", Nothing)
            '--------------------------------------------------------------------------------------

            Exit Sub

        End If

        'VERIFICA QUE HAYA SELECCIONADO UN REGISTRO
        If dg.CurrentRow Is Nothing And dg.SelectedRows.Count = 0 Then
            MostrarError("Seleccione uno o más comprobantes.", "Borrar comprobante en Comprobantes de compra.", "", Nothing)
            Exit Sub
        Else
            ' With no explicit selection, the current row is selected so the count and the loop
            ' below work on it.
            If dg.SelectedRows.Count = 0 Then dg.CurrentRow.Selected = True
        End If

        'CONFIRMA QUE SEA CORRECTO EL COMPROBANTE SELECCIONADO
        If MessageBox.Show("Está seguro que desea borrar " & dg.SelectedRows.Count & " registros ?", "ATENCION", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            'SI RESPONDE NO SALIR
            Exit Sub
        End If
        ' Counts rows actually deleted; it can be lower than the number selected when the loop
        ' stops early.
        Dim NR_BORRADOS As Integer = 0

        'SE BORRAN LOS REGISTROS
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()
            Dim tr As SqlClient.SqlTransaction = cn.BeginTransaction

            ' The upper bound is evaluated once. Each pass removes SelectedRows(0) from the grid,
            ' so the next selected row moves to index 0. With three rows selected, the loop runs
            ' three times, each time on whatever is first.
            For I As Integer = 0 To dg.SelectedRows.Count - 1

                REGISTRO = CInt(dg.SelectedRows(0).Cells("dgcRegistro").Value)

                ' Compares the stored period of the record with the active one. On the first
                ' mismatch the loop stops, and rows already deleted in this pass are still
                ' committed below.
                If oLI_RETENCIONES_SUFRIDAS_IVA.SELECT_PERIODO(REGISTRO) <> LI_PERIODO_ACTIVO() Then
                    'MENSAJE
                    '----------------------------------------------------------------------
                    MostrarError("El registro no corresponde al perído activo.", "MOVIMIENTOS > COMPRAS > FACTURAS", "", Nothing)
                    '----------------------------------------------------------------------
                    Exit For
                End If

                oLI_RETENCIONES_SUFRIDAS_IVA.DELETE(tr, REGISTRO)
                ' Removing a bound grid row marks its DataRow as Deleted in dtDATAGRID rather than
                ' dropping it from the table.
                dg.Rows.Remove(dg.SelectedRows.Item(0))

                NR_BORRADOS = NR_BORRADOS + 1

            Next

            tr.Commit()

        End Using

        ' AcceptChanges physically drops the rows marked Deleted; without it, TOTALIZA would read
        ' "importe" from deleted rows and throw.
        dtDATAGRID.AcceptChanges()
        Call TOTALIZA()

        If NR_BORRADOS > 0 Then
            MessageBox.Show(NR_BORRADOS & " registros ha sido borrados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            'MENSAJE
            '----------------------------------------------------------------------
            MostrarError("No se han borrado registros.", "MOVIMIENTOS > RETENCIONES SUFRIDAS IVA", "", Nothing)
            '----------------------------------------------------------------------
        End If

    End Sub
    ''' <summary>
    ''' Edits the current row: it runs the same permission and period checks as insert, opens the
    ''' entry dialog on that REGISTRO, then updates and swaps the grid row for a freshly read copy.
    ''' </summary>
    Private Sub ModificarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton1.Click

        '------------------------------------------------------------------------
        'DEFINIR UN WITH A frmMovimientos_retenciones_sufridas_iva_grabar
        '------------------------------------------------------------------------
        Dim frm As frmMovimientos_retenciones_sufridas_iva_grabar
        '------------------------------------------------------------------------

        Dim REGISTRO As Integer
        '------------------------------------------

        'SI NO TIENE PERMISO SALIR
        If oSeguridad.MODIFICAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "RETENCIONES SUFRIDAS DE IVA") = False Then Exit Sub

        If LI_ANIO_ACTIVADO = 0 Then
            MostrarError("No ha establecido el período de trabajo.", "MOVIMIENTOS > VENTAS > Nuevo", "", Nothing)
            Exit Sub
        End If

        If oLI_PERIODOS.SELECT_CERRADO(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) = True Then

            'MENSAJE
            '--------------------------------------------------------------------------------------
            MostrarError("El período activo está cerrado.", "MOVIMIENTOS > VENTAS > FACTURAS", "", Nothing)
            '--------------------------------------------------------------------------------------

            Exit Sub

        End If

        ' Only the current row is edited, whatever else is selected.
        If IsNothing(dg.CurrentRow) Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        REGISTRO = CInt(dg.CurrentRow.Cells("dgcRegistro").Value)

        '----------------------------------------------------------------------------------------------------------------------------------------------------------------------
        'EJECUTAR GRABAR
        frm = frmMovimientos_retenciones_sufridas_iva_grabar
        ' Passing the key makes the dialog work on this record; the same value is read back below
        ' to reload it.
        frm.PARAMETRO_REGISTRO = REGISTRO
        frm.ShowDialog()
        'EVALUAR SI SE HAN GRABADO DATOS
        If frm.CANCELADO = False Then

            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                cn.Open()

                Dim FECHA As Date = Date.Parse(frm.txtFecha.Text)
                ' Same parsing rules as insert: the regime code must fit in a Short and the amount
                ' must use the culture's decimal separator.
                Dim CODIGO_REGIMEN As Integer = Short.Parse(frm.txtCodigo_regimen.Text)
                Dim IMPORTE As Decimal = Decimal.Parse(frm.txtImporte.Text)
                Dim tr As SqlClient.SqlTransaction = cn.BeginTransaction

                ' The record is rewritten with the active year and month, so it stays tied to the
                ' working period.
                oLI_RETENCIONES_SUFRIDAS_IVA.UPDATE(tr, REGISTRO, LI_ANIO_ACTIVADO, LI_MES_ACTIVADO, FECHA, frm.txtNumero_documento.Text, CODIGO_REGIMEN, frm.txtNumero_certificado.Text, IMPORTE)
                tr.Commit()

            End Using

            ' The stale row is removed and AcceptChanges purges it, so the re-read copy imported
            ' next does not appear twice or break the total.
            dg.Rows.Remove(dg.CurrentRow)
            dtDATAGRID.AcceptChanges()

            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                Dim strSQL As String
                ' Read by REGISTRO_CUIT and key after commit, so the grid shows what the database
                ' actually stored, including any audit columns.
                strSQL = oLI_RETENCIONES_SUFRIDAS_IVA.SQL & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND REGISTRO = " & frm.PARAMETRO_REGISTRO

                Using da As New SqlDataAdapter(strSQL, cn)

                    Dim dtNEW As New DataTable

                    da.Fill(dtNEW)

                    dtDATAGRID.ImportRow(dtNEW.Rows(0))

                    ' Moves the cursor to the refreshed row, whose position may change if its
                    ' FECHA was edited.
                    bsDATAGRID.Position = bsDATAGRID.Find("REGISTRO", frm.PARAMETRO_REGISTRO)

                    Call TOTALIZA()

                End Using

            End Using

            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

        frm.Dispose()
        frm = Nothing
        '----------------------------------------------------------------------------------------------------------------------------------------------------------------

    End Sub
    ''' <summary>
    ''' Menu entry that reuses the toolbar edit handler.
    ''' </summary>
    Private Sub ModificarToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripMenuItem2.Click

        ModificarToolStripButton1_Click(sender, e)

    End Sub
    ''' <summary>
    ''' Recomputes the status bar from dtDATAGRID. Callers must first clear or AcceptChanges deleted
    ''' rows, because reading "importe" from a Deleted row throws. An empty table shows a total of
    ''' 0.00.
    ''' </summary>
    Private Sub TOTALIZA()

        Dim TOTAL As Decimal = 0

        For Each dtROWS As DataRow In dtDATAGRID.Rows
            ' CDec converts each cell; an empty or non-numeric importe would make the conversion
            ' fail.
            TOTAL = TOTAL + CDec(dtROWS.Item("importe"))
        Next

        ' The mask always shows two decimals and at least one integer digit. Under a culture with
        ' comma grouping and a dot decimal, 1234567.5 displays as 1,234,567.50 and 0 as 0.00.
        TotalToolStripStatusLabel2.Text = "TOTAL: $ " & Format(TOTAL, "###,###,##0.00")
        ' The count comes from the grid, not the table, so it is right only once dg is bound to
        ' bsDATAGRID.
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count.ToString

    End Sub
    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click

        Me.Close()

    End Sub
    ''' <summary>
    ''' Toolbar exit shares the button's close logic.
    ''' </summary>
    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click

        cmdSalir_Click(sender, e)

    End Sub
End Class
