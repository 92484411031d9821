Imports System.Data.SqlClient
Imports TellaNo
Imports GalteMex


''' <summary>
''' Lists the IVA retentions practiced for REGISTRO_CUIT, keeps them in a DataTable bound to the
''' grid through a BindingSource, and adds, edits and deletes records through
''' oLI_RETENCIONES_PRACTICADAS_IVA, refreshing the status-bar totals with TOTALIZA after each
''' change.
''' </summary>
Public Class frmMovimientos_retenciones_practicadas_iva

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Rows shown in the grid; every load refills this table, inserts and edits import rows into
    ''' it, and TOTALIZA sums it.
    ''' </summary>
    Private dtDATAGRID As New DataTable
    ''' <summary>
    ''' Sits between the table and the grid so sorting and Find can position the current row by
    ''' REGISTRO without reordering the table itself.
    ''' </summary>
    Private bsDATAGRID As New BindingSource

    ''' <summary>
    ''' The grid is filled here, before the form is shown, with the records of the active year and
    ''' month (LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) for REGISTRO_CUIT.
    ''' </summary>
    Sub New()
        InitializeComponent()

        ' The dgcf_alta, dgcf_modi and dgcUsuario columns are shown only when USUARIO belongs to
        ' the SUPERVISORES group; for any other user they are hidden.
        If oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") Then
            Me.dgcf_alta.Visible = True
            Me.dgcf_modi.Visible = True
            Me.dgcUsuario.Visible = True
        Else
            Me.dgcf_alta.Visible = False
            Me.dgcf_modi.Visible = False
            Me.dgcUsuario.Visible = False
        End If

        Using CONEXION As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            CONEXION.Open()
            Dim SQL As String

            ' The WHERE clause is appended to the base SELECT held in
            ' oLI_RETENCIONES_PRACTICADAS_IVA.SQL, so that base text must end before any WHERE;
            ' the ORDER BY matches the sort set on bsDATAGRID below.
            SQL = oLI_RETENCIONES_PRACTICADAS_IVA.SQL & " WHERE LI_RETENCIONES_PRACTICADAS_IVA.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_RETENCIONES_PRACTICADAS_IVA.ANIO = " & LI_ANIO_ACTIVADO & " AND LI_RETENCIONES_PRACTICADAS_IVA.MES = " & LI_MES_ACTIVADO & " ORDER BY LI_RETENCIONES_PRACTICADAS_IVA.FECHA_EMISION_COMPROBANTE, LI_RETENCIONES_PRACTICADAS_IVA.REGISTRO"

            Using da = New SqlDataAdapter(SQL, CONEXION)
                ' Fill appends to whatever rows the table already holds, so clearing first keeps a
                ' reload from doubling the list.
                dtDATAGRID.Rows.Clear()
                da.Fill(dtDATAGRID)
                ' The REGISTROS figure in TOTALIZA is read from dg.Rows, and the grid is not bound
                ' yet at this point; the call at the end of the constructor, after binding, is
                ' what leaves both labels matching the grid.
                TOTALIZA()
            End Using
        End Using

        ' Columns are defined on the grid and map to fields by DataPropertyName; without this the
        ' grid would add a column for every field the query returns.
        dg.AutoGenerateColumns = False
        bsDATAGRID.DataSource = dtDATAGRID
        ' Rows added later with ImportRow land at the end of the table; this sort still shows them
        ' in date and REGISTRO order.
        bsDATAGRID.Sort = "FECHA_EMISION_COMPROBANTE, REGISTRO"
        dg.DataSource = bsDATAGRID
        TOTALIZA()

    End Sub

    ''' <summary>
    ''' Pins the window to the top-left corner and maximizes it.
    ''' </summary>
    Private Sub frmMovimientos_retenciones_iva_sufridas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Add flow: checks the add permission, that a work period is set and still open, then shows
    ''' the entry dialog; on accept it inserts the record in a transaction, reads it back and
    ''' appends it to the grid without reloading the list.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton1.Click
        Dim SQL As String
        Dim REGISTRO As Integer

        ' When AGREGAR returns False the handler leaves without showing anything further.
        If oSeguridad.AGREGAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "RETENCIONES PRACTICADAS DE IVA") = False Then
            Exit Sub
        End If

        ' A year of 0 means no work period has been chosen; only the year is tested here.
        If LI_ANIO_ACTIVADO = 0 Then
            Melrilia_Logger.MostrarError("No ha establecido el período de trabajo.", "MOVIMIENTOS > VENTAS > Nuevo")
            Exit Sub
        End If

        ' Nothing may be added to a period that oLI_PERIODOS reports as closed.
        If oLI_PERIODOS.SELECT_CERRADO(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) Then
            Melrilia_Logger.MostrarError("El período activo está cerrado.", "MOVIMIENTOS > VENTAS > FACTURAS")
            Exit Sub
        End If

        ' The dialog is used through its default instance; disposing it on both the cancel and the
        ' accept path makes the next use build a new form with empty fields.
        With frmLI_Movimientos_retenciones_practicadas_iva_grabar

            .ShowDialog()

            ' CANCELADO False means the dialog accepted its input; the values are then read
            ' straight from its controls before it is disposed.
            If .CANCELADO = True Then
                .Dispose()
                Exit Sub
            Else

                Using CONEXION As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)

                    CONEXION.Open()

                    ' These conversions use the current culture and throw if a field's text does
                    ' not convert, so the dialog must have checked every field before reporting
                    ' CANCELADO = False.
                    Dim FECHA_EMISION_COMPROBANTE As Date = Date.Parse(.txtFecha_emison_comprobante.Text)
                    Dim CODIGO_COMPROBANTE As Short = Short.Parse(.txtCodigo_comprobante.Text)
                    Dim NUMERO_COMPROBANTE As String = .txtNumero_comprobante.Text
                    Dim IMPORTE_COMPROBANTE As Decimal = Decimal.Parse(.txtImporte_comprobante.Text)
                    Dim CODIGO_REGIMEN As Short = Short.Parse(.txtCodigo_regimen.Text)
                    Dim BASE_CALCULO As Decimal = Decimal.Parse(.txtBase_calculo.Text)
                    Dim FECHA_EMISION_RETENCION As Date = Date.Parse(.txtFecha_emision_retencion.Text)
                    Dim CODIGO_CONDICION As Short = Short.Parse(.txtCodigo_condicion.Text)
                    Dim IMPORTE_RETENCION As Decimal = Decimal.Parse(.txtImporte_retencion.Text)
                    Dim PORCENTAJE_EXCLUSION As Decimal = Decimal.Parse(.txtPorcentaje_exclusion.Text)
                    Dim FECHA_BOLETIN As Date = Date.Parse(.txtFecha_boletin.Text)
                    ' SelectedValue is an Object converted to Short implicitly, so the combo's
                    ' value member has to hold a number.
                    Dim TIPO_DOCUMENTO As Short = .txtTipo_documento.SelectedValue
                    Dim NUMERO_DOCUMENTO As String = .txtNumero_documento.Text
                    Dim NUMERO_CERTIFICADO_ORIGINAL As String = .txtNumero_certificado_original.Text

                    Dim TRANSACCION As SqlTransaction
                    ' If INSERT throws, Commit is never reached and disposing the connection at
                    ' End Using rolls back the open transaction.
                    TRANSACCION = CONEXION.BeginTransaction()
                    ' Retention type is fixed to TIPO_RETENCION.IMPORTE and the receipt flag to
                    ' EMISION_DE_RECIBO.SIN_RECIBO; only the dialog fields vary. INSERT returns
                    ' the new REGISTRO, used below to read the row back.
                    REGISTRO = oLI_RETENCIONES_PRACTICADAS_IVA.INSERT(TRANSACCION, LI_ANIO_ACTIVADO, LI_MES_ACTIVADO, CODIGO_COMPROBANTE, FECHA_EMISION_COMPROBANTE, NUMERO_COMPROBANTE, IMPORTE_COMPROBANTE, CODIGO_REGIMEN, TIPO_RETENCION.IMPORTE, BASE_CALCULO, FECHA_EMISION_RETENCION, CODIGO_CONDICION, EMISION_DE_RECIBO.SIN_RECIBO, IMPORTE_RETENCION, PORCENTAJE_EXCLUSION, FECHA_BOLETIN, TIPO_DOCUMENTO, NUMERO_DOCUMENTO, NUMERO_CERTIFICADO_ORIGINAL)
                    TRANSACCION.Commit()

                End Using

                ' This connection is never opened explicitly; SqlDataAdapter.Fill opens and closes
                ' it itself.
                Using CONEXION As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)

                    ' Reading the row back through the same base SELECT gives it the same columns
                    ' as dtDATAGRID, which ImportRow relies on to copy values by column name.
                    SQL = oLI_RETENCIONES_PRACTICADAS_IVA.SQL & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND REGISTRO = " & REGISTRO

                    Using da = New SqlDataAdapter(SQL, CONEXION)

                        Dim dtODBC As New DataTable

                        da.Fill(dtODBC)

                        ' Rows(0) assumes the read-back found the new record; ImportRow copies it
                        ' into the grid's table instead of refilling the whole list.
                        dtDATAGRID.ImportRow(dtODBC.Rows(0))

                        ' Find returns the position of the matching REGISTRO within the sorted
                        ' view, or -1 if absent, so the new row becomes current wherever the sort
                        ' placed it.
                        bsDATAGRID.Position = bsDATAGRID.Find("REGISTRO", REGISTRO)

                        TOTALIZA()

                    End Using

                End Using

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Reloads the active period as the constructor does; the ORDER BY here names FECHA, while the
    ''' order the user sees still comes from bsDATAGRID.Sort.
    ''' </summary>
    Private Sub PeriodoActivoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PeriodoActivoToolStripMenuItem1.Click
        Dim SQL As String

        Using CONEXION As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            CONEXION.Open()

            SQL = oLI_RETENCIONES_PRACTICADAS_IVA.SQL & " WHERE LI_RETENCIONES_PRACTICADAS_IVA.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_RETENCIONES_PRACTICADAS_IVA.ANIO = " & LI_ANIO_ACTIVADO & " AND LI_RETENCIONES_PRACTICADAS_IVA.MES = " & LI_MES_ACTIVADO & " ORDER BY LI_RETENCIONES_PRACTICADAS_IVA.FECHA, LI_RETENCIONES_PRACTICADAS_IVA.REGISTRO"
            Using da = New SqlDataAdapter(SQL, CONEXION)
                dtDATAGRID.Rows.Clear()
                da.Fill(dtDATAGRID)
                TOTALIZA()
                ' The grid is bound to the refilled table, so its row count is the number of
                ' records found; with zero the empty grid stays and only a notice is shown.
                If dg.Rows.Count = 0 Then
                    MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End Using
        End Using
        TOTALIZA()
    End Sub

    ''' <summary>
    ''' Loads the rows of REGISTRO_CUIT whose FECHA is today; the yyyyMMdd text form is read as a
    ''' date by SQL Server regardless of its language setting.
    ''' </summary>
    Private Sub FiltroHoyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SQL As String

        Using CONEXION As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            CONEXION.Open()

            SQL = oLI_COMPRAS_FACTURAS.SQL & " WHERE LI_RETENCIONES_PRACTICADAS_IVA.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND FECHA = '" & Format(Date.Today, "yyyyMMdd") & "' ORDER BY LI_RETENCIONES_PRACTICADAS_IVA.FECHA, LI_RETENCIONES_PRACTICADAS_IVA.REGISTRO"
            Using da = New SqlDataAdapter(SQL, CONEXION)
                dtDATAGRID.Rows.Clear()
                da.Fill(dtDATAGRID)
                TOTALIZA()
                If dg.Rows.Count = 0 Then
                    MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Current week from Sunday to Saturday: DayOfWeek is 0 on Sunday, so on Wednesday the 15th (3)
    ''' the range is the 12th to the 18th; on Tuesday the 2nd (2) the start is day 0, which
    ''' DateSerial rolls back to the last day of the previous month.
    ''' </summary>
    Private Sub FiltroEstaSemanaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SQL As String

        dtDATAGRID.Rows.Clear()

        Using CONEXION As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            CONEXION.Open()

            SQL = oLI_COMPRAS_FACTURAS.SQL & " WHERE LI_RETENCIONES_PRACTICADAS_IVA.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND FECHA >= '" & Format(DateSerial(Date.Today.Year, Date.Today.Month, Date.Today.Day - Date.Today.DayOfWeek), "yyyyMMdd") & "' AND FECHA <= '" & Format(DateSerial(Date.Today.Year, Date.Today.Month, Date.Today.Day - Date.Today.DayOfWeek + 6), "yyyyMMdd") & "' ORDER BY LI_RETENCIONES_PRACTICADAS_IVA.FECHA, LI_RETENCIONES_PRACTICADAS_IVA.REGISTRO"

            Using da = New SqlDataAdapter(SQL, CONEXION)
                dtDATAGRID.Rows.Clear()
                da.Fill(dtDATAGRID)
                TOTALIZA()
                If dg.Rows.Count = 0 Then
                    MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Current month: DateSerial(year, month + 1, 0) is the day before the 1st of next month, so a
    ''' leap-year February ends on the 29th and December (month 13) rolls to the 31st of the same
    ''' year.
    ''' </summary>
    Private Sub FiltroEsteMesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SQL As String

        dtDATAGRID.Rows.Clear()

        Using CONEXION As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            CONEXION.Open()

            ' No ORDER BY here; the displayed order comes from the sort on bsDATAGRID.
            SQL = oLI_COMPRAS_FACTURAS.SQL & " WHERE LI_RETENCIONES_PRACTICADAS_IVA.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_RETENCIONES_PRACTICADAS_IVA.FECHA >= '" & Format(DateSerial(Date.Today.Year, Date.Today.Month, 1), "yyyyMMdd") & "' AND LI_RETENCIONES_PRACTICADAS_IVA.FECHA <= '" & Format(DateSerial(Date.Today.Year, Date.Today.Month + 1, 0), "yyyyMMdd") & "'"

            Using da = New SqlDataAdapter(SQL, CONEXION)
                dtDATAGRID.Rows.Clear()
                da.Fill(dtDATAGRID)
                TOTALIZA()
                If dg.Rows.Count = 0 Then
                    MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Whole current calendar year, 1 January through 31 December inclusive.
    ''' </summary>
    Private Sub FiltroEsteAñoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SQL As String

        dtDATAGRID.Rows.Clear()

        Using CONEXION As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            CONEXION.Open()

            SQL = oLI_COMPRAS_FACTURAS.SQL & " WHERE LI_RETENCIONES_PRACTICADAS_IVA.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND FECHA >= '" & Format(DateSerial(Date.Today.Year, 1, 1), "yyyyMMdd") & "' AND FECHA <= '" & Format(DateSerial(Date.Today.Year, 12, 31), "yyyyMMdd") & "' ORDER BY LI_RETENCIONES_PRACTICADAS_IVA.FECHA, LI_RETENCIONES_PRACTICADAS_IVA.REGISTRO"

            Using da = New SqlDataAdapter(SQL, CONEXION)

                dtDATAGRID.Rows.Clear()

                da.Fill(dtDATAGRID)
                TOTALIZA()
                If dg.Rows.Count = 0 Then
                    MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' frmLI_Buscar_compras_factura1 supplies SQL_WHERE, which is appended after an AND, so it must
    ''' be a complete condition without a leading WHERE or AND.
    ''' </summary>
    Private Sub EstablecerFiltroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarParametrizadoToolStripMenuItem.Click

        With frmLI_Buscar_compras_factura1
            .ShowDialog()
            If .CANCELADO = False Then
                dtDATAGRID.Rows.Clear()
                Using CONEXION As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                    CONEXION.Open()
                    Dim SQL As String

                    SQL = oLI_RETENCIONES_PRACTICADAS_IVA.SQL & " WHERE LI_RETENCIONES_PRACTICADAS_IVA.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & .SQL_WHERE
                    Using da = New SqlDataAdapter(SQL, CONEXION)
                        dtDATAGRID.Rows.Clear()
                        da.Fill(dtDATAGRID)
                        TOTALIZA()
                        If dg.Rows.Count = 0 Then
                            MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End Using
                End Using
            End If
            ' Disposed whether or not the search was accepted, so the next search opens a fresh
            ' dialog.
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' The menu item delegates to the toolbar handler so both run the same permission and period
    ''' checks.
    ''' </summary>
    Private Sub NuevoFEToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoFEToolStripMenuItem2.Click
        NuevoToolStripButton_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Delegates to the toolbar delete handler so both paths share its checks and confirmation.
    ''' </summary>
    Private Sub BorrarToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripMenuItem2.Click
        BorrarToolStripButton1_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Delete flow: after permission and period checks and a confirmation, deletes the selected
    ''' records in one transaction, removing each from the grid as it goes.
    ''' </summary>
    Private Sub BorrarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton1.Click
        Dim REGISTRO As Integer
        Dim i As Integer
        Dim BORRADOS As Integer

        If oSeguridad.BORRAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "RETENCIONES PRACTICADAS DE IVA") = False Then
            Exit Sub
        End If

        If LI_ANIO_ACTIVADO = 0 Then
            Melrilia_Logger.MostrarError("No ha establecido el período de trabajo.", "MOVIMIENTOS > VENTAS > Nuevo")
            Exit Sub
        End If

        If oLI_PERIODOS.SELECT_CERRADO(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) Then
            Melrilia_Logger.MostrarError("El período activo está cerrado.", "MOVIMIENTOS > VENTAS > FACTURAS")
            Exit Sub
        End If

        ' Neither a current row nor a selection leaves nothing to delete.
        If dg.CurrentRow Is Nothing And dg.SelectedRows.Count = 0 Then
            Melrilia_Logger.MostrarError("Seleccione uno o más comprobantes.", "Borrar comprobante en Comprobantes de compra.")
            Exit Sub
        End If

        ' With no explicit selection the current row is selected, so the count in the prompt and
        ' the loop below both see one row.
        If dg.SelectedRows.Count = 0 Then
            dg.CurrentRow.Selected = True
        End If

        ' Button2, No, is the default, so pressing Enter does not delete.
        If MessageBox.Show("Está seguro que desea borrar " & dg.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        ' BORRADOS counts rows actually deleted, which decides the closing message.
        BORRADOS = 0
        Using CONEXION As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            'abro conexion 
            CONEXION.Open()
            'inicio una transaccion
            Dim TRANSACCION As SqlTransaction
            TRANSACCION = CONEXION.BeginTransaction()

            ' The upper bound is fixed when the loop starts; each pass reads SelectedRows(0) and
            ' then removes that row, so index 0 always names the next pending row. Three selected
            ' rows give three passes, each taking the first remaining one.
            For i = 0 To dg.SelectedRows.Count - 1
                REGISTRO = dg.SelectedRows(0).Cells("dgcRegistro").Value
                ' A row whose period differs from LI_PERIODO_ACTIVO() stops the loop; rows deleted
                ' before it in this pass are still committed below.
                If oLI_RETENCIONES_PRACTICADAS_IVA.SELECT_PERIODO(REGISTRO) <> LI_PERIODO_ACTIVO() Then
                    Melrilia_Logger.MostrarError("El registro no corresponde al perído activo.", "MOVIMIENTOS > COMPRAS > FACTURAS")
                    Exit For
                Else
                    ' The grid row is removed right after its DELETE, which through the binding
                    ' marks the matching DataRow as Deleted.
                    oLI_RETENCIONES_PRACTICADAS_IVA.DELETE(TRANSACCION, REGISTRO)
                    dg.Rows.Remove(dg.SelectedRows(0))
                    BORRADOS = BORRADOS + 1
                End If
            Next
            TRANSACCION.Commit()
        End Using


        ' Rows marked Deleted would make TOTALIZA's read of IMPORTE_RETENCION throw; AcceptChanges
        ' drops them from the table first.
        dtDATAGRID.AcceptChanges()

        TOTALIZA()

        If BORRADOS > 0 Then
            MessageBox.Show(BORRADOS & " registros ha sido borrados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Melrilia_Logger.MostrarError("No se han borrado registros.", "MOVIMIENTOS > RETENCIONES PRACTICADAS IVA")
        End If
    End Sub

    ''' <summary>
    ''' Edit flow: same permission and period checks as adding, then opens the entry dialog on the
    ''' current row's REGISTRO; on accept it updates in a transaction and replaces the grid row with
    ''' a fresh read of the record.
    ''' </summary>
    Private Sub ModificarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton1.Click
        Dim SQL As String
        Dim REGISTRO As Integer

        If oSeguridad.MODIFICAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "RETENCIONES PRACTICADAS DE IVA") = False Then
            Exit Sub
        End If

        If LI_ANIO_ACTIVADO = 0 Then
            Melrilia_Logger.MostrarError("No ha establecido el período de trabajo.", "MOVIMIENTOS > VENTAS > Nuevo")
            Exit Sub
        End If

        If oLI_PERIODOS.SELECT_CERRADO(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) Then
            Melrilia_Logger.MostrarError("El período activo está cerrado.", "MOVIMIENTOS > VENTAS > FACTURAS")
            Exit Sub
        End If


        ' Only the current row is edited; any other selected rows are ignored.
        If IsNothing(dg.CurrentRow) Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The dgcRegistro cell holds the record key as an Object, converted to Integer implicitly.
        REGISTRO = dg.CurrentRow.Cells("dgcRegistro").Value

        With frmLI_Movimientos_retenciones_practicadas_iva_grabar

            ' PARAMETRO_REGISTRO tells the dialog which record to load, and is read back below to
            ' fetch the updated row.
            .PARAMETRO_REGISTRO = REGISTRO

            .ShowDialog()

            If .CANCELADO = True Then
                .Dispose()
                Exit Sub
            Else

                Using CONEXION As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)

                    CONEXION.Open()

                    Dim FECHA_EMISION_COMPROBANTE As Date = Date.Parse(.txtFecha_emison_comprobante.Text)
                    Dim CODIGO_COMPROBANTE As Short = Short.Parse(.txtCodigo_comprobante.Text)
                    Dim NUMERO_COMPROBANTE As String = .txtNumero_comprobante.Text
                    Dim IMPORTE_COMPROBANTE As Decimal = Decimal.Parse(.txtImporte_comprobante.Text)
                    Dim CODIGO_REGIMEN As Short = Short.Parse(.txtCodigo_regimen.Text)
                    Dim BASE_CALCULO As Decimal = Decimal.Parse(.txtBase_calculo.Text)
                    Dim FECHA_EMISION_RETENCION As Date = Date.Parse(.txtFecha_emision_retencion.Text)
                    Dim CODIGO_CONDICION As Short = Short.Parse(.txtCodigo_condicion.Text)
                    Dim IMPORTE_RETENCION As Decimal = Decimal.Parse(.txtImporte_retencion.Text)
                    Dim PORCENTAJE_EXCLUSION As Decimal = Decimal.Parse(.txtPorcentaje_exclusion.Text)
                    Dim FECHA_BOLTIN As Date = Date.Parse(.txtFecha_boletin.Text)
                    Dim TIPO_DOCUMENTO As Short = .txtTipo_documento.SelectedValue
                    Dim NUMERO_DOCUMENTO As String = .txtNumero_documento.Text
                    Dim NUMERO_CERTIFICADO_ORIGINAL As String = .txtNumero_certificado_original.Text

                    Dim TRANSACCION As SqlTransaction
                    TRANSACCION = CONEXION.BeginTransaction()
                    ' Same fixed retention type and receipt flag as on insert; the read-back below
                    ' keys on .PARAMETRO_REGISTRO rather than on UPDATE's return value.
                    REGISTRO = oLI_RETENCIONES_PRACTICADAS_IVA.UPDATE(TRANSACCION, REGISTRO, LI_ANIO_ACTIVADO, LI_MES_ACTIVADO, CODIGO_COMPROBANTE, FECHA_EMISION_COMPROBANTE, NUMERO_COMPROBANTE, IMPORTE_COMPROBANTE, CODIGO_REGIMEN, TIPO_RETENCION.IMPORTE, BASE_CALCULO, FECHA_EMISION_RETENCION, CODIGO_CONDICION, EMISION_DE_RECIBO.SIN_RECIBO, IMPORTE_RETENCION, PORCENTAJE_EXCLUSION, FECHA_BOLTIN, TIPO_DOCUMENTO, NUMERO_DOCUMENTO, NUMERO_CERTIFICADO_ORIGINAL)
                    TRANSACCION.Commit()
                End Using

                ' Removing the old row before importing the refreshed one keeps the record from
                ' appearing twice; AcceptChanges then drops the Deleted row so TOTALIZA can
                ' iterate the table.
                dg.Rows.Remove(dg.CurrentRow)


                dtDATAGRID.AcceptChanges()

                Using CONEXION As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)

                    SQL = oLI_RETENCIONES_PRACTICADAS_IVA.SQL & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND REGISTRO = " & .PARAMETRO_REGISTRO

                    Using da = New SqlDataAdapter(SQL, CONEXION)

                        Dim dtODBC As New DataTable

                        da.Fill(dtODBC)

                        dtDATAGRID.ImportRow(dtODBC.Rows(0))

                        ' Makes the edited row current again wherever the sort now places it.
                        bsDATAGRID.Position = bsDATAGRID.Find("REGISTRO", .PARAMETRO_REGISTRO)

                        TOTALIZA()

                    End Using

                End Using

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
            .Dispose()
        End With

    End Sub

    Private Sub ModificarToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripMenuItem2.Click
        ModificarToolStripButton1_Click(sender, e)
    End Sub


    ''' <summary>
    ''' Sums IMPORTE_RETENCION over every row of dtDATAGRID and shows it with the grid's row count
    ''' in the status bar; CDec throws on DBNull, so every row needs an amount. Rows of 1500.5 and
    ''' 250 give "TOTAL: $ 1,750.50", separators following the current culture.
    ''' </summary>
    Private Sub TOTALIZA()
        Dim TOTAL As Decimal = 0
        For Each r As DataRow In dtDATAGRID.Rows
            TOTAL = TOTAL + CDec(r.Item("IMPORTE_RETENCION"))
        Next
        TotalToolStripStatusLabel2.Text = "TOTAL: $ " & Format(TOTAL, "###,###,##0.00")
        ' The count is taken from the grid, not the table, so it matches what is displayed once
        ' the grid is bound.
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count.ToString()
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Toolbar exit reuses the button handler, which closes the form.
    ''' </summary>
    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        cmdSalir_Click(sender, e)
    End Sub

End Class
