Imports System.Data.SqlClient
Imports GalteMex
Imports GalteMex.Module1
Imports GalteMex.LI_Module1
Imports Melrilia_Logger.Module1
Imports TellaNo

''' <summary>
''' Lists the IIBB retentions practiced for the current REGISTRO_CUIT in a grid, and lets the user
''' add, edit and delete them within the active liquidation period. Every query starts from
''' oLI_RETENCIONES_PRACTICADAS_IIBB.SQL and fills the shared dtDATAGRID table, which reaches the
''' grid dg through bsDATAGRID; TOTALIZA then refreshes the status bar totals. Add and edit open the
''' capture dialog and write through a transaction. They then fetch only the saved row back and
''' import it into the table, rather than reloading the whole list. Delete, add and edit each first
''' check a permission through oSeguridad, that a period is set, and that the period is not closed.
''' </summary>
Public Class frmLI_Movimientos_retenciones_practicadas_iibb
    ''' <summary>
    ''' Holds the rows shown in the grid. Every load clears and refills it, and TOTALIZA sums over
    ''' its rows, so it must not keep rows in Deleted state; that is why AcceptChanges follows each
    ''' removal.
    ''' </summary>
    Dim dtDATAGRID As New DataTable
    ''' <summary>
    ''' Sits between dtDATAGRID and dg. It gives the grid a fixed sort and lets add and edit move
    ''' the cursor to a row by its REGISTRO value through Find.
    ''' </summary>
    Dim bsDATAGRID As New BindingSource

    Sub New()
        InitializeComponent()

        ' The dgcf_alta, dgcf_modi and dgcUsuario columns are shown only to members of the
        ' SUPERVISORES group. Both branches set Visible explicitly, so the designer's default does
        ' not matter.
        If oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") Then
            dgcf_alta.Visible = True
            dgcf_modi.Visible = True
            dgcUsuario.Visible = True
        Else
            dgcf_alta.Visible = False
            dgcf_modi.Visible = False
            dgcUsuario.Visible = False
        End If

        'BUSCA EL PERIODO ACTIVO
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' Loads the active year and month for the current REGISTRO_CUIT.
            ' PeriodoActivoToolStripMenuItem1_Click repeats the same query, so a change to one
            ' should be mirrored in the other.
            Dim SQL As String = oLI_RETENCIONES_PRACTICADAS_IIBB.SQL & " WHERE LI_RETENCIONES_PRACTICADAS_IIBB.REGISTRO_CUIT = @REGISTRO_CUIT AND LI_RETENCIONES_PRACTICADAS_IIBB.ANIO = @ANIO AND LI_RETENCIONES_PRACTICADAS_IIBB.MES = @MES ORDER BY LI_RETENCIONES_PRACTICADAS_IIBB.FECHA, LI_RETENCIONES_PRACTICADAS_IIBB.REGISTRO"

            Using da As New SqlDataAdapter(SQL, cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", LI_ANIO_ACTIVADO)
                da.SelectCommand.Parameters.AddWithValue("@MES", LI_MES_ACTIVADO)
                ' Clearing first keeps Fill from adding these rows next to any already in the
                ' table.
                dtDATAGRID.Rows.Clear()
                da.Fill(dtDATAGRID)
                ' At this point dg is not yet bound, so the REGISTROS count written here is 0; the
                ' call after binding corrects it.
                TOTALIZA()
            End Using
        End Using

        dg.AutoGenerateColumns = False
        bsDATAGRID.DataSource = dtDATAGRID
        ' The sort keeps rows ordered by FECHA and REGISTRO even after add and edit append
        ' imported rows at the end of the table. It also orders the month filter, whose query has
        ' no ORDER BY.
        bsDATAGRID.Sort = "FECHA, REGISTRO"
        dg.DataSource = bsDATAGRID
        TOTALIZA()

    End Sub

    Private Sub frmMovimientos_retenciones_iva_sufridas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Reloads the active period's rows with the constructor's query and warns when none are found.
    ''' </summary>
    Private Sub PeriodoActivoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PeriodoActivoToolStripMenuItem1.Click
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Dim SQL As String = oLI_RETENCIONES_PRACTICADAS_IIBB.SQL & " WHERE LI_RETENCIONES_PRACTICADAS_IIBB.REGISTRO_CUIT = @REGISTRO_CUIT AND LI_RETENCIONES_PRACTICADAS_IIBB.ANIO = @ANIO AND LI_RETENCIONES_PRACTICADAS_IIBB.MES = @MES ORDER BY LI_RETENCIONES_PRACTICADAS_IIBB.FECHA, LI_RETENCIONES_PRACTICADAS_IIBB.REGISTRO"
            Using da As New SqlDataAdapter(SQL, cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", LI_ANIO_ACTIVADO)
                da.SelectCommand.Parameters.AddWithValue("@MES", LI_MES_ACTIVADO)
                dtDATAGRID.Rows.Clear()
                da.Fill(dtDATAGRID)
                TOTALIZA()
                ' dg reflects dtDATAGRID through the binding source, so its row count right after
                ' Fill tells whether the query matched anything.
                If dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Using
        End Using

        TOTALIZA()
    End Sub

    Private Sub FiltroHoyToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim SQL As String = oLI_RETENCIONES_PRACTICADAS_IIBB.SQL & " WHERE LI_RETENCIONES_PRACTICADAS_IIBB.REGISTRO_CUIT = @REGISTRO_CUIT AND FECHA = @FECHA ORDER BY LI_RETENCIONES_PRACTICADAS_IIBB.FECHA, LI_RETENCIONES_PRACTICADAS_IIBB.REGISTRO"
            Using da As New SqlDataAdapter(SQL, cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' FECHA is compared with a yyyyMMdd string built from today's date, so only rows
                ' dated today match. The other date filters build their bounds in the same format.
                da.SelectCommand.Parameters.AddWithValue("@FECHA", Format(Date.Today, "yyyyMMdd"))
                dtDATAGRID.Rows.Clear()
                da.Fill(dtDATAGRID)
                TOTALIZA()
                If dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Using
        End Using
    End Sub

    Private Sub FiltroEstaSemanaToolStripMenuItem_Click(sender As Object, e As EventArgs)
        dtDATAGRID.Rows.Clear()

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim SQL As String = oLI_RETENCIONES_PRACTICADAS_IIBB.SQL & " WHERE LI_RETENCIONES_PRACTICADAS_IIBB.REGISTRO_CUIT = @REGISTRO_CUIT AND FECHA >= @FECHA_DESDE AND FECHA <= @FECHA_HASTA ORDER BY LI_RETENCIONES_PRACTICADAS_IIBB.FECHA, LI_RETENCIONES_PRACTICADAS_IIBB.REGISTRO"
            Using da As New SqlDataAdapter(SQL, cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' The week runs Sunday to Saturday. DayOfWeek counts from Sunday = 0, so on a
                ' Wednesday (3) the start is Day - 3 and the end is Day - 3 + 6. DateSerial rolls
                ' a day below 1, or past the month's end, into the neighbouring month, so a week
                ' spanning two months still yields valid dates.
                da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Format(DateSerial(Date.Today.Year, Date.Today.Month, Date.Today.Day - (Date.Today.DayOfWeek)), "yyyyMMdd"))
                da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Format(DateSerial(Date.Today.Year, Date.Today.Month, Date.Today.Day - (Date.Today.DayOfWeek) + 6), "yyyyMMdd"))
                dtDATAGRID.Rows.Clear()
                da.Fill(dtDATAGRID)
                TOTALIZA()
                If dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Using
        End Using
    End Sub

    Private Sub FiltroEsteMesToolStripMenuItem_Click(sender As Object, e As EventArgs)
        dtDATAGRID.Rows.Clear()

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim SQL As String = oLI_RETENCIONES_PRACTICADAS_IIBB.SQL & " WHERE LI_RETENCIONES_PRACTICADAS_IIBB.REGISTRO_CUIT = @REGISTRO_CUIT AND LI_RETENCIONES_PRACTICADAS_IIBB.FECHA >= @FECHA_DESDE AND LI_RETENCIONES_PRACTICADAS_IIBB.FECHA <= @FECHA_HASTA"
            Using da As New SqlDataAdapter(SQL, cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Format(DateSerial(Date.Today.Year, Date.Today.Month, 1), "yyyyMMdd"))
                ' Day 0 of the next month is the last day of this month. For month 2 of a leap
                ' year, DateSerial(Y, 3, 0) gives the 29th. For month 12, DateSerial(Y, 13, 0)
                ' rolls back to December 31 of Y.
                da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Format(DateSerial(Date.Today.Year, Date.Today.Month + 1, 0), "yyyyMMdd"))
                dtDATAGRID.Rows.Clear()
                da.Fill(dtDATAGRID)
                TOTALIZA()
                If dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Using
        End Using
    End Sub

    Private Sub FiltroEsteAñoToolStripMenuItem_Click(sender As Object, e As EventArgs)
        dtDATAGRID.Rows.Clear()
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim SQL As String = oLI_RETENCIONES_PRACTICADAS_IIBB.SQL & " WHERE LI_RETENCIONES_PRACTICADAS_IIBB.REGISTRO_CUIT = @REGISTRO_CUIT AND FECHA >= @FECHA_DESDE AND FECHA <= @FECHA_HASTA ORDER BY LI_RETENCIONES_PRACTICADAS_IIBB.FECHA, LI_RETENCIONES_PRACTICADAS_IIBB.REGISTRO"
            Using da As New SqlDataAdapter(SQL, cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Format(DateSerial(Date.Today.Year, 1, 1), "yyyyMMdd"))
                da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Format(DateSerial(Date.Today.Year, 12, 31), "yyyyMMdd"))
                dtDATAGRID.Rows.Clear()
                da.Fill(dtDATAGRID)
                TOTALIZA()
                If dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Using
        End Using
    End Sub

    Private Sub EstablecerFiltroToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuscarParametrizadoToolStripMenuItem.Click
        ' The search dialog supplies CANCELADO and SQL_WHERE. Its WHERE text is appended as is
        ' after the REGISTRO_CUIT condition, so it must be a complete condition needing no
        ' parameter other than @REGISTRO_CUIT. Grid order then comes from the bsDATAGRID sort.
        With frmLI_Buscar_compras_factura1
            .ShowDialog()

            If Not .CANCELADO Then
                dtDATAGRID.Rows.Clear()
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Dim SQL As String = oLI_RETENCIONES_PRACTICADAS_IIBB.SQL & " WHERE LI_RETENCIONES_PRACTICADAS_IIBB.REGISTRO_CUIT = @REGISTRO_CUIT AND " & .SQL_WHERE
                    Using da As New SqlDataAdapter(SQL, cn)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        dtDATAGRID.Rows.Clear()
                        da.Fill(dtDATAGRID)
                        TOTALIZA()
                        If dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End Using
                End Using
            End If
            ' The dialog is disposed on both paths, after its SQL_WHERE has been read.
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Menu entries forward to the toolbar handlers, so both paths run the same permission and
    ''' period checks.
    ''' </summary>
    Private Sub NuevoFEToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles NuevoFEToolStripMenuItem2.Click
        NuevoToolStripButton_Click(sender, e)
    End Sub


    Private Sub BorrarToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles BorrarToolStripMenuItem2.Click
        BorrarToolStripButton1_Click(sender, e)
    End Sub

    Private Sub BorrarToolStripButton1_Click(sender As Object, e As EventArgs) Handles BorrarToolStripButton1.Click
        ' Deleting needs the BORRAR permission, a set period (year 0 means none) and an open
        ' period. Each failure only shows a message and changes nothing.
        If oSeguridad.BORRAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "RETENCIONES PRACTICADAS DE IIBB") Then
            If LI_ANIO_ACTIVADO = 0 Then
                MostrarError("No ha establecido el período de trabajo.", "MOVIMIENTOS > VENTAS > Nuevo", "", Nothing)
            ElseIf oLI_PERIODOS.SELECT_CERRADO(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) Then
                MostrarError("El período activo está cerrado.", "MOVIMIENTOS > VENTAS > FACTURAS", "", Nothing)
            ElseIf dg.CurrentRow Is Nothing And dg.SelectedRows.Count = 0 Then
                MostrarError("Seleccione uno o más comprobantes.", "Borrar comprobante en Comprobantes de compra.", "", Nothing)
            Else
                ' When there is a current row but no full-row selection, selecting it lets the
                ' loop below treat it as a one-item selection. The confirmation then shows a count
                ' of 1.
                If dg.SelectedRows.Count = 0 Then
                    dg.CurrentRow.Selected = True
                End If

                ' The default button is No; any answer other than No goes ahead.
                If MessageBox.Show("Está seguro que desea borrar " & dg.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                    Dim CONTADOR As Integer = 0

                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cn.Open()
                        Dim tr As SqlTransaction = cn.BeginTransaction()

                        ' The loop bound is evaluated once, so the loop runs for the original
                        ' number of selected rows. Each pass reads SelectedRows(0), because
                        ' removing that grid row drops it from the selection and the next one
                        ' moves to index 0.
                        For n As Integer = 0 To dg.SelectedRows.Count - 1 Step 1
                            Dim REGISTRO As Integer = CInt(dg.SelectedRows(0).Cells.Item("dgcRegistro").Value)

                            ' Each record's stored period is checked against the active one. On
                            ' the first mismatch the loop stops, but deletions already made in tr
                            ' are still committed below, so CONTADOR reports only those.
                            If oLI_RETENCIONES_PRACTICADAS_IIBB.SELECT_PERIODO(REGISTRO) <> LI_PERIODO_ACTIVO() Then
                                MostrarError("El registro no corresponde al perído activo.", "MOVIMIENTOS > COMPRAS > FACTURAS", "", Nothing)
                                Exit For
                            Else
                                ' The DELETE runs on tr, so nothing is written until Commit. If a
                                ' call throws first, the Using closes the connection and the
                                ' uncommitted work is rolled back.
                                oLI_RETENCIONES_PRACTICADAS_IIBB.DELETE(tr, REGISTRO)
                                ' Removing a row from the bound grid deletes its DataRow, leaving
                                ' it in Deleted state inside dtDATAGRID.
                                dg.Rows.Remove(dg.SelectedRows(0))
                                CONTADOR += 1
                            End If
                        Next
                        tr.Commit()
                    End Using

                    ' AcceptChanges drops the Deleted rows from the table. Without it, TOTALIZA
                    ' would read fields of deleted rows, which DataRow does not allow.
                    dtDATAGRID.AcceptChanges()

                    TOTALIZA()
                    If CONTADOR > 0 Then
                        MessageBox.Show(CONTADOR & " registros ha sido borrados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MostrarError("No se han borrado registros.", "MOVIMIENTOS > RETENCIONES PRACTICADAS", "", Nothing)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub NuevoToolStripButton_Click(sender As Object, e As EventArgs) Handles NuevoToolStripButton1.Click
        ' Adding needs the AGREGAR permission, a set period and an open period.
        If oSeguridad.AGREGAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "RETENCIONES PRACTICADAS DE IIBB") Then
            If LI_ANIO_ACTIVADO = 0 Then
                MostrarError("No ha establecido el período de trabajo.", "MOVIMIENTOS > VENTAS > Nuevo", "", Nothing)
            ElseIf oLI_PERIODOS.SELECT_CERRADO(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) Then
                MostrarError("El período activo está cerrado.", "MOVIMIENTOS > VENTAS > FACTURAS", "", Nothing)
            Else
                With frmLI_Movimientos_retenciones_practicadas_iibb_grabar
                    .ShowDialog()
                    If Not .CANCELADO Then
                        Dim REGISTRO As Integer

                        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                            cn.Open()

                            ' The dialog's text boxes are parsed with the current culture. Text
                            ' that does not parse throws here, before the transaction begins.
                            Dim FECHA As Date = Date.Parse(.txtFecha.Text)
                            Dim IMPORTE_NETO As Decimal = Decimal.Parse(.txtImporte_neto.Text)
                            Dim PORCENTAJE As Decimal = Decimal.Parse(.txtPorcentaje.Text)


                            Dim tr As SqlTransaction = cn.BeginTransaction

                            ' INSERT returns the new record's REGISTRO, which the lookup below
                            ' uses. The year and month passed are the active period's, not ones
                            ' derived from FECHA.
                            REGISTRO = oLI_RETENCIONES_PRACTICADAS_IIBB.INSERT(tr, LI_ANIO_ACTIVADO, LI_MES_ACTIVADO, FECHA, .txtNombre.Text, .txtNumero_documento.Text, .txtDomicilio.Text, .txtNumero_certificado.Text, IMPORTE_NETO, PORCENTAJE)
                            tr.Commit()
                        End Using

                        ' This connection is not opened explicitly: Fill opens and closes it
                        ' itself.
                        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                            Dim SQL As String = oLI_RETENCIONES_PRACTICADAS_IIBB.SQL & " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO"

                            Using da As New SqlDataAdapter(SQL, cn)
                                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                                da.SelectCommand.Parameters.AddWithValue("@REGISTRO", REGISTRO)
                                Dim dt As New DataTable
                                da.Fill(dt)
                                ' Only the saved row is fetched and copied into dtDATAGRID, so the
                                ' rest of the grid is kept. dt.Rows(0) requires the lookup to
                                ' return the row just inserted, and Find then moves the grid
                                ' cursor onto it.
                                dtDATAGRID.ImportRow(dt.Rows(0))
                                bsDATAGRID.Position = bsDATAGRID.Find("REGISTRO", REGISTRO)
                                TOTALIZA()
                            End Using
                        End Using

                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    .Dispose()
                End With
            End If
        End If
    End Sub

    Private Sub ModificarToolStripButton1_Click(sender As Object, e As EventArgs) Handles ModificarToolStripButton1.Click
        ' Editing needs the MODIFICAR permission, a set and open period, and a current row.
        If oSeguridad.MODIFICAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "RETENCIONES PRACTICADAS DE IIBB") Then
            If LI_ANIO_ACTIVADO = 0 Then
                MostrarError("No ha establecido el período de trabajo.", "MOVIMIENTOS > VENTAS > Nuevo", "", Nothing)
            ElseIf oLI_PERIODOS.SELECT_CERRADO(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) Then
                MostrarError("El período activo está cerrado.", "MOVIMIENTOS > VENTAS > FACTURAS", "", Nothing)
            Else
                If IsNothing(dg.CurrentRow) Then
                    MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    Dim REGISTRO As Integer = CInt(dg.CurrentRow.Cells.Item("dgcRegistro").Value)

                    With frmLI_Movimientos_retenciones_practicadas_iibb_grabar
                        ' PARAMETRO_REGISTRO tells the dialog which record to load. The same value
                        ' is read back below to refetch the saved row.
                        .PARAMETRO_REGISTRO = REGISTRO
                        .ShowDialog()
                        If Not .CANCELADO Then
                            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                                cn.Open()

                                Dim FECHA As Date = Date.Parse(.txtFecha.Text)
                                Dim IMPORTE_NETO As Decimal = Decimal.Parse(.txtImporte_neto.Text)
                                Dim PORCENTAJE As Decimal = Decimal.Parse(.txtPorcentaje.Text)
                                Dim tr As SqlTransaction = cn.BeginTransaction
                                ' As with INSERT, the period passed is the active year and month,
                                ' together with the dialog's parsed values.
                                oLI_RETENCIONES_PRACTICADAS_IIBB.UPDATE(tr, REGISTRO, LI_ANIO_ACTIVADO, LI_MES_ACTIVADO, FECHA, .txtNombre.Text, .txtNumero_documento.Text, .txtDomicilio.Text, .txtNumero_certificado.Text, IMPORTE_NETO, PORCENTAJE)
                                tr.Commit()
                            End Using

                            ' The old grid row is removed and its Deleted DataRow accepted out of
                            ' the table. The stored copy is then imported, so the grid shows the
                            ' record as saved rather than the dialog's text.
                            dg.Rows.Remove(dg.CurrentRow)
                            dtDATAGRID.AcceptChanges()

                            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                                Dim SQL As String = oLI_RETENCIONES_PRACTICADAS_IIBB.SQL & " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO"

                                Using da As New SqlDataAdapter(SQL, cn)
                                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO", .PARAMETRO_REGISTRO)
                                    Dim dt As New DataTable
                                    da.Fill(dt)
                                    dtDATAGRID.ImportRow(dt.Rows(0))
                                    bsDATAGRID.Position = bsDATAGRID.Find("REGISTRO", .PARAMETRO_REGISTRO)
                                    TOTALIZA()
                                End Using
                            End Using

                            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                        .Dispose()
                    End With
                End If
            End If
        End If
    End Sub

    Private Sub ModificarToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ModificarToolStripMenuItem2.Click
        ModificarToolStripButton1_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Sums the retained amount of every row as IMPORTE_NETO × PORCENTAJE / 100; for example, 1000
    ''' at 3.5 gives 35. The total gets grouping separators and two decimals, so 1234.5 shows as $
    ''' 1,234.50 in a culture using commas. REGISTROS counts grid rows, not table rows, so it reads
    ''' 0 until dg is bound.
    ''' </summary>
    Private Sub TOTALIZA()
        Dim TOTAL As Decimal = 0
        For Each dr As DataRow In dtDATAGRID.Rows
            TOTAL += CDec(dr.Item("IMPORTE_NETO")) * CDec(dr.Item("PORCENTAJE")) / 100
        Next
        TotalToolStripStatusLabel2.Text = "TOTAL: " & "$ " & Format(TOTAL, "###,###,##0.00")
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count.ToString
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        cmdSalir_Click(sender, e)
    End Sub
End Class
