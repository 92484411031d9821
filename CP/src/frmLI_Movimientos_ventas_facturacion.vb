Imports System.Data.SqlClient
Imports GalteMex
Imports Melrilia_Logger
Imports TellaNo

''' <summary>
''' Every listing action refills the one dtFACTURAS table in place and calls TOTALIZA; edits, new
''' entries and annulments patch single rows instead of reloading the whole listing.
''' </summary>
Public Class frmLI_Movimientos_ventas_facturacion
    ''' <summary>
    ''' Key under which GuardarVista and RestablecerVista store this grid's layout, per user and as
    ''' "DEFAULT".
    ''' </summary>
    Dim NOMBRE_VISTA As String = "Movimientos_ventas_facturacion"
    ''' <summary>
    ''' dtFACTURAS stays the same object for the form's life; it is only cleared and refilled, so
    ''' bsFACTURAS, its Sort and the text Filter stay bound across each reload.
    ''' </summary>
    Dim dtFACTURAS As New DataTable
    Dim bsFACTURAS As New BindingSource

    ''' <summary>
    ''' The audit columns (creation, modification, user) are visible only to members of the
    ''' SUPERVISORES group; the grid then opens on the active period's invoices for the current
    ''' CUIT.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        'Seguridad
        If oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") = True Then
            dgcF_alta.Visible = True
            dgcF_modi.Visible = True
            dgcUsuario.Visible = True
        Else
            dgcF_alta.Visible = False
            dgcF_modi.Visible = False
            dgcUsuario.Visible = False
        End If
        ''- - - - - - - - - - - - - - - - - - - - - 
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            '------------------------------------------------------------------
            Dim SQL As String
            ' Filters on the module-level CUIT and the active year and month, appended to the
            ' shared base SELECT held in oLI_VENTAS_FACTURAS.SQL.
            SQL = oLI_VENTAS_FACTURAS.SQL & " WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & _
            " AND LI_VENTAS_FACTURAS.ANIO = " & LI_Module1.LI_ANIO_ACTIVADO & _
            " AND LI_VENTAS_FACTURAS.MES = " & LI_Module1.LI_MES_ACTIVADO & _
            " ORDER BY LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.NUMERO1, LI_VENTAS_FACTURAS.TIPO_COMPROBANTE, LI_VENTAS_FACTURAS.NUMERO2"
            '------------------------------------------------------------------
            Using da As New SqlDataAdapter(SQL, cn)
                ' Fill adds rows to a table that already has some, so the table is emptied first
                ' to keep rows from an earlier load out of the result.
                dtFACTURAS.Rows.Clear()
                da.Fill(dtFACTURAS)
            End Using
        End Using
        bsFACTURAS.DataSource = dtFACTURAS
        ' The binding source's Sort decides the order shown in the grid, whatever ORDER BY the
        ' query used; it also keeps rows imported later by edits or new entries in place instead
        ' of at the end.
        bsFACTURAS.Sort = "FECHA, NUMERO1, LETRA, NUMERO2"
        dg.AutoGenerateColumns = False
        dg.DataSource = bsFACTURAS
        ' TOTALIZA reads the grid's row count, so it runs only after the grid is bound.
        TOTALIZA()
    End Sub

    Private Sub frmMovimientos_ventas_facturas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Top = 0
        Left = 0
        Me.WindowState = FormWindowState.Maximized
        ' The layout is stored under "DEFAULT" on every load, the same key that
        ' VistaPredeterminadaToolStripMenuItem2_Click restores from.
        GuardarVista(dg, NOMBRE_VISTA, "DEFAULT")
    End Sub
    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        cmdSalir_Click(sender, e)
    End Sub

    Private Sub PeriodoActivoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PeriodoActivoToolStripMenuItem1.Click
        ' Clearing the search box fires txtBuscar_TextChanged, which resets the filter to a bare
        ' "%%" pattern, so an old search does not hide rows from the new load.
        txtBuscar.Text = ""
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            'Filtros------------------------------------------------------------------------------------------------------------
            Dim SQL As String
            SQL = oLI_VENTAS_FACTURAS.SQL & " WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & _
            " AND LI_VENTAS_FACTURAS.ANIO = " & LI_Module1.LI_ANIO_ACTIVADO & _
            " AND LI_VENTAS_FACTURAS.MES = " & LI_Module1.LI_MES_ACTIVADO & _
            " ORDER BY LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.NUMERO1, LI_VENTAS_FACTURAS.TIPO_COMPROBANTE, LI_VENTAS_FACTURAS.NUMERO2"
            '------------------------------------------------------------------
            Using da As New SqlDataAdapter(SQL, cn)
                dtFACTURAS.Rows.Clear()
                da.Fill(dtFACTURAS)
                TOTALIZA()
                ' dg.Rows.Count counts only rows passing the binding source filter, which was just
                ' reset, so zero here means the query returned nothing.
                If dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Using
        End Using
    End Sub
    Private Sub FiltroHoyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FiltroHoyToolStripMenuItem.Click
        txtBuscar.Text = ""
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            'Filtros------------------------------------------------------------------------------------------------------------
            Dim SQL As String
            ' Today's date is sent as a yyyyMMdd literal and matched for equality against FECHA,
            ' on any period, not only the active one.
            SQL = oLI_VENTAS_FACTURAS.SQL & " WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & _
            " AND LI_VENTAS_FACTURAS.FECHA = '" & Format(Date.Today, "yyyyMMdd") & "'" & _
            " ORDER BY LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.NUMERO1, LI_VENTAS_FACTURAS.TIPO_COMPROBANTE, LI_VENTAS_FACTURAS.NUMERO2"
            '------------------------------------------------------------------
            Using da As New SqlDataAdapter(SQL, cn)
                dtFACTURAS.Rows.Clear()
                da.Fill(dtFACTURAS)
                TOTALIZA()
                If dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Using
        End Using
    End Sub

    Private Sub FiltroEstaSemanaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FiltroEstaSemanaToolStripMenuItem.Click
        txtBuscar.Text = ""
        dtFACTURAS.Rows.Clear()
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            'Filtros------------------------------------------------------------------------------------------------------------
            Dim SQL As String
            ' The week runs Sunday to Saturday, because DayOfWeek is 0 for Sunday; DateSerial
            ' carries out-of-range days into the neighbouring month. For example, if the 1st is a
            ' Wednesday (DayOfWeek 3), the start day is 1 - 3 = -2, three days before the 1st,
            ' which is the previous month's Sunday; the end day is -2 + 6 = 4, that Saturday.
            SQL = oLI_VENTAS_FACTURAS.SQL & " WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & _
            " AND LI_VENTAS_FACTURAS.FECHA >= '" & Format(DateSerial(Date.Today.Year, Date.Today.Month, Date.Today.Day - Date.Today.DayOfWeek), "yyyyMMdd") & "'" & _
            " AND LI_VENTAS_FACTURAS.FECHA <= '" & Format(DateSerial(Date.Today.Year, Date.Today.Month, (Date.Today.Day - Date.Today.DayOfWeek) + 6), "yyyyMMdd") & "'" & _
            " ORDER BY LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.NUMERO1, LI_VENTAS_FACTURAS.TIPO_COMPROBANTE, LI_VENTAS_FACTURAS.NUMERO2"
            '------------------------------------------------------------------
            Using da As New SqlDataAdapter(SQL, cn)
                dtFACTURAS.Rows.Clear()
                da.Fill(dtFACTURAS)
                TOTALIZA()
                If dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Using
        End Using
    End Sub

    Private Sub FiltroEsteMesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FiltroEsteMesToolStripMenuItem.Click
        txtBuscar.Text = ""
        dtFACTURAS.Rows.Clear()
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            'Filtros------------------------------------------------------------------------------------------------------------
            Dim SQL As String
            ' Day 0 of the next month is the last day of this month; in December, month 13 carries
            ' into January of the next year, so day 0 becomes 31 December.
            SQL = oLI_VENTAS_FACTURAS.SQL & " WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & _
            " AND LI_VENTAS_FACTURAS.FECHA >= '" & Format(DateSerial(Date.Today.Year, Date.Today.Month, 1), "yyyyMMdd") & "'" & _
            " AND LI_VENTAS_FACTURAS.FECHA <= '" & Format(DateSerial(Date.Today.Year, Date.Today.Month + 1, 0), "yyyyMMdd") & "'" & _
            " ORDER BY LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.NUMERO1, LI_VENTAS_FACTURAS.TIPO_COMPROBANTE, LI_VENTAS_FACTURAS.NUMERO2"
            '------------------------------------------------------------------
            Using da As New SqlDataAdapter(SQL, cn)
                dtFACTURAS.Rows.Clear()
                da.Fill(dtFACTURAS)
                TOTALIZA()
                If dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Using
        End Using
    End Sub

    Private Sub FiltroEsteAñoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FiltroEsteAñoToolStripMenuItem.Click
        txtBuscar.Text = ""
        dtFACTURAS.Rows.Clear()
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            'Filtros------------------------------------------------------------------------------------------------------------
            Dim SQL As String
            SQL = oLI_VENTAS_FACTURAS.SQL & " WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & _
            " AND LI_VENTAS_FACTURAS.FECHA >= '" & Format(DateSerial(Date.Today.Year, 1, 1), "yyyyMMdd") & "'" & _
            " AND LI_VENTAS_FACTURAS.FECHA <= '" & Format(DateSerial(Date.Today.Year, 12, 31), "yyyyMMdd") & "'" & _
            " ORDER BY LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.NUMERO1, LI_VENTAS_FACTURAS.TIPO_COMPROBANTE, LI_VENTAS_FACTURAS.NUMERO2"
            '------------------------------------------------------------------
            Using da As New SqlDataAdapter(SQL, cn)
                dtFACTURAS.Rows.Clear()
                da.Fill(dtFACTURAS)
                TOTALIZA()
                If dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Using
        End Using
    End Sub

    Private Sub EstablecerFiltroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarParametrizadoToolStripMenuItem.Click
        ' Uses the form's default instance; its SQL_WHERE is appended as-is after the CUIT
        ' condition, with no ORDER BY, so the order shown comes only from bsFACTURAS.Sort.
        Dim fBuscar As frmLI_Buscar_ventas_factura1 = frmLI_Buscar_ventas_factura1
        fBuscar.ShowDialog()
        If fBuscar.cancelado = False Then
            txtBuscar.Text = ""
            dtFACTURAS.Rows.Clear()
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Dim SQL As String
                SQL = oLI_VENTAS_FACTURAS.SQL & " WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & fBuscar.SQL_WHERE
                Using da As New SqlDataAdapter(SQL, cn)
                    dtFACTURAS.Rows.Clear()
                    da.Fill(dtFACTURAS)
                    TOTALIZA()
                    If dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Using
            End Using
        End If
        ' Disposing the default instance makes the next access create a new search form, so
        ' earlier criteria and its cancelado flag do not carry over.
        fBuscar.Dispose()
        fBuscar = Nothing
    End Sub

    ''' <summary>
    ''' Sums importe_total over every row that is neither deleted nor annulled, including rows
    ''' hidden by the search filter, while the count shows only visible grid rows. For example, rows
    ''' of 100, 50 (annulled) and 25 give 125.00; the format adds group separators and two decimals
    ''' in the current culture.
    ''' </summary>
    Private Sub TOTALIZA()
        Dim TOTAL As Decimal = 0
        For Each row As DataRow In dtFACTURAS.Rows
            ' A row in Deleted state throws if its fields are read, so it is skipped before
            ' "anulado" is touched.
            If row.RowState <> DataRowState.Deleted Then
                If CBool(row("anulado")) = False Then
                    TOTAL += CDec(row("importe_total"))
                End If
            End If
        Next
        TotalToolStripStatusLabel2.Text = Format(TOTAL, "###,###,##0.00")
        RegistrosToolStripStatusLabel.Text = dg.Rows.Count.ToString
    End Sub

    Private Sub dg_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        ' Insert in the grid acts like the New button, including all its checks.
        If e.KeyCode = Keys.Insert Then
            NuevoToolStripButton1_Click(sender, e)
            Exit Sub
        End If
    End Sub

    Private Sub ModificarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton1.Click
        'Seguridad
        If oSeguridad.MODIFICAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "FACTURAS DE VENTA") = False Then Exit Sub
        'Estados previos
        If LI_Module1.LI_ANIO_ACTIVADO = Nothing Then
            MostrarError("No ha establecido el período de trabajo.", "MOVIMIENTOS > VENTAS > Nuevo", "", Nothing)
            Exit Sub
        End If
        'Está cerrado
        If oLI_PERIODOS.SELECT_CERRADO(LI_Module1.LI_ANIO_ACTIVADO, LI_Module1.LI_MES_ACTIVADO) = True Then
            MostrarError("El período activo está cerrado.", "MOVIMIENTOS > COMPRAS > FACTURAS", "", Nothing)
            Exit Sub
        End If
        'Seleccionado nada
        If IsNothing(dg.CurrentRow) Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        'Periodo del item
        Dim registro As Integer = dg.CurrentRow.Cells("dgcRegistro").Value
        ' The record's period comes from the database, not the grid, and is compared as text with
        ' the active period, so a row listed by a date filter from another month cannot be edited.
        If oLI_VENTAS_FACTURAS.SELECT_PERIODO(registro) <> LI_PERIODO_ACTIVO() Then
            MostrarError("El registro no corresponde al perído activo.", "MOVIMIENTOS > COMPRAS > FACTURAS", "", Nothing)
            Exit Sub
        End If
        'Tomo el tipo de comprobante
        Dim tipo_comprobante As Integer = oLI_VENTAS_FACTURAS.SELECT_TIPO_COMPROBANTE(registro)
        'Abro el form para su modificación
        Dim f As frmLI_Movimientos_ventas_facturacion_grabar = frmLI_Movimientos_ventas_facturacion_grabar
        f.PARAMETRO_REGISTRO = registro
        f.ShowDialog()
        If f.cancelado = False Then
            'Modifico la grilla
            dg.Rows.Remove(dg.CurrentRow)
            dtFACTURAS.AcceptChanges()
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                Dim SQL As String
                SQL = oLI_VENTAS_FACTURAS.SQL & " WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_VENTAS_FACTURAS.REGISTRO = " & registro
                Using da As New SqlDataAdapter(SQL, cn)
                    Dim dt As New DataTable
                    da.Fill(dt)
                    ' Fill opens and closes the still-closed connection itself; Rows(0) takes for
                    ' granted that the record just saved can still be found for this CUIT.
                    dtFACTURAS.ImportRow(dt.Rows(0))
                    ' Find returns the index of the row within the sorted, filtered view, so the
                    ' current position lands on the re-imported record.
                    bsFACTURAS.Position = bsFACTURAS.Find("REGISTRO", registro)
                    TOTALIZA()
                End Using
            End Using
        End If
        f.Dispose()
        f = Nothing
    End Sub


    Private Sub BorrarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton1.Click
        'Seguridad
        If oSeguridad.BORRAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "FACTURAS DE VENTA") = False Then Exit Sub
        'estados previos
        If LI_Module1.LI_ANIO_ACTIVADO = Nothing Then
            MostrarError("No ha establecido el período de trabajo.", "MOVIMIENTOS > VENTAS > Nuevo", "", Nothing)
            Exit Sub
        End If
        'Está cerrado
        If oLI_PERIODOS.SELECT_CERRADO(LI_Module1.LI_ANIO_ACTIVADO, LI_Module1.LI_MES_ACTIVADO) = True Then
            MostrarError("El período activo está cerrado.", "MOVIMIENTOS > COMPRAS > FACTURAS", "", Nothing)
            Exit Sub
        End If
        'Hay alguno seleccionado?
        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un comprobante.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' With no rows selected, the current row is selected, so at least one record is always
        ' counted and offered for deletion.
        If dg.SelectedRows.Count = 0 Then dg.CurrentRow.Selected = True
        If MessageBox.Show("Está seguro que desea borrar " & dg.SelectedRows.Count & " registros ?", _
        "ATENCION", _
        MessageBoxButtons.YesNo, _
        MessageBoxIcon.Question, _
        MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -
        Dim borrados As Integer = 0
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            ' The loop bound is evaluated once; each pass removes SelectedRows(0) from the grid,
            ' so the next selected row moves into index 0 and every selected row is visited once.
            For i As Integer = 0 To dg.SelectedRows.Count - 1
                'periodo del registro
                Dim registro As Integer = dg.SelectedRows(0).Cells("dgcRegistro").Value
                Dim PERIODO_DEL_REGISTRO As String
                ' The period query runs on the transaction's own connection, since commands on a
                ' connection with an open transaction have to take part in it.
                Using cm As New SqlCommand("SELECT ANIO, MES FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND REGISTRO = " & registro, tr.Connection, tr)
                    Dim dr As SqlDataReader = cm.ExecuteReader
                    dr.Read()
                    ' Built in the same form as the active period, two-digit month, slash,
                    ' four-digit year, so the comparison below is between strings in matching
                    ' shape.
                    PERIODO_DEL_REGISTRO = Format(dr("MES"), "00") & "/" & Format(dr("ANIO"), "0000")
                    dr.Close()
                End Using
                If PERIODO_DEL_REGISTRO <> LI_PERIODO_ACTIVO() Then
                    MostrarError("El registro no corresponde al perído activo.", "MOVIMIENTOS > COMPRAS > FACTURAS", "", Nothing)
                    ' Leaving the loop keeps the records already deleted in this pass; they are
                    ' still committed below, and the counter reports how many there were.
                    Exit For
                End If
                oLI_VENTAS_FACTURAS.DELETE(tr, registro)
                dg.Rows.Remove(dg.SelectedRows(0))
                borrados += 1
            Next
            ' All deletes of this pass commit together at the end.
            tr.Commit()
        End Using
        ' Rows removed from the grid are still in Deleted state in the table; AcceptChanges drops
        ' them so TOTALIZA and later finds work on live rows only.
        dtFACTURAS.AcceptChanges()
        TOTALIZA()

        If borrados > 0 Then
            MessageBox.Show(borrados & " registros ha sido borrados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MostrarError("No se han borrado registros.", "MOVIMIENTOS > VENTAS > FACTURAS", "", Nothing)
        End If
    End Sub

    Private Sub AnularToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Exit Sub
    End Sub

    Private Sub RevertirAnularToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Exit Sub
    End Sub

    Private Sub NuevoToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton1.Click
        '-----------------------------------------------------------------------------------------------------------
        'activo conexión por hardkey
        If oConexionHARDKEY.VerificarConexionHARDKey() = False Then Exit Sub
        ' The demo row limit applies only when the current CUIT is the demo CUIT, and only after
        ' the hardkey check passes; the count compared is the value returned by SELECT_COUNT.
        If oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT) = CONST_DEMO_CUIT Then
            If oLI_VENTAS_FACTURAS.SELECT_COUNT() > CONST_DEMO_MAXIMOS Then
                MessageBox.Show("Ha llegado al máximo de registros admitidos por demo (" & CONST_DEMO_MAXIMOS & ")", _
                "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If
        '-----------------------------------------------------------------------------------------------------------
        'Seguridad
        If oSeguridad.AGREGAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "FACTURAS DE VENTA") = False Then Exit Sub
        'Estados previos
        If LI_Module1.LI_ANIO_ACTIVADO = Nothing Then
            MostrarError("No ha establecido el período de trabajo.", "MOVIMIENTOS > VENTAS > Nuevo", "", Nothing)
            Exit Sub
        End If
        'Está cerrado
        If oLI_PERIODOS.SELECT_CERRADO(LI_Module1.LI_ANIO_ACTIVADO, LI_Module1.LI_MES_ACTIVADO) = True Then
            MostrarError("El período activo está cerrado.", "MOVIMIENTOS > VENTAS > FACTURAS", "", Nothing)
            Exit Sub
        End If
        'Está vacía la tabla de puntos de venta
        If oLI_TABLA_PUNTOS_VENTA.SELECT_COUNT() = Nothing Then
            MostrarError("No existen puntos de venta.", "MOVIMIENTOS > VENTAS > COMPROBANTES", "", Nothing)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------------------------------------
        'abro la ventana de carga
        Dim f As frmLI_Movimientos_ventas_facturacion_grabar = frmLI_Movimientos_ventas_facturacion_grabar
        ' Int32.MinValue stands for "nothing saved"; the new record number is read from the form
        ' before it is disposed, because disposing clears the default instance.
        Dim nuevo_registro As Integer
        f.ShowDialog()
        If f.cancelado = False Then
            nuevo_registro = f.PARAMETRO_REGISTRO
        Else
            nuevo_registro = Int32.MinValue
        End If
        f.Dispose()
        f = Nothing
        '------------------------------------------------------------------------------------------------------
        If nuevo_registro <> Int32.MinValue Then
            ' Same read-back as after an edit: the saved record is fetched by its number, imported
            ' into the table, selected and added to the total.
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                Dim SQL As String
                SQL = oLI_VENTAS_FACTURAS.SQL & " WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_VENTAS_FACTURAS.REGISTRO = " & nuevo_registro
                Using da As New SqlDataAdapter(SQL, cn)
                    Dim dt As New DataTable
                    da.Fill(dt)
                    dtFACTURAS.ImportRow(dt.Rows(0))
                    bsFACTURAS.Position = bsFACTURAS.Find("REGISTRO", nuevo_registro)
                    TOTALIZA()
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Adds a single saved record to the grid by number; the Int32.MinValue sentinel used by
    ''' NuevoToolStripButton1_Click returns at once.
    ''' </summary>
    Private Sub frmFactura_A_Grabo(ByVal registro As Integer)
        If registro = Int32.MinValue Then Exit Sub
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            Dim SQL As String
            SQL = oLI_VENTAS_FACTURAS.SQL & " WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_VENTAS_FACTURAS.REGISTRO = " & registro
            Using da As New SqlDataAdapter(SQL, cn)
                Dim dt As New DataTable
                da.Fill(dt)
                dtFACTURAS.ImportRow(dt.Rows(0))
                bsFACTURAS.Position = bsFACTURAS.Find("REGISTRO", registro)
                TOTALIZA()
            End Using
        End Using
    End Sub

    Private Sub ElMesPasadoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElMesPasadoToolStripMenuItem1.Click
        txtBuscar.Text = ""
        dtFACTURAS.Rows.Clear()
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            'Filtros------------------------------------------------------------------------------------------------------------
            Dim SQL As String
            ' DateSerial carries month 0 into December of the previous year, so in January this
            ' range runs from 1 to 31 December of the year before; the end bound, day 0 of the
            ' current month, is the last day of the previous month.
            SQL = oLI_VENTAS_FACTURAS.SQL & " WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & _
            " AND LI_VENTAS_FACTURAS.FECHA >= '" & Format(DateSerial(Date.Today.Year, Date.Today.Month - 1, 1), "yyyyMMdd") & "'" & _
            " AND LI_VENTAS_FACTURAS.FECHA <= '" & Format(DateSerial(Date.Today.Year, Date.Today.Month, 0), "yyyyMMdd") & "'" & _
            " ORDER BY LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.NUMERO1, LI_VENTAS_FACTURAS.TIPO_COMPROBANTE, LI_VENTAS_FACTURAS.NUMERO2"
            '------------------------------------------------------------------
            Using da As New SqlDataAdapter(SQL, cn)
                dtFACTURAS.Rows.Clear()
                da.Fill(dtFACTURAS)
                TOTALIZA()
                If dg.Rows.Count = 0 Then MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Using
        End Using
    End Sub

    Private Sub NuevoToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripMenuItem2.Click
        NuevoToolStripButton1_Click(sender, e)
    End Sub

    Private Sub ModificarToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripMenuItem2.Click
        ModificarToolStripButton1_Click(sender, e)
    End Sub

    Private Sub BorrarToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripMenuItem2.Click
        BorrarToolStripButton1_Click(sender, e)
    End Sub

    Private Sub AnularToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnularToolStripMenuItem.Click
        'Seguridad
        If oSeguridad.MODIFICAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "FACTURAS DE VENTA") = False Then Exit Sub
        'Seleccionó
        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un comprobante.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Only permission and a selected row are checked before the record's annulled state is
        ' read from the database, not from the grid.
        Dim registro As Integer = dg.CurrentRow.Cells("dgcRegistro").Value
        '
        'Ya está anulado?
        If oLI_VENTAS_FACTURAS.SELECT_ANULADO(registro) = True Then
            MessageBox.Show("La factura ya había sido anulada.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'Está seguro?
        If MessageBox.Show("Está seguro que desea anular el registro?", _
        "ATENCION", _
        MessageBoxButtons.YesNo, _
        MessageBoxIcon.Question, _
        MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        '
        'Anulo el registro
        oLI_VENTAS_FACTURAS.UPDATE_ANULAR(registro)
        ' The grid cell is updated directly, so the row shows its new state and TOTALIZA runs
        ' again without a reload.
        dg.CurrentRow.Cells("dgcAnulado").Value = True
        TOTALIZA()
        MessageBox.Show("El registro ha sido anulado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub RevertirAnularToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RevertirAnularToolStripMenuItem.Click
        'Seguridad
        If oSeguridad.MODIFICAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "FACTURAS DE VENTA") = False Then Exit Sub
        'Seleccionó
        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un comprobante.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The current state is read from the database, so a record whose annulment was already
        ' reverted elsewhere is reported as not annulled.
        Dim registro As Integer = dg.CurrentRow.Cells("dgcRegistro").Value
        '
        'No está anulado
        If oLI_VENTAS_FACTURAS.SELECT_ANULADO(registro) = False Then
            MessageBox.Show("El comprobante no estaba anulado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        'Está seguro?
        If MessageBox.Show("Está seguro que desea revertir la anulación del registro?", _
        "ATENCION", _
        MessageBoxButtons.YesNo, _
        MessageBoxIcon.Question, _
        MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        '
        'Revierto la anulación del registro
        oLI_VENTAS_FACTURAS.UPDATE_REVERTIR_ANULAR(registro)
        ' Mirrors the annulment: the cell is set back to False and the total is recalculated.
        dg.CurrentRow.Cells("dgcAnulado").Value = False
        TOTALIZA()
        MessageBox.Show("La anulación ha sido revertida.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub


    Private Sub txtBuscar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBuscar.TextChanged
        Dim filtro As String
        ' Square brackets, asterisks and percent signs are each wrapped in brackets so DataColumn
        ' LIKE matches them literally, then single quotes are doubled; for example, typing 50%
        ' gives TEXTO_BUSCAR LIKE '%50[%]%'.
        filtro = "TEXTO_BUSCAR LIKE '%" & System.Text.RegularExpressions.Regex.Replace(txtBuscar.Text, "[\[\]\*%]", "[$0]").Replace("'", "''") & "%'"
        bsFACTURAS.Filter = filtro
    End Sub

    Private Sub txtBuscar_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBuscar.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub GuardarVistaUsuarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarCuadriculaUsuarioToolStripMenuItem.Click
        ' Layouts are stored per user under USUARIO; the two restore items load either that layout
        ' or the one stored under "DEFAULT" on Load.
        GuardarVista(dg, NOMBRE_VISTA, USUARIO)
    End Sub
    Private Sub VistaUsuarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CuadriculaUsuarioToolStripMenuItem.Click
        RestablecerVista(dg, NOMBRE_VISTA, USUARIO)
    End Sub
    Private Sub VistaPredeterminadaToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CuadriculaPredeterminadaToolStripMenuItem2.Click
        RestablecerVista(dg, NOMBRE_VISTA, "DEFAULT")
    End Sub
End Class
