' Lists, for the company CUIT held in REGISTRO_CUIT, the purchase invoices, by default those of
' the active year and month, and lets the user add, edit, delete and annul them, rewrite their
' accounting date and filter the list. Every loader fills the one dtFACTURAS table, which the
' sorted bsFACTURAS binding source feeds to the grid dg. The grid therefore always shows the
' latest read without being rebound. Edit actions first check permission, demo limits and the
' period's state, then write through oLI_COMPRAS_FACTURAS or a dialog. Afterwards they patch
' dtFACTURAS row by row instead of reloading, and every path ends in TOTALIZA so the status bar
' matches the table.
Imports GalteMex
Imports TellaNo.oSeguridad
Imports System.Data.SqlClient
Imports Melrilia_Logger.Module1
Imports Sylania_Mensajes_Pantalla.Module1

Public Class frmLI_Movimientos_compras_facturas

    ''' <summary>
    ''' Key under which grid layouts are saved and restored, paired with either the user name or
    ''' "DEFAULT".
    ''' </summary>
    Private NOMBRE_VISTA As String = "frmLI_Movimientos_compras_facturas"
    ''' <summary>
    ''' Single backing table for the grid; every loader clears and refills this same instance, so
    ''' bsFACTURAS and dg never need rebinding.
    ''' </summary>
    Private dtFACTURAS As New DataTable
    Private bsFACTURAS As New BindingSource

    ''' <summary>
    ''' Builds the form already loaded with the active period's invoices, so the grid is populated
    ''' before Load runs.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Only members of the SUPERVISORES group see the creation date, modification date and user
        ' columns; for everyone else these columns stay in the grid but are hidden.
        If GalteMex.oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") Then
            Me.dgcf_alta.Visible = True
            Me.dgcf_modi.Visible = True
            Me.dgcUsuario.Visible = True
        Else
            Me.dgcf_alta.Visible = False
            Me.dgcf_modi.Visible = False
            Me.dgcUsuario.Visible = False
        End If

        'Leemos las facturas
        Using CNX As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CNX.Open()

            ' The filter is by CUIT plus the active year and month globals; if LI_ANIO_ACTIVADO is
            ' still 0 this simply returns no rows rather than failing.
            Dim QRY As String = oLI_COMPRAS_FACTURAS.SQL & " WHERE LI_COMPRAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_COMPRAS_FACTURAS.ANIO = " & LI_ANIO_ACTIVADO & " AND LI_COMPRAS_FACTURAS.MES = " & LI_MES_ACTIVADO & " ORDER BY LI_COMPRAS_FACTURAS.FECHA_CONTABLE, LI_COMPRAS_FACTURAS.REGISTRO"
            Using DA As New SqlDataAdapter(QRY, CNX)
                dtFACTURAS.Rows.Clear()
                DA.Fill(dtFACTURAS)
            End Using
        End Using

        ' Must be off before binding, otherwise the grid would add a column for every field of the
        ' query next to the designer columns such as dgcRegistro and dgcAnulado.
        dg.AutoGenerateColumns = False

        bsFACTURAS.DataSource = dtFACTURAS
        ' Sorting on the binding source, not only in SQL, keeps rows appended later by ImportRow
        ' or Fill in date-then-number order instead of at the bottom.
        bsFACTURAS.Sort = "FECHA_CONTABLE, REGISTRO"
        dg.DataSource = bsFACTURAS

        TOTALIZA()
    End Sub

    Private Sub frmMovimientos_compras_facturas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized

        ' Stores the grid's layout at load time under "DEFAULT", the same key the
        ' predetermined-view menu item passes to RestablecerVista.
        GuardarVista(dg, NOMBRE_VISTA, "DEFAULT")
    End Sub

    ''' <summary>
    ''' Guards run in a fixed order: hardware key, add permission, demo limit, period set, period
    ''' open. The first one that fails ends the click with its own message.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton1.Click
        If oConexionHARDKEY.VerificarConexionHARDKey() = False Then
            Exit Sub
        End If

        If AGREGAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "FACTURAS DE COMPRA") = False Then
            Exit Sub
        End If

        ' The limit applies only when the company is the demo CUIT; then it blocks once the stored
        ' invoice count exceeds CONST_DEMO_MAXIMOS.
        If oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT) = CONST_DEMO_CUIT And oLI_COMPRAS_FACTURAS.SELECT_COUNT > CONST_DEMO_MAXIMOS Then
            MessageBox.Show("Ha llegado al máximo de registros admitidos por demo (" & CONST_DEMO_MAXIMOS & ")", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' A year of 0 means no working period has been chosen yet, so the closed-period lookup
        ' below would have no real period to check.
        If LI_ANIO_ACTIVADO = 0 Then
            MostrarError("No ha establecido el período de trabajo.", "MOVIMIENTOS > VENTAS > Nuevo")
            Exit Sub
        End If
        If oLI_PERIODOS.SELECT_CERRADO(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) = True Then
            MostrarError("El período activo está cerrado.", "MOVIMIENTOS > COMPRAS > FACTURAS")
            Exit Sub
        End If

        With frmMovimientos_compras_facturas_grabar
            .ShowDialog()
            ' On save the dialog leaves the new record number in PARAMETRO_REGISTRO. Only that
            ' single row is read back and appended, so the current filter and the other rows stay
            ' as they are.
            If .CANCELADO = False Then

                'Cargamos el registro al data table

                Using CNX As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    Dim QRY As String = oLI_COMPRAS_FACTURAS.SQL & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND REGISTRO = " & .PARAMETRO_REGISTRO

                    Using DA As New SqlClient.SqlDataAdapter(QRY, CNX)
                        Dim DT As New DataTable
                        DA.Fill(DT)

                        ' Assumes the saved record is found; ImportRow copies the row into
                        ' dtFACTURAS, and the sort on bsFACTURAS moves it into place.
                        dtFACTURAS.ImportRow(DT.Rows(0))
                        ' Find searches the sorted view, so the cursor lands on the new row
                        ' wherever the sort put it.
                        bsFACTURAS.Position = bsFACTURAS.Find("REGISTRO", .PARAMETRO_REGISTRO)

                        TOTALIZA()
                    End Using
                End Using

            End If

            .Dispose()
        End With
    End Sub

    Private Sub PeriodoActivoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PeriodoActivoToolStripMenuItem1.Click
        ' Clearing the search box fires TextChanged, which resets the binding filter to match
        ' every row before the reload.
        txtBuscar.Text = ""

        'Leemos las facturas
        Using CNX As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CNX.Open()

            Dim QRY As String = oLI_COMPRAS_FACTURAS.SQL & " WHERE LI_COMPRAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_COMPRAS_FACTURAS.ANIO = " & LI_ANIO_ACTIVADO & " AND LI_COMPRAS_FACTURAS.MES = " & LI_MES_ACTIVADO & " ORDER BY LI_COMPRAS_FACTURAS.FECHA_CONTABLE, LI_COMPRAS_FACTURAS.REGISTRO"
            Using DA As New SqlDataAdapter(QRY, CNX)
                dtFACTURAS.Rows.Clear()
                DA.Fill(dtFACTURAS)

                ' The grid is bound through bsFACTURAS, so after Fill its row count already
                ' reflects the new data and any active text filter.
                If Me.dg.Rows.Count = 0 Then
                    MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
            End Using
        End Using

        TOTALIZA()
    End Sub

    Private Sub FiltroHoyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FiltroHoyToolStripMenuItem.Click
        txtBuscar.Text = ""

        'Leemos las facturas
        Using CNX As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CNX.Open()

            ' FECHA_CONTABLE is compared with an unseparated yyyyMMdd literal, so today's date is
            ' formatted that way.
            Dim QRY As String = oLI_COMPRAS_FACTURAS.SQL & " WHERE LI_COMPRAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND FECHA_CONTABLE = '" & Format(Date.Today, "yyyyMMdd") & "' ORDER BY LI_COMPRAS_FACTURAS.FECHA_CONTABLE, LI_COMPRAS_FACTURAS.REGISTRO"
            Using DA As New SqlDataAdapter(QRY, CNX)
                dtFACTURAS.Rows.Clear()
                DA.Fill(dtFACTURAS)
                TOTALIZA()

                If Me.dg.Rows.Count = 0 Then
                    MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
            End Using
        End Using
    End Sub

    Private Sub FiltroEstaSemanaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FiltroEstaSemanaToolStripMenuItem.Click
        txtBuscar.Text = ""

        Me.dtFACTURAS.Rows.Clear()
        'Leemos las facturas
        Using CNX As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CNX.Open()

            ' DayOfWeek is 0 on Sunday, so the range runs from this week's Sunday to its
            ' Saturday, both inclusive. On a Wednesday (3) that is day − 3 through day + 3.
            ' DateSerial rolls a day below 1, or past the month's end, into the adjacent month.
            Dim QRY As String = oLI_COMPRAS_FACTURAS.SQL & " WHERE LI_COMPRAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND FECHA_CONTABLE >= '" & Format(DateSerial(Date.Today.Year, Date.Today.Month, Date.Today.Day - Date.Today.DayOfWeek), "yyyyMMdd") & "' AND FECHA_CONTABLE <= '" & Format(DateSerial(Date.Today.Year, Date.Today.Month, Date.Today.Day - Date.Today.DayOfWeek + 6), "yyyyMMdd") & "' ORDER BY LI_COMPRAS_FACTURAS.FECHA_CONTABLE, LI_COMPRAS_FACTURAS.REGISTRO"
            Using DA As New SqlDataAdapter(QRY, CNX)
                dtFACTURAS.Rows.Clear()
                DA.Fill(dtFACTURAS)
                TOTALIZA()

                If Me.dg.Rows.Count = 0 Then
                    MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
            End Using
        End Using
    End Sub

    Private Sub FiltroEsteMesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FiltroEsteMesToolStripMenuItem.Click
        txtBuscar.Text = ""

        Me.dtFACTURAS.Rows.Clear()
        'Leemos las facturas
        Using CNX As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CNX.Open()

            ' Day 0 of next month is the last day of the current one, so the upper bound handles
            ' 28 to 31 day months alike; in December month 13 rolls into January and day 0 gives
            ' December 31.
            Dim QRY As String = oLI_COMPRAS_FACTURAS.SQL & " WHERE LI_COMPRAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_COMPRAS_FACTURAS.FECHA_CONTABLE >= '" & Format(DateSerial(Date.Today.Year, Date.Today.Month, 1), "yyyyMMdd") & "' AND LI_COMPRAS_FACTURAS.FECHA_CONTABLE <= '" & Format(DateSerial(Date.Today.Year, Date.Today.Month + 1, 0), "yyyyMMdd") & "'"
            Using DA As New SqlDataAdapter(QRY, CNX)
                dtFACTURAS.Rows.Clear()
                DA.Fill(dtFACTURAS)
                TOTALIZA()

                If Me.dg.Rows.Count = 0 Then
                    MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
            End Using
        End Using
    End Sub

    Private Sub FiltroEsteAñoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FiltroEsteAñoToolStripMenuItem.Click
        txtBuscar.Text = ""

        Me.dtFACTURAS.Rows.Clear()
        'Leemos las facturas
        Using CNX As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CNX.Open()

            ' Bounds are January 1 and December 31 of the current year, both inclusive.
            Dim QRY As String = oLI_COMPRAS_FACTURAS.SQL & " WHERE LI_COMPRAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND FECHA_CONTABLE >= '" & Format(DateSerial(Date.Today.Year, 1, 1), "yyyyMMdd") & "' AND FECHA_CONTABLE <= '" & Format(DateSerial(Date.Today.Year, 12, 31), "yyyyMMdd") & "' ORDER BY LI_COMPRAS_FACTURAS.FECHA_CONTABLE, LI_COMPRAS_FACTURAS.REGISTRO"
            Using DA As New SqlDataAdapter(QRY, CNX)
                dtFACTURAS.Rows.Clear()
                DA.Fill(dtFACTURAS)
                TOTALIZA()

                If Me.dg.Rows.Count = 0 Then
                    MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The search dialog builds the condition in SQL_WHERE, which is appended after the CUIT
    ''' filter; cancelling leaves the current list untouched.
    ''' </summary>
    Private Sub EstablecerFiltroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarParametrizadoToolStripMenuItem.Click
        With frmLI_Buscar_compras_factura1
            .ShowDialog()
            If .CANCELADO = False Then
                txtBuscar.Text = ""

                Me.dtFACTURAS.Rows.Clear()
                Using CNX As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                    CNX.Open()

                    Dim QRY As String = oLI_COMPRAS_FACTURAS.SQL & " WHERE LI_COMPRAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & .SQL_WHERE

                    Using DA As New SqlDataAdapter(QRY, CNX)
                        dtFACTURAS.Rows.Clear()
                        DA.Fill(dtFACTURAS)
                        TOTALIZA()

                        If Me.dg.Rows.Count = 0 Then
                            MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        End If
                    End Using
                End Using
            End If

            .Dispose()
        End With

    End Sub

    Private Sub NuevoFEToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripMenuItem2.Click
        NuevoToolStripButton_Click(sender, e)
    End Sub

    Private Sub BorrarToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripMenuItem2.Click
        BorrarToolStripButton1_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Uses the same guard sequence as the add and edit actions, except for the hardware key check.
    ''' After the guards it deletes every selected row inside one transaction.
    ''' </summary>
    Private Sub BorrarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton1.Click
        If BORRAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "FACTURAS DE COMPRA") = False Then
            Exit Sub
        End If

        If oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT) = CONST_DEMO_CUIT And oLI_COMPRAS_FACTURAS.SELECT_COUNT > CONST_DEMO_MAXIMOS Then
            MessageBox.Show("Ha llegado al máximo de registros admitidos por demo (" & CONST_DEMO_MAXIMOS & ")", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If LI_ANIO_ACTIVADO = 0 Then
            MostrarError("No ha establecido el período de trabajo.", "MOVIMIENTOS > VENTAS > Nuevo")
            Exit Sub
        End If
        If oLI_PERIODOS.SELECT_CERRADO(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) = True Then
            MostrarError("El período activo está cerrado.", "MOVIMIENTOS > VENTAS > FACTURAS")
            Exit Sub
        End If

        ' With no row selected, the current row becomes the selection, so the loop below always
        ' works from SelectedRows.
        If dg.CurrentRow Is Nothing And dg.SelectedRows.Count = 0 Then
            MostrarError("Seleccione uno o más comprobantes.", "Borrar comprobante en Comprobantes de compra.")
            Exit Sub
        End If
        If dg.SelectedRows.Count = 0 Then
            dg.CurrentRow.Selected = True
        End If

        ' The second button, No, is the default, so pressing Enter cancels the deletion.
        If MessageBox.Show("Está seguro que desea borrar " & dg.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        'Borramos los registros de la tabla y los eliminamos del dataset y grilla

        Dim BORRADOS As Integer = 0
        Using CNX As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            CNX.Open()

            ' The delete commands and the per-row period lookup share this transaction, so they
            ' see each other's work on the same connection.
            Dim TRN As SqlTransaction = CNX.BeginTransaction

            ' The count is fixed when the loop starts. Each pass handles SelectedRows(0) because
            ' removing that grid row drops it from the selection and the next row becomes index 0.
            For I As Integer = 0 To dg.SelectedRows.Count - 1
                Dim REGISTRO As Integer = dg.SelectedRows(0).Cells("dgcRegistro").Value

                'EVALUAMOS SI EL PERIODO AL QUE CORRESPONDE EL REGISTRO ES EL ACTIVO
                Dim REGISTRO_PERIODO_ACTIVO As String = ""
                Using CMD As New SqlCommand("SELECT ANIO, MES FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND REGISTRO = " & REGISTRO, TRN.Connection, TRN)
                    Dim DR As SqlDataReader = CMD.ExecuteReader
                    DR.Read()
                    ' Builds the period as MM/yyyy to match LI_PERIODO_ACTIVO; MES 3 and ANIO 2024
                    ' give "03/2024".
                    REGISTRO_PERIODO_ACTIVO = Format(DR("MES"), "00") & "/" & Format(DR("ANIO"), "0000")
                    DR.Close()
                End Using
                If REGISTRO_PERIODO_ACTIVO <> LI_PERIODO_ACTIVO Then
                    MostrarError("El registro no corresponde al perído activo.", "MOVIMIENTOS > COMPRAS > FACTURAS")
                    ' Leaving the loop still reaches Commit, so rows deleted before the first
                    ' out-of-period row stay deleted and are counted in BORRADOS.
                    Exit For
                End If

                oLI_COMPRAS_FACTURAS.DELETE(TRN, REGISTRO)

                ' Removing a bound grid row only marks its DataRow as Deleted; the row stays in
                ' dtFACTURAS until AcceptChanges below.
                dg.Rows.Remove(dg.SelectedRows(0))
                BORRADOS += 1
            Next

            TRN.Commit()

        End Using

        ' Drops the rows marked Deleted from dtFACTURAS; TOTALIZA reads every row's importe_total,
        ' and a deleted row's values cannot be read.
        dtFACTURAS.AcceptChanges()

        TOTALIZA()
        If BORRADOS > 0 Then
            MessageBox.Show(BORRADOS & " registros ha sido borrados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            MostrarError("No se han borrado registros.", "MOVIMIENTOS > COMPRAS > FACTURAS")
        End If
    End Sub

    ''' <summary>
    ''' Edits the current row through the same dialog used for new records, after the usual
    ''' permission, demo and period guards. It also requires the record itself to belong to the
    ''' active period.
    ''' </summary>
    Private Sub ModificarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton1.Click
        If MODIFICAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "FACTURAS DE COMPRA") = False Then
            Exit Sub
        End If

        If oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT) = CONST_DEMO_CUIT And oLI_COMPRAS_FACTURAS.SELECT_COUNT > CONST_DEMO_MAXIMOS Then
            MessageBox.Show("Ha llegado al máximo de registros admitidos por demo (" & CONST_DEMO_MAXIMOS & ")", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If LI_ANIO_ACTIVADO = 0 Then
            MostrarError("No ha establecido el período de trabajo.", "MOVIMIENTOS > VENTAS > Nuevo")
            Exit Sub
        End If
        If oLI_PERIODOS.SELECT_CERRADO(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) = True Then
            MostrarError("El período activo está cerrado.", "MOVIMIENTOS > COMPRAS > FACTURAS")
            Exit Sub
        End If

        If IsNothing(dg.CurrentRow) Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim REGISTRO As Integer = dg.CurrentRow.Cells("dgcRegistro").Value

        'evaluamos si el período al que pertenece al registro es el registro activado
        Dim REGISTRO_PERIODO_ACTIVO As String = oLI_COMPRAS_FACTURAS.SELECT_PERIODO(REGISTRO)
        If REGISTRO_PERIODO_ACTIVO <> LI_PERIODO_ACTIVO Then
            MostrarError("El registro no corresponde al perído activo.", "MOVIMIENTOS > COMPRAS > FACTURAS")
            Exit Sub
        End If

        With frmMovimientos_compras_facturas_grabar
            ' Setting PARAMETRO_REGISTRO before ShowDialog puts the dialog in edit mode for that
            ' record.
            .PARAMETRO_REGISTRO = REGISTRO
            .ShowDialog()
            If .CANCELADO = False Then
                ' The old row is removed and accepted before the saved version is re-read and
                ' imported, so the table never holds two copies of the record.
                dg.Rows.Remove(dg.CurrentRow)
                dtFACTURAS.AcceptChanges()

                'Cargamos el registro al data table

                Using CNX As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    Dim QRY As String = oLI_COMPRAS_FACTURAS.SQL & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND REGISTRO = " & .PARAMETRO_REGISTRO

                    Using DA As New SqlClient.SqlDataAdapter(QRY, CNX)
                        Dim DT As New DataTable
                        DA.Fill(DT)

                        dtFACTURAS.ImportRow(DT.Rows(0))
                        bsFACTURAS.Position = bsFACTURAS.Find("REGISTRO", .PARAMETRO_REGISTRO)

                        TOTALIZA()
                    End Using

                End Using
            End If

            .Dispose()
        End With
    End Sub

    Private Sub ModificarToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripMenuItem2.Click
        ModificarToolStripButton1_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Sums importe_total over every row of dtFACTURAS, including rows hidden by the text filter
    ''' and annulled ones. The row counter, by contrast, shows only the rows the grid currently
    ''' displays.
    ''' </summary>
    Private Sub TOTALIZA()
        Dim ACUMULADOR As Decimal
        ACUMULADOR = 0

        For Each DR As DataRow In dtFACTURAS.Rows
            ACUMULADOR += DR("importe_total")
        Next

        ' The pattern adds group separators and two decimals; 1234567.5 prints as 1,234,567.50
        ' with the current culture's separators.
        TotalToolStripStatusLabel2.Text = Format(ACUMULADOR, "###,###,##0.00")
        RegistrosToolStripStatusLabel.Text = dg.Rows.Count.ToString
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Close()
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        cmdSalir_Click(sender, e)
    End Sub

    Private Sub ElMesPasadoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElMesPasadoToolStripMenuItem1.Click
        txtBuscar.Text = ""

        Me.dtFACTURAS.Rows.Clear()

        'Leemos las facturas
        Using CNX As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CNX.Open()

            ' Month − 1 in January rolls back to December of last year, and day 0 of this month is
            ' the last day of the previous one. In March of a leap year the range is February 1
            ' through February 29.
            Dim QRY As String = oLI_COMPRAS_FACTURAS.SQL & " WHERE LI_COMPRAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_COMPRAS_FACTURAS.FECHA_CONTABLE >= '" & Format(DateSerial(Date.Today.Year, Date.Today.Month - 1, 1), "yyyyMMdd") & "' AND LI_COMPRAS_FACTURAS.FECHA_CONTABLE <= '" & Format(DateSerial(Date.Today.Year, Date.Today.Month, 0), "yyyyMMdd") & "'"
            Using DA As New SqlDataAdapter(QRY, CNX)
                dtFACTURAS.Rows.Clear()
                DA.Fill(dtFACTURAS)
                TOTALIZA()

                If Me.dg.Rows.Count = 0 Then
                    MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
            End Using
        End Using
    End Sub

    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        ' Marking the key handled stops the grid's own Insert handling and runs the new-invoice
        ' action instead.
        If e.KeyCode = Keys.Insert Then
            e.Handled = True
            NuevoFEToolStripMenuItem2_Click(sender, e)
        End If
    End Sub

    Private Sub AnularToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub RevertirAnularToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ImportarArchivoExcelToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Needs only edit permission and a current row; unlike edit and delete, it does not check the
    ''' period or the demo limit.
    ''' </summary>
    Private Sub AnularToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnularToolStripMenuItem.Click
        If MODIFICAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "FACTURAS DE COMPRA") = False Then
            Exit Sub
        End If

        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un comprobante.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim REGISTRO As Integer = dg.CurrentRow.Cells("dgcRegistro").Value

        ' Reads the annulled flag from the database rather than the grid, so a stale grid cell
        ' cannot cause a double annulment.
        If oLI_COMPRAS_FACTURAS.SELECT_ANULADO(REGISTRO) = True Then
            MessageBox.Show("La factura ya había sido anulada.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea anular el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        oLI_COMPRAS_FACTURAS.UPDATE_ANULAR(REGISTRO)
        ' Only the grid cell is updated after the database write; the row is not re-read.
        dg.CurrentRow.Cells("dgcAnulado").Value = True
        TOTALIZA()
        MessageBox.Show("El registro ha sido anulado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub RevertirAnularToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RevertirAnularToolStripMenuItem.Click
        If MODIFICAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "FACTURAS DE COMPRA") = False Then Exit Sub

        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un comprobante.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim REGISTRO As Integer = dg.CurrentRow.Cells("dgcRegistro").Value

        ' Mirrors the annul action: reverting is refused unless the database shows the record as
        ' annulled.
        If oLI_COMPRAS_FACTURAS.SELECT_ANULADO(REGISTRO) = False Then
            MessageBox.Show("El comprobante no estaba anulado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea revertir la anulación del registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        oLI_COMPRAS_FACTURAS.UPDATE_REVERTIR_ANULAR(REGISTRO)
        dg.CurrentRow.Cells("dgcAnulado").Value = False
        TOTALIZA()
        MessageBox.Show("La anulación ha sido revertida.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        ' Escapes the LIKE wildcards and brackets by wrapping each in brackets, and doubles single
        ' quotes. Typing 50% gives TEXTO_BUSCAR LIKE '%50[%]%', so the percent sign is matched
        ' literally.
        Dim SQL As String = "TEXTO_BUSCAR LIKE '%" & System.Text.RegularExpressions.Regex.Replace(txtBuscar.Text, "[\[\]\*%]", "[$0]").Replace("'", "''") & "%'"

        ' Filtering happens in the binding source over already loaded rows; no query is sent to
        ' the server.
        Me.bsFACTURAS.Filter = SQL

    End Sub

    Private Sub txtBuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBuscar.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub


    ''' <summary>
    ''' Asks for one accounting date and writes it to every selected record in one transaction. It
    ''' then replaces those rows in the table with fresh copies read from the database.
    ''' </summary>
    Private Sub FechaContableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FechaContableToolStripMenuItem.Click
        If MODIFICAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "FACTURAS DE COMPRA") = False Then Exit Sub

        Dim FECHA_CONTABLE As Date
        With frmMovimientos_compras_factuas_fecha_contable
            .ShowDialog()
            If .CANCELADO = False Then
                FECHA_CONTABLE = Date.Parse(.txtFecha_contable.Text)
            Else
                ' Nothing for a Date is its minimum value, which the check below treats as a
                ' cancelled dialog.
                FECHA_CONTABLE = Nothing
            End If
            .Dispose()
        End With
        If FECHA_CONTABLE = Nothing Then
            Exit Sub
        End If

        If dg.SelectedRows.Count = 0 Then
            If dg.CurrentRow Is Nothing Then
                MostrarError("Seleccione un registro.", "MOVIMIENTOS > COMPRAS > COMPROBANTES")
                Exit Sub
            End If
            dg.CurrentCell.Selected = True
        End If

        'Actualizamos la DB y luego la grilla

        Using CNX As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CNX.Open()
            Dim TRN As SqlTransaction = CNX.BeginTransaction

            For I As Integer = 0 To dg.SelectedRows.Count - 1
                Dim REGISTRO As Integer = Me.dg.SelectedRows(I).Cells("dgcRegistro").Value

                oLI_COMPRAS_FACTURAS.UPDATE_FECHA_CONTABLE(TRN, REGISTRO, FECHA_CONTABLE)
            Next

            TRN.Commit()
        End Using

        'Quitamos los registros de la grilla y los volvemos a leer

        For I As Integer = 0 To dg.SelectedRows.Count - 1
            Dim REGISTRO As Integer = Me.dg.SelectedRows(0).Cells("dgcRegistro").Value
            dtFACTURAS.Rows.Remove(CType(dg.SelectedRows(0).DataBoundItem, DataRowView).Row)

            Using DA As New SqlClient.SqlDataAdapter(oLI_COMPRAS_FACTURAS.SQL & " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", CADENA_CONEXION_SQLSERVER)
                DA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                DA.SelectCommand.Parameters.AddWithValue("@REGISTRO", REGISTRO)
                DA.SelectCommand.Parameters.AddWithValue("@FECHA_CONTABLE", FECHA_CONTABLE)
                ' Fill appends the re-read row to dtFACTURAS, and the binding source sort puts it
                ' in order under its new accounting date.
                DA.Fill(dtFACTURAS)
            End Using
        Next

        TOTALIZA()

        MostrarInformacion("Los registros han sido grabados.", "MOVIMIENTOS > COMPRAS > COMPROBANTES")
    End Sub

    Private Sub GuardarVistaUsuarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GuardarCuadriculaUsuarioToolStripMenuItem.Click
        ' Saves the current column layout under the logged-in user's name; the next handler
        ' restores it.
        GuardarVista(dg, NOMBRE_VISTA, USUARIO)
    End Sub

    Private Sub VistaUsuarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CuadriculaUsuarioToolStripMenuItem.Click
        RestablecerVista(dg, NOMBRE_VISTA, USUARIO)
    End Sub

    Private Sub VistaPredeterminadaToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles CuadriculaPredeterminadaToolStripMenuItem2.Click
        ' Restores the layout stored under "DEFAULT" when the form loaded.
        RestablecerVista(dg, NOMBRE_VISTA, "DEFAULT")
    End Sub

End Class
