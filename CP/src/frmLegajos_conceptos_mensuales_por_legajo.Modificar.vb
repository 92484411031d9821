' Deletes and bulk-edits the per-period records of the concept whose code is in txtCodigo, for
' PARAMETRO_LEGAJO, across the form's grids. Each grid is backed by a DataTable and paired with a
' table object that exposes SQL, UPDATE or DELETE. BorrarValido removes the selected Valido
' periods one DELETE at a time, then restores the cursor, the tab caption and the totals. The five
' Modificar methods share one flow: they require a selection, open a modal dialog showing the
' selected period range, and on acceptance write the single entered value to every selected period
' inside one SQL transaction. Each updated record is re-read inside that transaction, and only
' after Commit are the grid rows removed, the re-read rows imported and the tab totals recomputed.
Imports GalteMex
Imports System.Collections.Generic

Partial Public Class frmLegajos_conceptos_mensuales_por_legajo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each DELETE is called without a transaction argument, unlike the Modificar methods. If one
    ''' call throws, the loop stops and the catch reports the error, while grid rows already removed
    ''' in earlier iterations stay removed.
    ''' </summary>
    Private Sub BorrarValido()

        ' An empty selection stops here, before the confirmation prompt and before pos is read.
        If dgValido.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Button2 makes No the default, so pressing Enter cancels the deletion. The prompt shows
        ' the selection size, e.g. "3 registros".
        If MessageBox.Show("Está seguro que desea eliminar " + CStr(dgValido.SelectedRows.Count) + " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        ' The cursor index is saved before any row disappears so that it can be restored near the
        ' same place afterwards.
        Dim pos As Integer = dgValido.CurrentRow.Index

        Try

            For Each dr As DataGridViewRow In dgValido.SelectedRows

                ' GetAnioPeriodo and GetMesPeriodo split the period cell text into a year and a
                ' month. Together with the legajo and the code, these identify the record to
                ' delete.
                oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO.DELETE(PARAMETRO_LEGAJO, GetAnioPeriodo(dr.Cells("dgcPeriodoValido").Value.ToString), GetMesPeriodo(dr.Cells("dgcPeriodoValido").Value.ToString), _
                                         Integer.Parse(txtCodigo.Text))

                ' A grid row is removed only after its DELETE returned, so the grid shrinks in
                ' step with the calls that succeeded.
                dgValido.Rows.Remove(dr)

            Next

            ' AcceptChanges detaches any dtValido rows left in the Deleted state, so the
            ' Rows.Count used for the caption counts only the rows that remain.
            dtValido.AcceptChanges()

            ' Suppose pos was 1 and three rows remain. Index 1 still exists, so the cursor lands
            ' on the row that followed the deleted one. If pos was 4 and three rows remain
            ' (indexes 0 to 2), the cursor goes to the last row, index 2. If no rows remain, the
            ' cursor is left alone.
            If (dgValido.Rows.Count - 1) >= pos Then
                dgValido.CurrentCell = dgValido.Rows(pos).Cells(0)
            ElseIf dgValido.Rows.Count > 0 Then
                dgValido.CurrentCell = dgValido.Rows(dgValido.Rows.Count - 1).Cells(0)
            End If

            If dtValido.Rows.Count > 0 Then
                ' With five remaining rows the tab reads "Valido (5)". An empty table falls back
                ' to the plain caption.
                tc.TabPages("TabPageValido").Text = "Valido (" + CStr(dtValido.Rows.Count) + ")"
            Else
                tc.TabPages("TabPageValido").Text = "Valido"
            End If

            ' Both the tab totals and the bar totals are recomputed only after the rows are gone.
            TotalizaSolapaValido()
            TotalizaBarraValido()

            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' This path is reached on the first DELETE or grid error. Rows handled before that
            ' point are not restored.
            MessageBox.Show("Error al intentar eliminar el registro." + vbCrLf + vbCrLf + ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Applies one importe, entered once, to every selected period row of dgImporte.
    ''' </summary>
    Private Sub ModificarImporte()

        ' The fields below index SelectedRows, which needs at least one selected row, so both a
        ' current row and a selection are required.
        If IsNothing(dgImporte.CurrentRow) OrElse dgImporte.SelectedRows.Count = 0 Then
            ' This message is shown for both a missing current row and an empty selection.
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The dialog is used through its form-name default instance. It is configured here, shown
        ' modally, and disposed at the end of the With block.
        With frmLegajosConceptosMensualesPorLegajoImporte
            .PARAMETRO_LEGAJO = PARAMETRO_LEGAJO
            .CODIGO = Integer.Parse(txtCodigo.Text)
            ' Desde takes the period of the last entry in SelectedRows and Hasta the period of the
            ' first. Both boxes are then disabled, so the range is display-only. The update loop
            ' works from the selected grid rows, not from this range.
            .txtDesde.Text = dgImporte.SelectedRows(dgImporte.SelectedRows.Count - 1).Cells("dgcPeriodoImporte").Value.ToString
            .txtHasta.Text = dgImporte.SelectedRows(0).Cells("dgcPeriodoImporte").Value.ToString
            ' The value starts at zero, shown as "0.00" with the current culture's separators.
            .txtImporte.Text = Format(0, "#,##0.00")
            .txtComentarios.Text = ""
            .txtDesde.Enabled = False
            .txtHasta.Enabled = False
            ' ShowDialog blocks until the dialog closes. The dialog reports acceptance by leaving
            ' CANCELADO False.
            .ShowDialog()
            If .CANCELADO = False Then

                Dim desdeAnio As Int16 = GetAnioPeriodo(.txtDesde.Text)
                Dim desdeMes As Int16 = GetMesPeriodo(.txtDesde.Text)
                Dim hastaAnio As Int16 = GetAnioPeriodo(.txtHasta.Text)
                Dim hastaMes As Int16 = GetMesPeriodo(.txtHasta.Text)
                ' DateDiff counts whole month boundaries between the first days of the two
                ' periods. For example, month 11 of one year to month 2 of the next gives 3, plus
                ' 1 is 4 periods.
                Dim cantidadPeriodos As Int32 = DateDiff(DateInterval.Month, DateSerial(desdeAnio, desdeMes, 1), DateSerial(hastaAnio, hastaMes, 1)) + 1

                Try
                ' The connection is owned by this Using. If anything throws before Commit,
                ' disposing the connection with its transaction still open rolls the transaction
                ' back, so no selected period keeps the new value.
                Using oAccesoDatosTransacc As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    oAccesoDatosTransacc.Open()

                    ' One local transaction covers every UPDATE and every re-read in the loop, so
                    ' they succeed or fail together.
                    Dim oTransaccion As SqlClient.SqlTransaction = oAccesoDatosTransacc.BeginTransaction()

                    ' These two lists hold the UI changes until the database work has committed.
                    Dim filasGrilla As New List(Of DataGridViewRow)
                    Dim filasGuardadas As New List(Of DataRow)

                    For Each dr As DataGridViewRow In dgImporte.SelectedRows

                        Dim periodoAnio As Int16 = GetAnioPeriodo(dr.Cells("dgcPeriodoImporte").Value.ToString)
                        Dim periodoMes As Int16 = GetMesPeriodo(dr.Cells("dgcPeriodoImporte").Value.ToString)

                        ' Decimal.Parse uses the current culture and its default style accepts
                        ' group separators. For example, "1,234.50" becomes 1234.50 where the
                        ' comma is the group separator. Text that is not numeric throws here,
                        ' before anything commits.
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE.UPDATE(oTransaccion, _
                                                                                                PARAMETRO_LEGAJO, _
                                                                                                periodoAnio, _
                                                                                                periodoMes, _
                                                                                                Integer.Parse(txtCodigo.Text), _
                                                                                                txtDescripcion.Text, _
                                                                                                Decimal.Parse(.txtImporte.Text), _
                                                                                                .txtComentarios.Text)
                        ' The grid row is dropped after Commit, and the row as stored after the
                        ' update is then imported into dtImporte. The table then holds the saved
                        ' values rather than an edited copy.
                        filasGrilla.Add(dr)

                        ' con el siguiente agrego una fila clonada de las modificadas

                        Using daOrigen As New SqlClient.SqlDataAdapter(oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE.SQL + " WHERE REGISTRO_CUIT = " + CStr(REGISTRO_CUIT) + "" + _
                                                                           " AND LEGAJO = " + CStr(PARAMETRO_LEGAJO) + _
                                                                           " AND ANIO = " + CStr(periodoAnio) + _
                                                                           " AND MES = " + CStr(periodoMes) + _
                                                                           " AND CODIGO = " + CStr(Integer.Parse(txtCodigo.Text)), oTransaccion.Connection())
                            ' SqlClient refuses to run a command on a connection with a pending
                            ' local transaction unless the command carries that transaction. This
                            ' line also lets the SELECT see the uncommitted UPDATE.
                            daOrigen.SelectCommand.Transaction = oTransaccion

                            Dim dtOrigen As New DataTable

                            daOrigen.Fill(dtOrigen)

                            ' Only the first matching row is kept. If the filter matches nothing,
                            ' Rows(0) throws, which aborts the loop and leaves the transaction
                            ' uncommitted.
                            filasGuardadas.Add(dtOrigen.Rows(0))

                        End Using

                    Next

                    ' Commit comes before any grid or table change, so an error earlier in the
                    ' block leaves the UI as it was.
                    oTransaccion.Commit()

                    For Each dr As DataGridViewRow In filasGrilla
                        ' Rows are removed from a separate list because removing them while
                        ' iterating SelectedRows would change that collection mid-loop.
                        dgImporte.Rows.Remove(dr)
                    Next
                    For Each fila As DataRow In filasGuardadas
                        ' ImportRow copies values and row state by column name. Rows filled from
                        ' the adapter are Unchanged, so the imported copies do not show up as
                        ' pending changes in dtImporte.
                        dtImporte.ImportRow(fila)
                    Next

                End Using

                ' Totals are recomputed only on the success path, after the table already holds
                ' the stored rows.
                TotalizaSolapaImporte()

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    ' An error raised before Commit leaves both the database and the grid
                    ' unchanged. An error after Commit leaves the committed updates in place.
                    MessageBox.Show("Error al intentar grabar el registro." + vbCrLf + vbCrLf + ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If
            ' Close and Dispose run for both accepted and cancelled dialogs. Disposing the default
            ' instance means the next call gets a freshly built dialog with empty fields.
            .Close()
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Follows the ModificarImporte flow against dgCantidad, dtCantidad, the cantidad table object
    ''' and its own dialog.
    ''' </summary>
    Private Sub ModificarCantidad()

        If IsNothing(dgCantidad.CurrentRow) OrElse dgCantidad.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        With frmLegajosConceptosMensualesPorLegajoCantidad
            .PARAMETRO_LEGAJO = PARAMETRO_LEGAJO
            .CODIGO = Integer.Parse(txtCodigo.Text)
            ' The display range again runs from the last SelectedRows entry (desde) to the first
            ' (hasta). With a single selected row, both boxes show the same period.
            .txtDesde.Text = dgCantidad.SelectedRows(dgCantidad.SelectedRows.Count - 1).Cells("dgcPeriodoCantidad").Value.ToString
            .txtHasta.Text = dgCantidad.SelectedRows(0).Cells("dgcPeriodoCantidad").Value.ToString
            ' The cantidad always starts at zero rather than at the current row's value.
            .txtCantidad.Text = Format(0, "#,##0.00")
            .txtComentarios.Text = ""
            .txtDesde.Enabled = False
            .txtHasta.Enabled = False
            .ShowDialog()
            If .CANCELADO = False Then

                Dim desdeAnio As Int16 = GetAnioPeriodo(.txtDesde.Text)
                Dim desdeMes As Int16 = GetMesPeriodo(.txtDesde.Text)
                Dim hastaAnio As Int16 = GetAnioPeriodo(.txtHasta.Text)
                Dim hastaMes As Int16 = GetMesPeriodo(.txtHasta.Text)
                ' Selecting the first and sixth month of the same year gives DateDiff 5, plus 1 is
                ' 6 periods.
                Dim cantidadPeriodos As Int32 = DateDiff(DateInterval.Month, DateSerial(desdeAnio, desdeMes, 1), DateSerial(hastaAnio, hastaMes, 1)) + 1

                Try
                Using oAccesoDatosTransacc As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    oAccesoDatosTransacc.Open()

                    Dim oTransaccion As SqlClient.SqlTransaction = oAccesoDatosTransacc.BeginTransaction()

                    Dim filasGrilla As New List(Of DataGridViewRow)
                    Dim filasGuardadas As New List(Of DataRow)

                    For Each dr As DataGridViewRow In dgCantidad.SelectedRows

                        Dim periodoAnio As Int16 = GetAnioPeriodo(dr.Cells("dgcPeriodoCantidad").Value.ToString)
                        Dim periodoMes As Int16 = GetMesPeriodo(dr.Cells("dgcPeriodoCantidad").Value.ToString)

                        ' The entered cantidad is parsed once per selected row, and the same value
                        ' and comments are written to each period.
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD.UPDATE(oTransaccion, _
                                                                                                PARAMETRO_LEGAJO, _
                                                                                                periodoAnio, _
                                                                                                periodoMes, _
                                                                                                Integer.Parse(txtCodigo.Text), _
                                                                                                txtDescripcion.Text, _
                                                                                                Decimal.Parse(.txtCantidad.Text), _
                                                                                                .txtComentarios.Text)

                        filasGrilla.Add(dr)

                        ' con el siguiente agrego una fila clonada de las modificadas

                        Using daOrigen As New SqlClient.SqlDataAdapter(oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD.SQL + " WHERE REGISTRO_CUIT = " + CStr(REGISTRO_CUIT) + "" + _
                                                                           " AND LEGAJO = " + CStr(PARAMETRO_LEGAJO) + _
                                                                           " AND ANIO = " + CStr(periodoAnio) + _
                                                                           " AND MES = " + CStr(periodoMes) + _
                                                                           " AND CODIGO = " + CStr(Integer.Parse(txtCodigo.Text)), oTransaccion.Connection())
                            ' The transaction must be assigned, or SqlClient throws because the
                            ' connection has a pending local transaction.
                            daOrigen.SelectCommand.Transaction = oTransaccion

                            Dim dtOrigen As New DataTable

                            daOrigen.Fill(dtOrigen)

                            ' An empty result from the re-read throws here and leaves every
                            ' cantidad update in this dialog uncommitted.
                            filasGuardadas.Add(dtOrigen.Rows(0))

                        End Using

                    Next

                    ' From here on the database holds the new values. Only the grid and table
                    ' refresh below remain.
                    oTransaccion.Commit()

                    For Each dr As DataGridViewRow In filasGrilla
                        dgCantidad.Rows.Remove(dr)
                    Next
                    For Each fila As DataRow In filasGuardadas
                        ' The re-read rows stand in for the removed grid rows in dtCantidad,
                        ' carrying the values exactly as stored.
                        dtCantidad.ImportRow(fila)
                    Next

                End Using

                TotalizaSolapaCantidad()

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    MessageBox.Show("Error al intentar grabar el registro." + vbCrLf + vbCrLf + ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If
            ' The dialog is disposed whatever the outcome, so the next edit starts from a fresh
            ' instance.
            .Close()
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Follows the same transactional flow for precio, using dgPrecio, dtPrecio and the precio
    ''' table object.
    ''' </summary>
    Private Sub ModificarPrecio()

        If IsNothing(dgPrecio.CurrentRow) OrElse dgPrecio.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        With frmLegajosConceptosMensualesPorLegajoPrecio
            .PARAMETRO_LEGAJO = PARAMETRO_LEGAJO
            .CODIGO = Integer.Parse(txtCodigo.Text)
            ' Desde and hasta come from the opposite ends of SelectedRows, and are only displayed
            ' because both boxes are disabled.
            .txtDesde.Text = dgPrecio.SelectedRows(dgPrecio.SelectedRows.Count - 1).Cells("dgcPeriodoPrecio").Value.ToString
            .txtHasta.Text = dgPrecio.SelectedRows(0).Cells("dgcPeriodoPrecio").Value.ToString
            ' The precio starts at zero. The user must enter the new price for every selected
            ' period.
            .txtPrecio.Text = Format(0, "#,##0.00")
            .txtComentarios.Text = ""
            .txtDesde.Enabled = False
            .txtHasta.Enabled = False
            .ShowDialog()
            If .CANCELADO = False Then

                Dim desdeAnio As Int16 = GetAnioPeriodo(.txtDesde.Text)
                Dim desdeMes As Int16 = GetMesPeriodo(.txtDesde.Text)
                Dim hastaAnio As Int16 = GetAnioPeriodo(.txtHasta.Text)
                Dim hastaMes As Int16 = GetMesPeriodo(.txtHasta.Text)
                ' Equal desde and hasta periods give DateDiff 0, plus 1 is a single period.
                Dim cantidadPeriodos As Int32 = DateDiff(DateInterval.Month, DateSerial(desdeAnio, desdeMes, 1), DateSerial(hastaAnio, hastaMes, 1)) + 1

                Try
                Using oAccesoDatosTransacc As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    oAccesoDatosTransacc.Open()

                    Dim oTransaccion As SqlClient.SqlTransaction = oAccesoDatosTransacc.BeginTransaction()

                    Dim filasGrilla As New List(Of DataGridViewRow)
                    Dim filasGuardadas As New List(Of DataRow)

                    For Each dr As DataGridViewRow In dgPrecio.SelectedRows

                        Dim periodoAnio As Int16 = GetAnioPeriodo(dr.Cells("dgcPeriodoPrecio").Value.ToString)
                        Dim periodoMes As Int16 = GetMesPeriodo(dr.Cells("dgcPeriodoPrecio").Value.ToString)


                        ' Each selected period is updated inside the shared transaction with the
                        ' same precio, description and comments.
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO.UPDATE(oTransaccion, _
                                                                                                PARAMETRO_LEGAJO, _
                                                                                                periodoAnio, _
                                                                                                periodoMes, _
                                                                                                Integer.Parse(txtCodigo.Text), _
                                                                                                txtDescripcion.Text, _
                                                                                                Decimal.Parse(.txtPrecio.Text), _
                                                                                                .txtComentarios.Text)

                        filasGrilla.Add(dr)

                        ' con el siguiente agrego una fila clonada de las modificadas

                        Using daOrigen As New SqlClient.SqlDataAdapter(oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO.SQL + " WHERE REGISTRO_CUIT = " + CStr(REGISTRO_CUIT) + "" + _
                                                                           " AND LEGAJO = " + CStr(PARAMETRO_LEGAJO) + _
                                                                           " AND ANIO = " + CStr(periodoAnio) + _
                                                                           " AND MES = " + CStr(periodoMes) + _
                                                                           " AND CODIGO = " + CStr(Integer.Parse(txtCodigo.Text)), oTransaccion.Connection())
                            ' Binding the adapter's SELECT to the open transaction lets it read
                            ' the row just updated.
                            daOrigen.SelectCommand.Transaction = oTransaccion

                            Dim dtOrigen As New DataTable

                            daOrigen.Fill(dtOrigen)

                            ' The first row of the re-read becomes the replacement that is
                            ' imported after Commit.
                            filasGuardadas.Add(dtOrigen.Rows(0))

                        End Using

                    Next

                    ' Grid rows are dropped only after this Commit succeeds, keeping the UI
                    ' consistent with the stored data.
                    oTransaccion.Commit()

                    For Each dr As DataGridViewRow In filasGrilla
                        dgPrecio.Rows.Remove(dr)
                    Next
                    For Each fila As DataRow In filasGuardadas
                        ' ImportRow keeps the Unchanged state from Fill, so dtPrecio gains no
                        ' pending edits.
                        dtPrecio.ImportRow(fila)
                    Next

                End Using

                TotalizaSolapaPrecio()

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    MessageBox.Show("Error al intentar grabar el registro." + vbCrLf + vbCrLf + ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If
            ' Cancelled or not, the dialog instance is closed and disposed here.
            .Close()
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Follows the same flow for monto, except that the dialog starts with the current row's monto
    ''' instead of zero.
    ''' </summary>
    Private Sub ModificarMonto()

        If IsNothing(dgMonto.CurrentRow) OrElse dgMonto.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        With frmLegajosConceptosMensualesPorLegajoMonto
            .PARAMETRO_LEGAJO = PARAMETRO_LEGAJO
            .CODIGO = Integer.Parse(txtCodigo.Text)
            .txtDesde.Text = dgMonto.SelectedRows(dgMonto.SelectedRows.Count - 1).Cells("dgcPeriodoMonto").Value.ToString
            .txtHasta.Text = dgMonto.SelectedRows(0).Cells("dgcPeriodoMonto").Value.ToString
            ' Format turns the current row's monto into text such as "1,500.00". The current row
            ' is the grid's cursor row and may differ from the selected rows that the dialog will
            ' change.
            .txtMonto.Text = Format(dgMonto.CurrentRow.Cells("dgcMontoMonto").Value, "#,##0.00")
            .txtComentarios.Text = ""
            .txtDesde.Enabled = False
            .txtHasta.Enabled = False
            .ShowDialog()
            If .CANCELADO = False Then

                Dim desdeAnio As Int16 = GetAnioPeriodo(.txtDesde.Text)
                Dim desdeMes As Int16 = GetMesPeriodo(.txtDesde.Text)
                Dim hastaAnio As Int16 = GetAnioPeriodo(.txtHasta.Text)
                Dim hastaMes As Int16 = GetMesPeriodo(.txtHasta.Text)
                ' With desde and hasta a year apart in the same month, DateDiff gives 12, plus 1
                ' is 13 periods.
                Dim cantidadPeriodos As Int32 = DateDiff(DateInterval.Month, DateSerial(desdeAnio, desdeMes, 1), DateSerial(hastaAnio, hastaMes, 1)) + 1

                Try
                Using oAccesoDatosTransacc As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    oAccesoDatosTransacc.Open()

                    Dim oTransaccion As SqlClient.SqlTransaction = oAccesoDatosTransacc.BeginTransaction()

                    Dim filasGrilla As New List(Of DataGridViewRow)
                    Dim filasGuardadas As New List(Of DataRow)

                    For Each dr As DataGridViewRow In dgMonto.SelectedRows

                        Dim periodoAnio As Int16 = GetAnioPeriodo(dr.Cells("dgcPeriodoMonto").Value.ToString)
                        Dim periodoMes As Int16 = GetMesPeriodo(dr.Cells("dgcPeriodoMonto").Value.ToString)


                        ' The monto parsed from the dialog, pre-filled or edited, is written to
                        ' every selected period in the transaction.
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO.UPDATE(oTransaccion, _
                                                                                                PARAMETRO_LEGAJO, _
                                                                                                periodoAnio, _
                                                                                                periodoMes, _
                                                                                                Integer.Parse(txtCodigo.Text), _
                                                                                                txtDescripcion.Text, _
                                                                                                Decimal.Parse(.txtMonto.Text), _
                                                                                                .txtComentarios.Text)

                        filasGrilla.Add(dr)

                        ' con el siguiente agrego una fila clonada de las modificadas

                        Using daOrigen As New SqlClient.SqlDataAdapter(oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO.SQL + " WHERE REGISTRO_CUIT = " + CStr(REGISTRO_CUIT) + "" + _
                                                                           " AND LEGAJO = " + CStr(PARAMETRO_LEGAJO) + _
                                                                           " AND ANIO = " + CStr(periodoAnio) + _
                                                                           " AND MES = " + CStr(periodoMes) + _
                                                                           " AND CODIGO = " + CStr(Integer.Parse(txtCodigo.Text)), oTransaccion.Connection())
                            ' Without this assignment, Fill would throw, because the connection
                            ' has a pending local transaction.
                            daOrigen.SelectCommand.Transaction = oTransaccion

                            Dim dtOrigen As New DataTable

                            daOrigen.Fill(dtOrigen)

                            ' A key that matches nothing makes Rows(0) throw, so no monto update
                            ' commits.
                            filasGuardadas.Add(dtOrigen.Rows(0))

                        End Using

                    Next

                    ' Commit happens once, after all selected periods have been updated and
                    ' re-read.
                    oTransaccion.Commit()

                    For Each dr As DataGridViewRow In filasGrilla
                        dgMonto.Rows.Remove(dr)
                    Next
                    For Each fila As DataRow In filasGuardadas
                        ' The re-read rows are added to dtMonto with the values as stored.
                        dtMonto.ImportRow(fila)
                    Next

                End Using

                TotalizaSolapaMonto()

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    MessageBox.Show("Error al intentar grabar el registro." + vbCrLf + vbCrLf + ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If
            ' Disposal resets the default instance, so the next call builds a new dialog.
            .Close()
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Follows the same flow for porcentaje, using dgPorcentaje, dtPorcentaje and the porcentaje
    ''' table object.
    ''' </summary>
    Private Sub ModificarPorcentaje()

        If IsNothing(dgPorcentaje.CurrentRow) OrElse dgPorcentaje.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        With frmLegajosConceptosMensualesPorLegajoPorcentaje
            .PARAMETRO_LEGAJO = PARAMETRO_LEGAJO
            .CODIGO = Integer.Parse(txtCodigo.Text)
            .txtDesde.Text = dgPorcentaje.SelectedRows(dgPorcentaje.SelectedRows.Count - 1).Cells("dgcPeriodoPorcentaje").Value.ToString
            .txtHasta.Text = dgPorcentaje.SelectedRows(0).Cells("dgcPeriodoPorcentaje").Value.ToString
            ' The porcentaje starts at zero and is shown with two decimals.
            .txtPorcentaje.Text = Format(0, "#,##0.00")
            .txtComentarios.Text = ""
            .txtDesde.Enabled = False
            .txtHasta.Enabled = False
            .ShowDialog()
            If .CANCELADO = False Then

                Dim desdeAnio As Int16 = GetAnioPeriodo(.txtDesde.Text)
                Dim desdeMes As Int16 = GetMesPeriodo(.txtDesde.Text)
                Dim hastaAnio As Int16 = GetAnioPeriodo(.txtHasta.Text)
                Dim hastaMes As Int16 = GetMesPeriodo(.txtHasta.Text)
                ' For example, month 3 to month 9 of the same year gives DateDiff 6, plus 1 is 7
                ' periods.
                Dim cantidadPeriodos As Int32 = DateDiff(DateInterval.Month, DateSerial(desdeAnio, desdeMes, 1), DateSerial(hastaAnio, hastaMes, 1)) + 1

                Try
                Using oAccesoDatosTransacc As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    oAccesoDatosTransacc.Open()

                    Dim oTransaccion As SqlClient.SqlTransaction = oAccesoDatosTransacc.BeginTransaction()

                    Dim filasGrilla As New List(Of DataGridViewRow)
                    Dim filasGuardadas As New List(Of DataRow)

                    For Each dr As DataGridViewRow In dgPorcentaje.SelectedRows

                        Dim periodoAnio As Int16 = GetAnioPeriodo(dr.Cells("dgcPeriodoPorcentaje").Value.ToString)
                        Dim periodoMes As Int16 = GetMesPeriodo(dr.Cells("dgcPeriodoPorcentaje").Value.ToString)


                        ' The porcentaje is parsed with Decimal.Parse under the current culture,
                        ' so a value typed with a different decimal separator can parse to another
                        ' number or throw.
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE.UPDATE(oTransaccion, _
                                                                                                PARAMETRO_LEGAJO, _
                                                                                                periodoAnio, _
                                                                                                periodoMes, _
                                                                                                Integer.Parse(txtCodigo.Text), _
                                                                                                txtDescripcion.Text, _
                                                                                                Decimal.Parse(.txtPorcentaje.Text), _
                                                                                                .txtComentarios.Text)

                        filasGrilla.Add(dr)

                        ' con el siguiente agrego una fila clonada de las modificadas

                        Using daOrigen As New SqlClient.SqlDataAdapter(oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE.SQL + " WHERE REGISTRO_CUIT = " + CStr(REGISTRO_CUIT) + "" + _
                                                                           " AND LEGAJO = " + CStr(PARAMETRO_LEGAJO) + _
                                                                           " AND ANIO = " + CStr(periodoAnio) + _
                                                                           " AND MES = " + CStr(periodoMes) + _
                                                                           " AND CODIGO = " + CStr(Integer.Parse(txtCodigo.Text)), oTransaccion.Connection())
                            ' The re-read must run inside the open transaction on the same
                            ' connection.
                            daOrigen.SelectCommand.Transaction = oTransaccion

                            Dim dtOrigen As New DataTable

                            daOrigen.Fill(dtOrigen)

                            ' Only the first re-read row is kept for each updated period.
                            filasGuardadas.Add(dtOrigen.Rows(0))

                        End Using

                    Next

                    ' Up to this Commit, any failure rolls back every porcentaje update made in
                    ' this call.
                    oTransaccion.Commit()

                    For Each dr As DataGridViewRow In filasGrilla
                        dgPorcentaje.Rows.Remove(dr)
                    Next
                    For Each fila As DataRow In filasGuardadas
                        ' The grid rows removed above are replaced in dtPorcentaje by these stored
                        ' copies.
                        dtPorcentaje.ImportRow(fila)
                    Next

                End Using

                ' The porcentaje tab totals are recalculated from the refreshed table.
                TotalizaSolapaPorcentaje()

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    MessageBox.Show("Error al intentar grabar el registro." + vbCrLf + vbCrLf + ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If
            ' The dialog is closed and disposed whether the edit was saved, cancelled or failed.
            .Close()
            .Dispose()
        End With

    End Sub

End Class
