Imports GalteMex
Imports Melrilia_Logger
Imports TellaNo
Public Class frmCG_Movimientos_registros_plantillas

    ''' <summary>
    ''' Shared row store for every handler. The constructor gives it a primary key on REGISTRO,
    ''' which Rows.Find depends on in GrabarAsientoToolStripButton1_Click. The same key makes
    ''' ImportRow reject a second row with an existing REGISTRO.
    ''' </summary>
    Private dtREGISTROS As New DataTable
    Private bsREGISTROS As New BindingSource

    ''' <summary>
    ''' Sets column visibility from the user's group, then loads the records of the current CUIT and
    ''' fiscal year and binds them to dg through bsREGISTROS.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        If oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") = True Then
            ' The dgcF_alta, dgcF_modi and dgcUsuario columns are visible only when the user
            ' belongs to the SUPERVISORES group and are hidden otherwise.
            dgcF_alta.Visible = True
            dgcF_modi.Visible = True
            dgcUsuario.Visible = True
        Else
            dgcF_alta.Visible = False
            dgcF_modi.Visible = False
            dgcUsuario.Visible = False
        End If

        Dim SQL As String
        ' The initial load passes 10000 to the SQL builder, while searches and single-row
        ' refreshes pass Long.MinValue. The ORDER BY only sets the fill order, because bsREGISTROS
        ' applies its own sort.
        SQL = oCG_REGISTROS_PLANTILLA.SQL(10000) _
        & " WHERE CG_REGISTROS_PLANTILLA.REGISTRO_CUIT = " & REGISTRO_CUIT _
        & " AND CG_REGISTROS_PLANTILLA.EJERCICIO = " & CG_EJERCICIO _
        & " ORDER BY REGISTRO DESC"

        Using dataAdapter As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
            dataAdapter.Fill(dtREGISTROS)
            ' The key is set after Fill so the table's schema already contains the REGISTRO
            ' column. Every later Find and ImportRow relies on this key.
            dtREGISTROS.PrimaryKey = New DataColumn() {dtREGISTROS.Columns("REGISTRO")}
        End Using

        bsREGISTROS.DataSource = dtREGISTROS
        ' Rows imported later by Nuevo or Modificar take their sorted place by date and then by
        ' number, not the position where they were added.
        bsREGISTROS.Sort = "FECHA, REGISTRO"
        ' Only the designer-defined columns appear. Their names (dgcRegistro,
        ' dgcRegistro_plantilla) are what the handlers read cell values by.
        dg.AutoGenerateColumns = False
        dg.DataSource = bsREGISTROS

    End Sub

    Private Sub frmCG_Movimientos_asientos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Places the form at the top-left corner and maximizes it, then shows the initial row
        ' count.
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized

        TOTALIZA()

    End Sub

    ''' <summary>
    ''' Counts the rows of dg rather than dtREGISTROS, so the label matches what is displayed. It is
    ''' called after every change to the table.
    ''' </summary>
    Private Sub TOTALIZA()
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Delete flow: permission check, then a selected row, then no linked entry, then user
    ''' confirmation. Only after these does the database delete run and the local row get removed.
    ''' </summary>
    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click

        If oSeguridad.BORRAR(USUARIO, "CONTABILIDAD GENERAL", "MOVIMIENTOS", "REGISTROS DE PLANTILLA") = False Then
            Exit Sub
        End If

        If dg.CurrentRow Is Nothing Then
            MostrarError("Seleccione un registro.", "MOVIMIENTOS > REGISTROS DE PLANTILLA > Borrar", "", Nothing)
            Exit Sub
        End If

        Dim vREGISTRO As Integer
        vREGISTRO = dg.CurrentRow.Cells("dgcRegistro").Value

        ' Any value other than Integer.MinValue counts as a linked entry, and the delete is
        ' refused until that entry is removed.
        If oCG_REGISTROS_PLANTILLA.SELECT_REGISTRO_ASIENTO(vREGISTRO) <> Integer.MinValue Then
            MostrarError("Existe un asiento vinculado a este registro.", "MOVIMIENTOS > REGISTROS DE PLANTILLA > Borrar", "Si aún desea borrar deberá eliminar el asiento y luego volver a intetar.", Nothing)
            Exit Sub
        End If

        Dim vDR As DialogResult
        vDR = MessageBox.Show("Está seguro que desea borrar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        ' The dialog's default button is No (Button2). Any answer other than No, that is Yes, goes
        ' ahead with the delete.
        If vDR <> Windows.Forms.DialogResult.No Then

            Using SQL_CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                SQL_CONEXION.Open()
                Dim SQL_TRANSACTION As SqlClient.SqlTransaction
                SQL_TRANSACTION = SQL_CONEXION.BeginTransaction

                ' If DELETE throws, Commit is never reached; disposing the connection rolls the
                ' transaction back, and the row stays in the list.
                oCG_REGISTROS_PLANTILLA.DELETE(SQL_TRANSACTION, vREGISTRO)
                SQL_TRANSACTION.Commit()
            End Using

            ' Removing the row from dg deletes the bound DataRow. AcceptChanges then removes it
            ' from the table entirely instead of leaving a Deleted row that still holds its key.
            dg.Rows.Remove(dg.CurrentRow)
            dtREGISTROS.AcceptChanges()
            TOTALIZA()

            MessageBox.Show("El registro ha sido borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub frmCG_Movimientos_asientos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            SalirToolStripButton_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the list with rows matching the SQL_WHERE fragment built by
    ''' frmCG_Buscar_asientos_automaticos_li1. A cancelled dialog leaves the current list as it was,
    ''' and an empty result shows a notice.
    ''' </summary>
    Private Sub BúsquedaPersonalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        With frmCG_Buscar_asientos_automaticos_li1
            .ShowDialog()
            If .CANCELADO = False Then
                dtREGISTROS.Rows.Clear()
                Using SQL_CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    SQL_CONEXION.Open()
                    Dim SQL As String
                    SQL = oCG_REGISTROS_PLANTILLA.SQL(Long.MinValue) _
                    & " WHERE CG_TABLA_PLANTILLAS.REGISTRO_CUIT = " & REGISTRO_CUIT _
                    & " AND EJERCICIO = " & CG_EJERCICIO _
                    & " AND " & .SQL_WHERE

                    Using dataAdapter As New SqlClient.SqlDataAdapter(SQL, SQL_CONEXION)
                        dtREGISTROS.Rows.Clear()
                        dataAdapter.Fill(dtREGISTROS)
                        TOTALIZA()
                        If dg.Rows.Count = 0 Then
                            MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End Using
                End Using
            End If
            ' The dialog is disposed whether or not it was cancelled, so the next search starts
            ' from a new dialog.
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Same search pattern using the SQL_WHERE fragment from frmCG_Buscar_plantilla1. The adapter
    ''' opens and closes the unopened connection itself during Fill.
    ''' </summary>
    Private Sub BuscarToolStripDropDownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarToolStripDropDownButton.Click

        With frmCG_Buscar_plantilla1
            .ShowDialog()
            If .CANCELADO = False Then
                Using SQL_CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    Dim SQL As String
                    SQL = oCG_REGISTROS_PLANTILLA.SQL(Long.MinValue) _
                    & " WHERE CG_REGISTROS_PLANTILLA.REGISTRO_CUIT = " & REGISTRO_CUIT _
                    & " AND CG_REGISTROS_PLANTILLA.EJERCICIO = " & CG_EJERCICIO _
                    & " AND " & .SQL_WHERE

                    Using dataAdapter As New SqlClient.SqlDataAdapter(SQL, SQL_CONEXION)
                        dtREGISTROS.Rows.Clear()
                        dataAdapter.Fill(dtREGISTROS)
                        TOTALIZA()
                    End Using
                End Using
            End If
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Adds a record: checks permission, asks for a template, collects the field values in the
    ''' entry form, inserts them, and adds only the new row to the list.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click

        If oSeguridad.AGREGAR(USUARIO, "CONTABILIDAD GENERAL", "MOVIMIENTOS", "REGISTROS DE PLANTILLA") = False Then
            Exit Sub
        End If

        Dim vREGISTRO_TABLA_PLANTILLA As Integer

        vREGISTRO_TABLA_PLANTILLA = mCG_Buscar_plantilla.CG_BuscarPlantilla
        ' Comparing an Integer with Nothing means comparing with 0, so a returned 0 is treated as
        ' no template chosen.
        If vREGISTRO_TABLA_PLANTILLA = Nothing Then
            Exit Sub
        End If

        With frmCG_Movimientos_registros_plantillas_grabar
            .PARAMETRO_REGISTRO_TABLA_PLANTILLA = vREGISTRO_TABLA_PLANTILLA
            .ShowDialog()
            If .CANCELADO = False Then
                Dim vREGISTRO As Integer
                Using SQL_CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    SQL_CONEXION.Open()
                    Dim SQL_TRANSACTION As SqlClient.SqlTransaction
                    SQL_TRANSACTION = SQL_CONEXION.BeginTransaction

                    ' INSERT returns the new REGISTRO. DateTime.Parse uses the current culture;
                    ' text it cannot parse throws before Commit, so nothing is saved.
                    vREGISTRO = oCG_REGISTROS_PLANTILLA.INSERT(SQL_TRANSACTION, vREGISTRO_TABLA_PLANTILLA, DateTime.Parse(.txtFecha.Text), .txtDescripcion.Text, .DATASET_MOVIMIENTOS_REGISTROS_PLANILLAS.CAMPOS)
                    SQL_TRANSACTION.Commit()
                End Using

                Dim SQL As String
                SQL = oCG_REGISTROS_PLANTILLA.SQL(Long.MinValue) _
                    & " WHERE CG_REGISTROS_PLANTILLA.REGISTRO_CUIT = " & REGISTRO_CUIT _
                    & " AND CG_REGISTROS_PLANTILLA.EJERCICIO = " & CG_EJERCICIO _
                    & " AND CG_REGISTROS_PLANTILLA.REGISTRO = " & vREGISTRO

                ' Re-reads the saved row with the same SQL builder, so its columns match
                ' dtREGISTROS for ImportRow. The code expects the query to return at least one
                ' row.
                Using dataAdapter As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
                    Dim dt As New Data.DataTable
                    dataAdapter.Fill(dt)
                    dtREGISTROS.ImportRow(dt.Rows(0))

                    ' Find returns the row's index in the sorted view. Setting Position makes the
                    ' new record the current row in dg.
                    bsREGISTROS.Position = bsREGISTROS.Find("REGISTRO", vREGISTRO)
                    TOTALIZA()
                End Using

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Modifies a record only when the user has permission, a row is selected, no entry has been
    ''' generated from it, and its template still exists.
    ''' </summary>
    Private Sub ModificarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton.Click

        If oSeguridad.MODIFICAR(USUARIO, "CONTABILIDAD GENERAL", "MOVIMIENTOS", "REGISTROS DE PLANTILLA") = False Then
            Exit Sub
        End If

        If dg.CurrentRow Is Nothing Then
            MostrarError("Seleccione un registro.", "ARCHIVOS > PLANTILLAS > Modificar", "", Nothing)
            Exit Sub
        End If

        Dim vREGISTRO As Integer
        vREGISTRO = dg.CurrentRow.Cells("dgcRegistro").Value

        If oCG_REGISTROS_PLANTILLA.SELECT_REGISTRO_ASIENTO(vREGISTRO) <> Integer.MinValue Then
            MostrarError("El asiento ya fue generado.", "ARCHIVOS > PLANTILLAS > Modificar", "", Nothing)
            Exit Sub

        End If

        If oCG_TABLA_PLANTILLAS.EXISTE(dg.CurrentRow.Cells("dgcRegistro_plantilla").Value) = False Then
            MostrarError("La plantilla ya no está disponible.", "MOVIMIENTOS > REGISTROS DE PLANTILLA", "Este registro ya no le será de utilidad y puede borrarlo.", Nothing)
            Exit Sub
        End If
        With frmCG_Movimientos_registros_plantillas_grabar
            ' The template number is read from the database by REGISTRO rather than from the grid
            ' cell.
            .PARAMETRO_REGISTRO_TABLA_PLANTILLA = oCG_REGISTROS_PLANTILLA.SELECT_REGISTRO_PLANTILLA(vREGISTRO)
            .PARAMETRO_MOVIMIENTO_PLANTILLAS_REGISTRO = vREGISTRO
            .ShowDialog()
            If .CANCELADO = False Then

                ' The old row must leave dtREGISTROS before the refreshed row is imported,
                ' otherwise the REGISTRO key would already be taken.
                dg.Rows.Remove(dg.CurrentRow)
                dtREGISTROS.AcceptChanges()

                Using SQL_CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    SQL_CONEXION.Open()
                    Dim SQL_TRANSACTION As SqlClient.SqlTransaction
                    SQL_TRANSACTION = SQL_CONEXION.BeginTransaction

                    oCG_REGISTROS_PLANTILLA.UPDATE(SQL_TRANSACTION, vREGISTRO, DateTime.Parse(.txtFecha.Text), .txtDescripcion.Text, .DATASET_MOVIMIENTOS_REGISTROS_PLANILLAS.CAMPOS)
                    SQL_TRANSACTION.Commit()
                End Using

                Dim SQL As String
                SQL = oCG_REGISTROS_PLANTILLA.SQL(Long.MinValue) _
                    & " WHERE CG_REGISTROS_PLANTILLA.REGISTRO_CUIT = " & REGISTRO_CUIT _
                    & " AND CG_REGISTROS_PLANTILLA.EJERCICIO = " & CG_EJERCICIO _
                    & " AND CG_REGISTROS_PLANTILLA.REGISTRO = " & vREGISTRO

                Using dataAdapter As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
                    Dim dt As New Data.DataTable
                    dataAdapter.Fill(dt)
                    dtREGISTROS.ImportRow(dt.Rows(0))

                    bsREGISTROS.Position = bsREGISTROS.Find("REGISTRO", vREGISTRO)
                    TOTALIZA()
                End Using

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            .Dispose()

        End With


    End Sub

    ''' <summary>
    ''' Generates one accounting entry per selected record whose stored fields all map to existing
    ''' template fields and accounts. Records that fail are collected with a reason and shown
    ''' separately.
    ''' </summary>
    Private Sub GrabarAsientoToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrabarAsientoToolStripButton1.Click

        Dim vMENSAJE, vNOMBRE_PLANTILLA, vCODIGO_CUENTA As String
        Dim vREGISTRO_CUENTA, vREGISTRO As Integer
        Dim vDESCRIPCION As String
        Dim vTIPO_IMPUTACION As mCG_TIPOS.CG_TiposImputacionENUM
        Dim vFECHA As DateTime
        Dim vREGISTRO_PLANTILLA, vREGISTRO_ASIENTO, vNUMERO_ASIENTO, Filas As Integer

        ' With nothing selected, the current row is selected so the loop below processes exactly
        ' that record. With no current row, nothing happens.
        If dg.SelectedRows.Count = 0 Then
            If dg.CurrentRow IsNot Nothing Then
                dg.CurrentRow.Selected = True
            Else
                Exit Sub
            End If

        End If

        ' Only the current row's template is checked here. The other selected rows are validated
        ' field by field inside the loop.
        If oCG_TABLA_PLANTILLAS.EXISTE(dg.CurrentRow.Cells("dgcRegistro_plantilla").Value) = False Then
            MostrarError("La plantilla ya no está disponible.", "MOVIMIENTOS > REGISTROS DE PLANTILLA", "Este registro ya no le será de utilidad y puede borrarlo.", Nothing)
            Exit Sub
        End If

        Dim datasetVIRTUAL As New DataSetCG_Movimientos_registros_plantilla_asientos
        ' dtERRORES clones the schema and the REGISTRO key of dtREGISTROS and adds a MENSAJE
        ' column, so failed records can be found by number.
        Dim dtERRORES As DataTable = dtREGISTROS.Clone
        dtERRORES.Columns.Add("MENSAJE", GetType(String))
        Filas = 1

        Using SQL_CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            SQL_CONEXION.Open()
            For Each Fila As DataGridViewRow In dg.SelectedRows

                ' A new lines table for each record keeps the lines of a failing record out of
                ' datasetVIRTUAL.
                Dim dtIMPUTACIONES As New DataSetCG_Movimientos_registros_plantilla_asientos.IMPUTACIONESDataTable
                Dim vIMPUTACION As DataSetCG_Movimientos_registros_plantilla_asientos.IMPUTACIONESRow

                vMENSAJE = ""

                vREGISTRO = Fila.Cells("dgcRegistro").Value

                ' The record is re-read from the database instead of from the grid, so an entry
                ' generated after the list was loaded is still detected.
                Using cmd As New SqlClient.SqlCommand("SELECT * FROM CG_REGISTROS_PLANTILLA WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND EJERCICIO = " & CG_EJERCICIO & " AND REGISTRO = " & vREGISTRO, SQL_CONEXION)
                    Dim reader As SqlClient.SqlDataReader
                    reader = cmd.ExecuteReader()
                    reader.Read()
                    vFECHA = reader("FECHA")
                    vDESCRIPCION = reader("DESCRIPCION").ToString
                    vREGISTRO_PLANTILLA = reader("REGISTRO_PLANTILLA")
                    ' A NULL REGISTRO_ASIENTO becomes Integer.MinValue, the same "no entry" value
                    ' tested by the Borrar and Modificar handlers.
                    If reader("REGISTRO_ASIENTO") Is DBNull.Value Then
                        vREGISTRO_ASIENTO = Integer.MinValue
                    Else
                        vREGISTRO_ASIENTO = reader("REGISTRO_ASIENTO")
                    End If
                    ' The reader must be closed before the next iteration runs another command on
                    ' SQL_CONEXION.
                    reader.Close()

                End Using

                If vREGISTRO_ASIENTO = Integer.MinValue Then

                    vNOMBRE_PLANTILLA = oCG_TABLA_PLANTILLAS.SELECT_NOMBRE(vREGISTRO_PLANTILLA)

                    Dim dtCAMPOS As New DataTable
                    ' Each stored field of the record becomes one entry line, but only if its name
                    ' still belongs to the template and its account code exists.
                    Using dataAdapter As New SqlClient.SqlDataAdapter("SELECT * FROM CG_REGISTROS_PLANTILLA_CAMPOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND EJERCICIO = " & CG_EJERCICIO & " AND REGISTRO = " & vREGISTRO, CADENA_CONEXION_SQLSERVER)
                        dataAdapter.Fill(dtCAMPOS)

                        For Each FilaCAMPO As Data.DataRow In dtCAMPOS.Rows
                            If oCG_TABLA_PLANTILLAS_CAMPOS.EXISTE(vREGISTRO_PLANTILLA, FilaCAMPO("NOMBRE").ToString) = True Then

                                vCODIGO_CUENTA = oCG_TABLA_PLANTILLAS_CAMPOS.SELECT_CODIGO_CUENTA(vREGISTRO_PLANTILLA, FilaCAMPO("NOMBRE").ToString)
                                If oCG_TABLA_CUENTAS.EXISTE(vCODIGO_CUENTA) = True Then

                                    vREGISTRO_CUENTA = oCG_TABLA_CUENTAS.REGISTRO(vCODIGO_CUENTA)

                                    vTIPO_IMPUTACION = oCG_TABLA_PLANTILLAS_CAMPOS.SELECT_TIPO_IMPUTACION(vREGISTRO_PLANTILLA, FilaCAMPO("NOMBRE").ToString)

                                    vIMPUTACION = dtIMPUTACIONES.NewIMPUTACIONESRow
                                    vIMPUTACION.REGISTRO = vREGISTRO
                                    vIMPUTACION.REGISTRO_CUENTA = vREGISTRO_CUENTA
                                    vIMPUTACION.CODIGO = vCODIGO_CUENTA
                                    vIMPUTACION.DESCRIPCION = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(vREGISTRO_CUENTA)

                                    ' A type of 1 puts IMPORTE_CARGADO in the debit column; any
                                    ' other type puts it in the credit column. For example,
                                    ' IMPORTE_CARGADO 150 with type 1 gives IMPORTE_DEBE 150 and
                                    ' IMPORTE_HABER 0.
                                    If vTIPO_IMPUTACION = 1 Then
                                        'si es debe
                                        vIMPUTACION.IMPORTE_DEBE = FilaCAMPO("IMPORTE_CARGADO")
                                        vIMPUTACION.IMPORTE_HABER = 0
                                    Else
                                        'si es haber
                                        vIMPUTACION.IMPORTE_DEBE = 0
                                        vIMPUTACION.IMPORTE_HABER = FilaCAMPO("IMPORTE_CARGADO")
                                    End If
                                    ' ORDEN sets the line order used when the entry's lines are
                                    ' sorted before insertion.
                                    vIMPUTACION.RENGLON = FilaCAMPO("ORDEN")
                                    dtIMPUTACIONES.AddIMPUTACIONESRow(vIMPUTACION)
                                Else
                                    ' Each error overwrites vMENSAJE and the loop goes on, so a
                                    ' record with several bad fields reports only the last one.
                                    vMENSAJE = "Error en la plantilla." & vbCrLf & vbCrLf & "Cuenta " & vCODIGO_CUENTA & " inexistente para el campo " & FilaCAMPO("NOMBRE").ToString & "."
                                End If
                            Else
                                vMENSAJE = "Error en la plantilla." & vbCrLf & vbCrLf & "El campo " & FilaCAMPO("NOMBRE").ToString & " ya no forma parte de la plantilla " & vNOMBRE_PLANTILLA
                            End If
                        Next
                    End Using
                Else
                    vMENSAJE = "Error en la plantilla." & vbCrLf & vbCrLf & "El asiento estaba generado"
                End If

                ' A record with no message adds one ASIENTOS row and its lines to datasetVIRTUAL.
                ' Records that failed add nothing there.
                If vMENSAJE = "" Then

                    Dim dsASIENTO As DataSetCG_Movimientos_registros_plantilla_asientos.ASIENTOSRow
                    dsASIENTO = datasetVIRTUAL.ASIENTOS.NewASIENTOSRow
                    dsASIENTO.REGISTRO = vREGISTRO
                    dsASIENTO.FECHA = vFECHA
                    dsASIENTO.DESCRIPCION = vDESCRIPCION
                    datasetVIRTUAL.ASIENTOS.AddASIENTOSRow(dsASIENTO)

                    For Each FilaIMPUTACION As DataSetCG_Movimientos_registros_plantilla_asientos.IMPUTACIONESRow In dtIMPUTACIONES
                        datasetVIRTUAL.IMPUTACIONES.ImportRow(FilaIMPUTACION)
                    Next
                    Filas += 1
                Else
                    ' Copies the failing record's row into dtERRORES by key and attaches the
                    ' reason. vMENSAJE is cleared so the next record starts clean.
                    dtERRORES.ImportRow(dtREGISTROS.Rows.Find(vREGISTRO))
                    dtERRORES.Rows.Find(vREGISTRO)("MENSAJE") = vMENSAJE
                    vMENSAJE = ""
                End If
            Next
        End Using

        ' Errors are shown first, and the valid records still go on to the preview afterwards.
        If dtERRORES.Rows.Count > 0 Then
            With frmCG_Movimientos_registros_plantillas_grabar_asientos_errores
                .dg.DataSource = dtERRORES
                .ShowDialog()
                .Dispose()
            End With
        End If

        If datasetVIRTUAL.ASIENTOS.Rows.Count > 0 Then
            With frmCG_Movimientos_registros_plantilla_asientos

                ' The preview form receives the whole in-memory dataset, and nothing is written
                ' unless it returns CANCELADO = False.
                .PARAMETRO_DATASET_ASIENTOS = datasetVIRTUAL

                .ShowDialog()
                If .CANCELADO = False Then

                    Using SQL_CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        SQL_CONEXION.Open()
                        Dim SQL_TRANSACTION As SqlClient.SqlTransaction
                        SQL_TRANSACTION = SQL_CONEXION.BeginTransaction

                        ' All entries share one transaction, so if any insert fails, none of them
                        ' is committed.
                        For Each FilaASIENTO As DataSetCG_Movimientos_registros_plantilla_asientos.ASIENTOSRow In datasetVIRTUAL.ASIENTOS

                            Dim DS As New DataSetCG_ASIENTOS

                            Dim FilasIMPUTACIONES As DataRow() = datasetVIRTUAL.IMPUTACIONES.Select("REGISTRO = " & FilaASIENTO.REGISTRO, "RENGLON")
                            For vINDICE As Integer = 0 To FilasIMPUTACIONES.Count - 1
                                Dim FilaIMPUTACIONES As DataSetCG_Movimientos_registros_plantilla_asientos.IMPUTACIONESRow = CType(FilasIMPUTACIONES(vINDICE), DataSetCG_Movimientos_registros_plantilla_asientos.IMPUTACIONESRow)
                                Dim DSI As DataSetCG_ASIENTOS.CG_ASIENTOS_IMPUTACIONESRow
                                DSI = DS.CG_ASIENTOS_IMPUTACIONES.NewCG_ASIENTOS_IMPUTACIONESRow
                                DSI.RENGLON = vINDICE + 1
                                FilaASIENTO.TIPO_AUTOMATICO = mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.Plantilla
                                DSI.REGISTRO_CUENTA = FilaIMPUTACIONES.REGISTRO_CUENTA
                                DSI.IMPORTE_DEBE = FilaIMPUTACIONES.IMPORTE_DEBE
                                DSI.IMPORTE_HABER = FilaIMPUTACIONES.IMPORTE_HABER
                                DSI.DESCRIPCION = ""
                                DS.CG_ASIENTOS_IMPUTACIONES.AddCG_ASIENTOS_IMPUTACIONESRow(DSI)
                            Next

                            ' UPDLOCK with HOLDLOCK keeps the range locked until commit, so
                            ' concurrent generation for the same CUIT and year waits instead of
                            ' reading the same maximum. A maximum of 41 gives 42, and no existing
                            ' entries (NULL) gives 1.
                            Using cmd As New SqlClient.SqlCommand("SELECT MAX(NUMERO) FROM CG_ASIENTOS WITH (UPDLOCK, HOLDLOCK) WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND EJERCICIO = " & CG_EJERCICIO, SQL_TRANSACTION.Connection, SQL_TRANSACTION)
                                Dim reader As SqlClient.SqlDataReader
                                reader = cmd.ExecuteReader()
                                If reader.Read Then
                                    If Not reader.Item(0) Is DBNull.Value Then
                                        vNUMERO_ASIENTO = CInt(reader.Item(0)) + 1
                                    Else
                                        vNUMERO_ASIENTO = 1
                                    End If
                                Else
                                    vNUMERO_ASIENTO = 1
                                End If
                                reader.Close()
                            End Using

                            ' The insert runs inside the shared transaction, so the next
                            ' iteration's MAX query sees this number and continues from it.
                            vREGISTRO_ASIENTO = oCG_ASIENTOS.INSERT(SQL_TRANSACTION, vNUMERO_ASIENTO, FilaASIENTO.FECHA, FilaASIENTO.DESCRIPCION, FilaASIENTO.TIPO_AUTOMATICO, FilaASIENTO.FECHA, DS)

                            ' Linking the record to the new entry is what makes the Borrar and
                            ' Modificar handlers refuse it from then on.
                            oCG_REGISTROS_PLANTILLA.UPDATE_REGISTRO_ASIENTO(SQL_TRANSACTION, FilaASIENTO.REGISTRO, vREGISTRO_ASIENTO)

                            ' Writes the new entry number into the local row, so the list shows it
                            ' without reloading.
                            dtREGISTROS.Rows.Find(FilaASIENTO.REGISTRO)("NUMERO_ASIENTO") = vNUMERO_ASIENTO

                        Next
                        SQL_TRANSACTION.Commit()
                        ' The count comes from datasetVIRTUAL, which holds only the records that
                        ' passed validation.
                        MessageBox.Show(datasetVIRTUAL.ASIENTOS.Rows.Count & " asientos han sido generados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End Using

                End If
                ' The preview form is disposed whether it was confirmed or cancelled.
                .Dispose()
            End With

        End If


    End Sub

End Class
