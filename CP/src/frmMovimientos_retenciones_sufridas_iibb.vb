Imports GalteMex
Imports TellaNo
Imports Melrilia_Logger

''' <summary>
''' Shows the withholding rows of LI_RETENCIONES_SUFRIDAS_IIBB for the current REGISTRO_CUIT in the
''' grid dg, with a status-bar total of their importe, and lets the user add, edit and delete them.
''' Each loading handler builds a query from oLI_RETENCIONES_SUFRIDAS_IIBB.SQL plus its own WHERE
''' clause, clears and refills the shared dtDATAGRID, which reaches the grid through bsDATAGRID, and
''' then calls TOTALIZA. Adding and editing go through the grabar dialog and write inside a
''' transaction, then re-read only the saved row and import it into the table instead of reloading.
''' Every write first needs an oSeguridad permission, an active period (year not 0) and a period
''' that is not closed.
''' </summary>
Public Class frmMovimientos_retenciones_sufridas_iibb
    ''' <summary>
    ''' Single table shared by every handler. Reloads clear and refill this same instance, so the
    ''' binding to bsDATAGRID and the grid is never rebuilt.
    ''' </summary>
    Dim dtDATAGRID As New DataTable
    ''' <summary>
    ''' Sits between dtDATAGRID and the grid. It supplies the sort order and the Find lookup used to
    ''' move the cursor onto a saved record.
    ''' </summary>
    Dim bsDATAGRID As New BindingSource
    Public Sub New()
        ' Must run first, because the column visibility and data binding below reference designer
        ' controls that only exist after this call.
        Me.InitializeComponent()
        '--------------------------------------------------------------
        If GalteMex.oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") Then
            '---------------------------------------------------------------------
            Me.dgcf_alta.Visible = True
            ' Members of the SUPERVISORES group also see the audit columns: creation date,
            ' modification date and user.
            Me.dgcf_modi.Visible = True
            Me.dgcUsuario.Visible = True
            '----------------------------------------------------------
        Else
            ' Everyone else gets the same grid with these three audit columns hidden.
            Me.dgcf_alta.Visible = False
            Me.dgcf_modi.Visible = False
            Me.dgcUsuario.Visible = False
        End If
        '----------------------------------------------------------
        Using tCONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' Initial load: rows for the current CUIT in the active year and month. The values are
            ' concatenated into the SQL as plain numbers. The TOTALIZA call inside this block runs
            ' before dg is bound, so its REGISTROS count reads an empty grid.
            tCONEXION.Open()
            '--------------------------------------------------------------
            Dim tSQL As String = oLI_RETENCIONES_SUFRIDAS_IIBB.SQL _
                            & " WHERE LI_RETENCIONES_SUFRIDAS_IIBB.REGISTRO_CUIT = " & REGISTRO_CUIT _
                            & " AND LI_RETENCIONES_SUFRIDAS_IIBB.ANIO = " & LI_ANIO_ACTIVADO _
                            & " AND LI_RETENCIONES_SUFRIDAS_IIBB.MES = " & LI_MES_ACTIVADO _
                            & " ORDER BY LI_RETENCIONES_SUFRIDAS_IIBB.FECHA, LI_RETENCIONES_SUFRIDAS_IIBB.REGISTRO"
            '----------------------------------------------------------
            Using tDataAdapter As New SqlClient.SqlDataAdapter(tSQL, tCONEXION)
                'DATAGRID-------------------------------------------------------
                Me.dtDATAGRID.Rows.Clear()
                '---------------------------------------------------------------------
                tDataAdapter.Fill(Me.dtDATAGRID)
                '---------------------------------------------------------------------
                TOTALIZA()
            End Using
        End Using
        '---------------------------------------------------------------------
        Me.dg.AutoGenerateColumns = False
        '--------------------------------------------------------------------- 
        Me.bsDATAGRID.DataSource = Me.dtDATAGRID
        ' Sorting the view, not the query, keeps rows imported later by ImportRow in date order.
        ' ImportRow appends at the end of the table, but the grid follows the sort.
        Me.bsDATAGRID.Sort = "FECHA, REGISTRO"
        '---------------------------------------------------------------------
        Me.dg.DataSource = Me.bsDATAGRID
        ' Recomputed after binding, so the REGISTROS label now counts the rows the grid actually
        ' shows, not the zero it read inside the load block.
        TOTALIZA()
    End Sub
    ''' <summary>
    ''' Runs once the form is shown, after the constructor has already loaded and bound the data.
    ''' </summary>
    Private Sub frmMovimientos_retenciones_iva_sufridas_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Moves the window to the top-left corner before maximizing it.
        Me.Top = 0
        Me.Left = 0
        ' Maximized so the full set of grid columns fits on screen.
        Me.WindowState = FormWindowState.Maximized
    End Sub
    ''' <summary>
    ''' Reloads the same rows as the constructor: current CUIT and active year and month. Use it to
    ''' get back from any other filter.
    ''' </summary>
    Private Sub PeriodoActivoToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles PeriodoActivoToolStripMenuItem1.Click
        Using tCONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' Clear runs before Fill so that the old rows don't stay alongside the new ones. Rows
            ' with the same key would otherwise be merged rather than added twice.
            tCONEXION.Open()
            '--------------------------------------------------------------
            Dim tSQL As String = oLI_RETENCIONES_SUFRIDAS_IIBB.SQL _
                                 & " WHERE LI_RETENCIONES_SUFRIDAS_IIBB.REGISTRO_CUIT = " & REGISTRO_CUIT _
                                 & " AND LI_RETENCIONES_SUFRIDAS_IIBB.ANIO = " & LI_ANIO_ACTIVADO _
                                 & " AND LI_RETENCIONES_SUFRIDAS_IIBB.MES = " & LI_MES_ACTIVADO _
                                 & " ORDER BY LI_RETENCIONES_SUFRIDAS_IIBB.FECHA, LI_RETENCIONES_SUFRIDAS_IIBB.REGISTRO"
            '----------------------------------------------------------
            Using tDataAdapter As New SqlClient.SqlDataAdapter(tSQL, tCONEXION)
                'DATAGRID-------------------------------------------------------
                Me.dtDATAGRID.Rows.Clear()
                '---------------------------------------------------------------------
                tDataAdapter.Fill(Me.dtDATAGRID)
                '---------------------------------------------------------------------
                TOTALIZA()
                ' dg is already bound at this point, so its row count reflects the refilled table,
                ' and an empty result shows the notice.
                If Me.dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Using
        End Using
        ' Repeats the total outside the connection block. It gives the same figures as the call
        ' made inside.
        TOTALIZA()
    End Sub
    ''' <summary>
    ''' Filters on today's date only, written as a 'yyyyMMdd' literal. It ignores the active year
    ''' and month, so it can show rows from outside the working period.
    ''' </summary>
    Private Sub FiltroHoyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        Using tCONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' Only REGISTRO_CUIT limits the rows besides the date. The result is ordered by date
            ' and record number, like the other loads.
            tCONEXION.Open()
            '-------------------------------------------------------------------------------------------------------
            Dim tSQL As String = oLI_RETENCIONES_SUFRIDAS_IIBB.SQL _
                               & " WHERE LI_RETENCIONES_SUFRIDAS_IIBB.REGISTRO_CUIT = " & REGISTRO_CUIT _
                               & " AND FECHA = '" & Format(Date.Today(), "yyyyMMdd") & "'" _
                               & " ORDER BY LI_RETENCIONES_SUFRIDAS_IIBB.FECHA, LI_RETENCIONES_SUFRIDAS_IIBB.REGISTRO"
            '-------------------------------------------------------------------------------------------------------
            Using tDataAdapter As New SqlClient.SqlDataAdapter(tSQL, tCONEXION)
                'DATAGRID-----------------------------------------------------------------------------------------------
                Me.dtDATAGRID.Rows.Clear()
                '-------------------------------------------------------------------------------------------------------
                tDataAdapter.Fill(Me.dtDATAGRID)
                '-------------------------------------------------------------------------------------------------------
                TOTALIZA()
                '-------------------------------------------------------------------------------------------------------
                If Me.dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Shows the Sunday-to-Saturday week that contains today. DayOfWeek counts Sunday as 0.
    ''' Example: on a Wednesday the 10th, DayOfWeek is 3, so the range runs from day 10-3=7 to day
    ''' 7+6=13. DateSerial rolls days that fall outside the month into the neighbouring month. For a
    ''' Tuesday the 1st, day -1 becomes the second-to-last day of the previous month.
    ''' </summary>
    Private Sub FiltroEstaSemanaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        ' Cleared here and again just before Fill. If the query fails, the grid is already left
        ' empty.
        Me.dtDATAGRID.Rows.Clear()
        '-------------------------------------------------------------------------------------------------------
        Using tCONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' The bounds are whole days compared as 'yyyyMMdd' strings, and both ends are
            ' included.
            tCONEXION.Open()
            '-------------------------------------------------------------------------------------------------------
            Dim tSQL As String = oLI_RETENCIONES_SUFRIDAS_IIBB.SQL _
                                 & " WHERE LI_RETENCIONES_SUFRIDAS_IIBB.REGISTRO_CUIT = " & REGISTRO_CUIT _
                                 & " AND FECHA >= '" & Format(DateSerial(Today.Year, Today.Month, Today.Day - Today.DayOfWeek), "yyyyMMdd") & "'" _
                                 & " AND FECHA <= '" & Format(DateSerial(Today.Year, Today.Month, Today.Day - Today.DayOfWeek + 6), "yyyyMMdd") & "'" _
                                 & " ORDER BY LI_RETENCIONES_SUFRIDAS_IIBB.FECHA, LI_RETENCIONES_SUFRIDAS_IIBB.REGISTRO"
            '-------------------------------------------------------------------------------------------------------
            Using tDataAdapter As New SqlClient.SqlDataAdapter(tSQL, tCONEXION)
                '-------------------------------------------------------------------------------------------------------
                Me.dtDATAGRID.Rows.Clear()
                '-------------------------------------------------------------------------------------------------------
                tDataAdapter.Fill(Me.dtDATAGRID)
                '-------------------------------------------------------------------------------------------------------
                TOTALIZA()
                '-------------------------------------------------------------------------------------------------------
                If Me.dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Shows the calendar month that contains today. DateSerial(year, month + 1, 0) gives day 0 of
    ''' the next month, which is the last day of this one. In December, month 13 rolls over into
    ''' January of the next year, so day 0 is 31 December.
    ''' </summary>
    Private Sub FiltroEsteMesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        ' Cleared first, so a failed connection or query leaves the grid empty rather than stale.
        Me.dtDATAGRID.Rows.Clear()
        '-------------------------------------------------------------------------------------------------------
        Using tCONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' This query has no ORDER BY, but the grid still shows FECHA, REGISTRO order because
            ' bsDATAGRID carries that sort.
            tCONEXION.Open()
            '-------------------------------------------------------------------------------------------------------
            Dim tSQL As String = oLI_RETENCIONES_SUFRIDAS_IIBB.SQL _
                               & " WHERE LI_RETENCIONES_SUFRIDAS_IIBB.REGISTRO_CUIT = " & REGISTRO_CUIT _
                               & " AND LI_RETENCIONES_SUFRIDAS_IIBB.FECHA >= '" & Format(DateSerial(Today.Year, Today.Month, 1), "yyyyMMdd") & "'" _
                               & " AND LI_RETENCIONES_SUFRIDAS_IIBB.FECHA <= '" & Format(DateSerial(Today.Year, Today.Month + 1, 0), "yyyyMMdd") & "'"
            '-------------------------------------------------------------------------------------------------------
            Using tDataAdapter As New SqlClient.SqlDataAdapter(tSQL, tCONEXION)
                '-------------------------------------------------------------------------------------------------------
                Me.dtDATAGRID.Rows.Clear()
                '-------------------------------------------------------------------------------------------------------
                tDataAdapter.Fill(Me.dtDATAGRID)
                '-------------------------------------------------------------------------------------------------------
                TOTALIZA()
                '-------------------------------------------------------------------------------------------------------
                If Me.dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Shows every row dated within the current calendar year, 1 January to 31 December. Like the
    ''' other date filters, it is not limited to the active period.
    ''' </summary>
    Private Sub FiltroEsteAñoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        ' Cleared before connecting, so an error leaves the grid empty.
        Me.dtDATAGRID.Rows.Clear()
        '-------------------------------------------------------------------------------------------------------
        Using tCONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' Both year bounds are included and written as 'yyyyMMdd' literals.
            tCONEXION.Open()
            '-------------------------------------------------------------------------------------------------------
            Dim tSQL As String = oLI_RETENCIONES_SUFRIDAS_IIBB.SQL _
                               & " WHERE LI_RETENCIONES_SUFRIDAS_IIBB.REGISTRO_CUIT = " & REGISTRO_CUIT _
                               & " AND FECHA >= '" & Format(DateSerial(Today.Year, 1, 1), "yyyyMMdd") & "'" _
                               & " AND FECHA <= '" & Format(DateSerial(Today.Year, 12, 31), "yyyyMMdd") & "'" _
                               & " ORDER BY LI_RETENCIONES_SUFRIDAS_IIBB.FECHA, LI_RETENCIONES_SUFRIDAS_IIBB.REGISTRO"
            '-------------------------------------------------------------------------------------------------------
            Using tDataAdapter As New SqlClient.SqlDataAdapter(tSQL, tCONEXION)
                '-------------------------------------------------------------------------------------------------------
                Me.dtDATAGRID.Rows.Clear()
                '-------------------------------------------------------------------------------------------------------
                tDataAdapter.Fill(Me.dtDATAGRID)
                '-------------------------------------------------------------------------------------------------------
                TOTALIZA()
                '-------------------------------------------------------------------------------------------------------
                If Me.dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Lets a search dialog build the condition. Its SQL_WHERE text is appended after the CUIT
    ''' condition with AND, so it must be a complete boolean expression without the WHERE keyword.
    ''' </summary>
    Private Sub EstablecerFiltroToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BuscarParametrizadoToolStripMenuItem.Click
        ' The dialog is modal. CANCELADO and SQL_WHERE are read after it closes and before
        ' Dispose, so Dispose must stay the last step.
        With frmLI_Buscar_compras_factura1
            '------------------------------------------------------------------------------------------------------------------------------
            .ShowDialog()
            '-------------------------------------------------------
            If Not .CANCELADO Then
                '-------------------------------------------------------------------------------------------------------
                Me.dtDATAGRID.Rows.Clear()
                '---------------------------------------------------------------------------------------------------
                Using tCONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    ' If the user cancels, none of this runs and the grid keeps its current rows.
                    ' No ORDER BY is sent, and the bsDATAGRID sort orders the result.
                    tCONEXION.Open()
                    '-------------------------------------------------------------------------------------------------------
                    Dim tSQL As String = oLI_RETENCIONES_SUFRIDAS_IIBB.SQL _
                                        & " WHERE LI_RETENCIONES_SUFRIDAS_IIBB.REGISTRO_CUIT = " & REGISTRO_CUIT _
                                        & " AND " & .SQL_WHERE
                    '-------------------------------------------------
                    Using tDataAdapter As New SqlClient.SqlDataAdapter(tSQL, tCONEXION)
                        'DATAGRID-------------------------------------------------------
                        Me.dtDATAGRID.Rows.Clear()
                        '---------------------------------------------------------------------
                        tDataAdapter.Fill(Me.dtDATAGRID)
                        '---------------------------------------------------------------------
                        TOTALIZA()
                        '-------------------------------------------------------------------------------------------------------
                        If Me.dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        '---------------------------------------------------------------------
                    End Using
                    '------------------------------------------------------------------------------------------------------------------
                End Using
                '------------------------------------------------------------------------------------------------------------------
            End If
            '-----------------------------------------------------------------
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Menu entry that routes to the toolbar's add handler, so both run the same checks.
    ''' </summary>
    Private Sub NuevoFEToolStripMenuItem2_Click(sender As System.Object, e As System.EventArgs) Handles NuevoFEToolStripMenuItem2.Click
        Me.NuevoToolStripButton_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Menu entry that routes to the toolbar's delete handler.
    ''' </summary>
    Private Sub BorrarToolStripMenuItem2_Click(sender As System.Object, e As System.EventArgs) Handles BorrarToolStripMenuItem2.Click
        Me.BorrarToolStripButton1_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Deletes the selected rows, or the current row if nothing is selected. Permission, an active
    ''' period and an open period are checked in that order before any row is touched.
    ''' </summary>
    Private Sub BorrarToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles BorrarToolStripButton1.Click
        ' If the user lacks delete permission, nothing happens and no message is shown here.
        If oSeguridad.BORRAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "RETENCIONES SUFRIDAS DE IIBB") Then
            '--------------------------------------------------------------
            If LI_Module1.LI_ANIO_ACTIVADO = 0 Then
                '------------------------------------------------------------------------------------------------------
                MostrarError("No ha establecido el período de trabajo.", "MOVIMIENTOS > VENTAS > Nuevo", "", Nothing)
                '------------------------------------------------------------------------------------------------------
                Exit Sub
            End If
            '----------------------------------------------------------
            If oLI_PERIODOS.SELECT_CERRADO(LI_Module1.LI_ANIO_ACTIVADO, LI_Module1.LI_MES_ACTIVADO) Then
                '------------------------------------------------------------------------------------------------------
                MostrarError("El período activo está cerrado.", "MOVIMIENTOS > VENTAS > FACTURAS", "", Nothing)
                '------------------------------------------------------------------------------------------------------
                Exit Sub
            End If
            '----------------------------------------------------------
            If Me.dg.CurrentRow Is Nothing And Me.dg.SelectedRows.Count = 0 Then '13/05/2011
                '14/12/2003------------------------------------------------------- 
                MostrarError("Seleccione uno o más comprobantes.", "Borrar comprobante en Comprobantes de compra.", "", Nothing)
                ' When rows exist but none is selected, the current row is selected next, so the
                ' confirmation always counts at least one row. The prompt defaults to No, and only
                ' an explicit No cancels.
                Exit Sub
                '----------------------------------------------------------------
            End If
            '-------------------------------------------------------------------------
            If Me.dg.SelectedRows.Count = 0 Then
                '----------------------------------------------------------------
                Me.dg.CurrentRow.Selected = True
            End If
            '-------------------------------------------------------------------------
            If MessageBox.Show("Está seguro que desea borrar " & Me.dg.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                ' Counts the rows actually deleted. It drives the final message and can end lower
                ' than the selection if the loop stops early.
                Dim bBorrados As Integer = 0
                '-----------------------------------------------------------
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    ' One transaction covers all the deletes. The loop always reads
                    ' SelectedRows(0) and then removes that grid row, so the next selected row
                    ' becomes index 0, and it runs once for each row selected at the start. A row
                    ' whose stored period differs from LI_PERIODO_ACTIVO stops the loop, but the
                    ' rows deleted before it stay deleted.
                    cn.Open()
                    '-----------------------------------------------------------
                    Dim tran As SqlClient.SqlTransaction = cn.BeginTransaction
                    '-----------------------------------------------------------
                    For n As Integer = 0 To Me.dg.SelectedRows.Count - 1
                        '-----------------------------------------------------------
                        Dim tREGISTRO As Integer = Me.dg.SelectedRows(0).Cells("dgcRegistro").Value
                        '-----------------------------------------------------------
                        If GalteMex.oLI_RETENCIONES_SUFRIDAS_IIBB.SELECT_PERIODO(tREGISTRO) <> LI_Module1.LI_PERIODO_ACTIVO Then
                            '------------------------------------------------------------------------------------------------------
                            MostrarError("El registro no corresponde al perído activo.", "MOVIMIENTOS > COMPRAS > FACTURAS", "", Nothing)
                            '------------------------------------------------------------------------------------------------------
                            Exit For
                            '------------------------------------------------------------------------------------------------------
                        End If
                        '-----------------------------------------------------------
                        oLI_RETENCIONES_SUFRIDAS_IIBB.DELETE(tran, tREGISTRO)
                        '-----------------------------------------------------------
                        Me.dg.Rows.Remove(Me.dg.SelectedRows(0))
                        '-----------------------------------------------------------
                        bBorrados += 1
                        '-----------------------------------------------------------
                    Next
                    ' Commits whatever DELETE calls ran before the loop ended. After that,
                    ' AcceptChanges drops the grid-removed rows, which are now in the Deleted
                    ' state, from dtDATAGRID. Without it, TOTALIZA would try to read importe from
                    ' deleted rows, which throws.
                    tran.Commit()
                End Using
                '-----------------------------------------------------------
                Me.dtDATAGRID.AcceptChanges()
                '-----------------------------------------------------------
                TOTALIZA()
                '-----------------------------------------------------------
                If bBorrados > 0 Then
                    '-----------------------------------------------------------
                    MessageBox.Show(bBorrados & " registros ha sido borrados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    '-----------------------------------------------------------
                    MostrarError("No se han borrado registros.", "MOVIMIENTOS > RETENCIONES SUFRIDAS INGRESOS BRUTOS", "", Nothing)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds a record to the active period. The grabar dialog collects the values; without its own
    ''' PARAMETRO_REGISTRO set, it is treated as a new record.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles NuevoToolStripButton1.Click
        '------------------------------------------------------------------------------------------------------    
        If oSeguridad.AGREGAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "RETENCIONES SUFRIDAS DE IIBB") Then
            '--------------------------------------------------------------
            If LI_Module1.LI_ANIO_ACTIVADO = 0 Then
                '------------------------------------------------------------------------------------------------------
                MostrarError("No ha establecido el período de trabajo.", "MOVIMIENTOS > VENTAS > Nuevo", "", Nothing)
                '------------------------------------------------------------------------------------------------------
                Exit Sub
            End If
            '----------------------------------------------------------
            If oLI_PERIODOS.SELECT_CERRADO(LI_Module1.LI_ANIO_ACTIVADO, LI_Module1.LI_MES_ACTIVADO) Then
                '------------------------------------------------------------------------------------------------------
                MostrarError("El período activo está cerrado.", "MOVIMIENTOS > VENTAS > FACTURAS", "", Nothing)
                '------------------------------------------------------------------------------------------------------
                Exit Sub
            End If
            '-----------------------------------------------------------
            With frmMovimientos_retenciones_sufridas_iibb_grabar
                '------------------------------------------------------------------------------------------------------------------------------
                .ShowDialog()
                '------------------------------------------------------------------------------------------------------------------------------
                If Not .CANCELADO Then
                    '-------------------------------------------------------------------------------------------------------
                    Dim tREGISTRO As Integer
                    '---------------------------------------------------------------------------------------------------
                    Using tCONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        ' The parses below use the current culture and throw on text they can't
                        ' read. That happens before the transaction starts, so nothing is inserted
                        ' in that case.
                        tCONEXION.Open()
                        '-------------------------------------------------------------------------------------------------------
                        Dim tFECHA As Date = Date.Parse(.txtFecha.Text)
                        ' The combo's SelectedValue is converted implicitly to Short, so the
                        ' jurisdiction code must fit that range.
                        Dim tCODIGO_JURISDICCION As Short = .txtCodigo_jurisdiccion.SelectedValue
                        ' Branch number is parsed as Short, so values above 32767 fail.
                        Dim tNUMERO_SUCURSAL As Short = Short.Parse(.txtNumero_sucursal.Text)
                        ' Both amounts are Decimal; importe is the column TOTALIZA adds up.
                        Dim tIMPORTE_TOTAL As Decimal = Decimal.Parse(.txtImporte_total.Text)
                        ' Year and month come from the active period, not from the typed date, in
                        ' the INSERT below.
                        Dim tIMPORTE As Decimal = Decimal.Parse(.txtImporte.Text)
                        '---------------------------------------------------------------------------------------------------------------''
                        Dim tRAN As SqlClient.SqlTransaction = tCONEXION.BeginTransaction
                        '-------------------------------------------------------------------------------------------------------
                        tREGISTRO = oLI_RETENCIONES_SUFRIDAS_IIBB.INSERT(tRAN, LI_Module1.LI_ANIO_ACTIVADO, LI_Module1.LI_MES_ACTIVADO, tFECHA, .txtNombre.Text, .txtNumero_documento.Text, .txtDomicilio.Text, .txtNumero_constancia.Text, tNUMERO_SUCURSAL, tCODIGO_JURISDICCION, tIMPORTE_TOTAL, tIMPORTE)
                        ' INSERT returns the new REGISTRO. Once committed, that key is used to
                        ' fetch exactly the saved row.
                        tRAN.Commit()
                    End Using
                    '-----------------------------------------------------------
                    Using tCONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        '---------------------------------------------------------------------
                        Dim tSQL As String = oLI_RETENCIONES_SUFRIDAS_IIBB.SQL _
                                            & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                                            & " AND REGISTRO = " & tREGISTRO
                        '---------------------------------------------------------------------
                        Using tDataAdapter As New SqlClient.SqlDataAdapter(tSQL, tCONEXION)
                            ' The second connection is never opened explicitly, because Fill opens
                            ' and closes it itself. Rows(0) requires that the row inserted above
                            ' is found again. ImportRow adds it to the bound table, and Find then
                            ' moves the grid cursor onto it at its sorted position.
                            Dim tDT As New DataTable
                            '---------------------------------------------------------------------
                            tDataAdapter.Fill(tDT)
                            '----------------------------------------------------------
                            Me.dtDATAGRID.ImportRow(tDT.Rows(0))
                            '----------------------------------------------------------------------------------------------------------------------
                            Me.bsDATAGRID.Position = Me.bsDATAGRID.Find("REGISTRO", tREGISTRO)
                            '------------------------------------------------------------------------------------------------------------------------------
                            TOTALIZA()
                            '------------------------------------------------------------------------------------------------------------------------------
                        End Using
                        '------------------------------------------------------------------------------------------------------------------------------
                    End Using
                    '------------------------------------------------------------------------------------------------------------------------------
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    '------------------------------------------------------------------------------------------------------------------------------
                End If
                '-----------------------------------------------------------------
                .Dispose()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Edits the grid's current record through the same grabar dialog, passing it that record's
    ''' REGISTRO.
    ''' </summary>
    Private Sub ModificarToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ModificarToolStripButton1.Click
        ' Same order of checks as add and delete: permission, then active period, then closed
        ' period.
        If oSeguridad.MODIFICAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "RETENCIONES SUFRIDAS DE IIBB") Then
            '----------------------------------------------------------
            If LI_Module1.LI_ANIO_ACTIVADO = 0 Then
                '------------------------------------------------------------------------------------------------------
                MostrarError("No ha establecido el período de trabajo.", "MOVIMIENTOS > VENTAS > Nuevo", "", Nothing)
                '------------------------------------------------------------------------------------------------------
                Exit Sub
            End If
            '----------------------------------------------------------
            If oLI_PERIODOS.SELECT_CERRADO(LI_Module1.LI_ANIO_ACTIVADO, LI_Module1.LI_MES_ACTIVADO) Then
                '------------------------------------------------------------------------------------------------------
                MostrarError("El período activo está cerrado.", "MOVIMIENTOS > VENTAS > FACTURAS", "", Nothing)
                '------------------------------------------------------------------------------------------------------
                Exit Sub
            End If
            '-----------------------------------------------------------------
            If IsNothing(Me.dg.CurrentRow) Then
                '----------------------------------------
                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                '----------------------------------------
                Exit Sub
                '----------------------------------------
            End If
            '----------------------------------------------------------
            Dim tREGISTRO_ACTIVO As Integer = Me.dg.CurrentRow.Cells("dgcRegistro").Value
            '----------------------------------------------------------------------------------------------------------------------
            With frmMovimientos_retenciones_sufridas_iibb_grabar
                '------------------------------------------------------------------------------------------------------------------------------------------
                .PARAMETRO_REGISTRO = tREGISTRO_ACTIVO
                '------------------------------------------------------------------------------------------------------------------------------------------
                .ShowDialog()
                '-----------------------------------------------------------
                If Not .CANCELADO Then
                    '------------------------------------------------------------------------------------------------------------------------------
                    Using tCONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        ' The dialog has already closed without cancelling. Its fields are parsed
                        ' before the transaction starts, so a bad value throws and leaves the row
                        ' unchanged.
                        tCONEXION.Open()
                        '-------------------------------------------------------------------------------------------------------
                        Dim tFECHA As Date = Date.Parse(.txtFecha.Text)
                        ' Jurisdiction code comes from the combo's SelectedValue, converted
                        ' implicitly to Short.
                        Dim tCODIGO_JURISDICCION As Short = .txtCodigo_jurisdiccion.SelectedValue
                        ' Branch number must parse as a Short.
                        Dim tNUMERO_SUCURSAL As Short = Short.Parse(.txtNumero_sucursal.Text)
                        ' Total amount and withheld amount both parse as Decimal in the current
                        ' culture.
                        Dim tIMPORTE_TOTAL As Decimal = Decimal.Parse(.txtImporte_total.Text)
                        ' UPDATE writes the active year and month again along with the edited
                        ' fields.
                        Dim tIMPORTE As Decimal = Decimal.Parse(.txtImporte.Text)
                        '-------------------------------------------------------------------------------------------------------                        
                        Dim tTRAN As SqlClient.SqlTransaction = tCONEXION.BeginTransaction
                        '-------------------------------------------------------------------------------------------------------
                        oLI_RETENCIONES_SUFRIDAS_IIBB.UPDATE(tTRAN, tREGISTRO_ACTIVO, LI_Module1.LI_ANIO_ACTIVADO, LI_Module1.LI_MES_ACTIVADO, tFECHA, .txtNombre.Text, .txtNumero_documento.Text, .txtDomicilio.Text, .txtNumero_constancia.Text, tNUMERO_SUCURSAL, tCODIGO_JURISDICCION, tIMPORTE_TOTAL, tIMPORTE)
                        '---------------------------------------------------------------------------
                        tTRAN.Commit()
                        '---------------------------------------------------------------------------
                    End Using
                    '----------------------------------------------------------
                    Me.dg.Rows.Remove(Me.dg.CurrentRow)
                    '-----------------------------------------------------------
                    Me.dtDATAGRID.AcceptChanges()
                    '-----------------------------------------------------------
                    Using tCONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        '---------------------------------------------------------------------
                        Dim tSQL As String = oLI_RETENCIONES_SUFRIDAS_IIBB.SQL _
                                            & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                                            & " AND REGISTRO = " & .PARAMETRO_REGISTRO
                        '---------------------------------------------------------------------
                        Using tDataAdapter As New SqlClient.SqlDataAdapter(tSQL, tCONEXION)
                            ' After the update, the old grid row was removed and AcceptChanges
                            ' dropped it from dtDATAGRID. Here the fresh copy is re-read by
                            ' REGISTRO and imported, so a changed date re-sorts it correctly. Find
                            ' then places the cursor back on it.
                            Dim tDT As New DataTable
                            '---------------------------------------------------------------------
                            tDataAdapter.Fill(tDT)
                            '----------------------------------------------------------
                            Me.dtDATAGRID.ImportRow(tDT.Rows(0))
                            '----------------------------------------------------------------------------------------------------------------------
                            Me.bsDATAGRID.Position = Me.bsDATAGRID.Find("REGISTRO", .PARAMETRO_REGISTRO)
                            '------------------------------------------------------------------------------------------------------------------------------
                            TOTALIZA()
                            '------------------------------------------------------------------------------------------------------------------------------
                        End Using
                    End Using
                    '------------------------------------------------------------------------------------------------------------------------------
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    '------------------------------------------------------------------------------------------------------------------------------
                End If
                '-----------------------------------------------------------------
                .Dispose()
                '------------------------------------------------------------------------------------------------------------------------------
            End With
        End If
    End Sub
    ''' <summary>
    ''' Menu entry that routes to the toolbar's edit handler.
    ''' </summary>
    Private Sub ModificarToolStripMenuItem2_Click(sender As System.Object, e As System.EventArgs) Handles ModificarToolStripMenuItem2.Click
        Me.ModificarToolStripButton1_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Recomputes the status bar from dtDATAGRID for the money total and from the grid for the
    ''' record count. Every path that changes the rows calls it afterwards.
    ''' </summary>
    Private Sub TOTALIZA()
        '-------------------------------------------------------------------------------------------------------
        Dim TOTAL As Decimal = 0
        '-------------------------------------------------------------------------------------------------------
        For Each tDR As DataRow In Me.dtDATAGRID.Rows
            ' Every row must hold a non-null importe, because CDec of DBNull throws. Rows in the
            ' Deleted state must already be gone via AcceptChanges.
            TOTAL += CDec(tDR.Item("importe"))
        Next
        '-------------------------------------------------------------------------------------------------------
        Me.TotalToolStripStatusLabel2.Text = "TOTAL: $ " & Format(TOTAL, "###,###,##0.00")
        ' The "###,###,##0.00" pattern always shows two decimals and groups thousands. For
        ' example, 1234567.5 shows as 1,234,567.50, with the separators set by the current
        ' culture.
        Me.RegistrosToolStripStatusLabel.Text = "REGISTROS: " & Me.dg.Rows.Count.ToString
    End Sub
    ''' <summary>
    ''' Closing the form ends its use; any reload or edit has already been committed.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Toolbar exit shares the button's handler.
    ''' </summary>
    Private Sub SalirToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.cmdSalir_Click(sender, e)
    End Sub
End Class
