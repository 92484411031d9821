Imports GalteMex
Imports Melrilia_Logger
Imports TellaNo
Imports System.Data.SqlClient

''' <summary>
''' Maintains the payroll concept table in a grid. Rows come from the SQL property, are held in
''' dtREGISTROS and are shown through bsREGISTROS. Each add, edit or copy writes in a transaction
''' and then re-reads only the affected row, instead of reloading the whole grid.
''' </summary>
Public Class frmSJ_Archivos_conceptos
    ''' <summary>
    ''' Filled in place by every load path (POBLAR, the parameterized search and the
    ''' liquidated-concept filters), so the binding source and grid stay attached to the same table.
    ''' </summary>
    Dim dtREGISTROS As New DataTable
    ''' <summary>
    ''' Sits between dtREGISTROS and the grid and carries the sort by CODIGO, the quick-search
    ''' Filter and the current Position used after inserts.
    ''' </summary>
    Dim bsREGISTROS As New BindingSource
    ''' <summary>
    ''' Condition applied by POBLAR and by the post-insert refresh. It is never changed in this
    ''' form, so both always use the same base condition.
    ''' </summary>
    Dim SQL_WHERE As String = GalteMex.mLI_CONS.CONST_WHERE_NULO
    ' One BIT column per agreement, named as its check box column's DataPropertyName; built in Load.
    Dim SQL_CONVENIOS As String = ""
    Dim CODIGOS_CONVENIOS As New List(Of Integer)

    ''' <summary>
    ''' Audit columns (creation date, modification date, user) are shown only when the current user
    ''' belongs to the SUPERVISORES group, and hidden otherwise. The check runs once, when the form
    ''' is built.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        If oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") Then
            dgcF_alta.Visible = True
            dgcF_modi.Visible = True
            dgcUsuario.Visible = True

        Else
            dgcF_alta.Visible = False
            dgcF_modi.Visible = False
            dgcUsuario.Visible = False

        End If


    End Sub

    ''' <summary>
    ''' Builds the dynamic agreement columns before the first load. POBLAR depends on SQL_CONVENIOS
    ''' and CODIGOS_CONVENIOS, so the call order matters: if POBLAR ran first, the query would lack
    ''' the agreement BIT columns and the check boxes would stay empty.
    ''' </summary>
    Private Sub frmSJ_Archivos_conceptos_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Me.WindowState = FormWindowState.Maximized

        ' The adapter opens and closes its own connection from the connection string. The ORDER BY
        ' makes the check box columns appear left to right by agreement code.
        Using odaCONVENIOS As New SqlDataAdapter("SELECT CODIGO, DESCRIPCION FROM SJ_TABLA_CONVENIOS ORDER BY CODIGO", CADENA_CONEXION_SQLSERVER)

            Dim dtCONVENIOS As New DataTable

            odaCONVENIOS.Fill(dtCONVENIOS)

            ' Example: an agreement with code 5 and description UOCRA gives a column headed
            ' "5_UOCRA", bound to CONVENIO_5. The query gains a BIT column CONVENIO_5 that is 1
            ' when the concept has a row with CODIGO_CONVENIO = @CONVENIO_5, and 5 is stored as
            ' that parameter's value.
            For II As Integer = 0 To dtCONVENIOS.Rows.Count - 1

                Dim dgChk As New DataGridViewCheckBoxColumn ' Create the column
                dgChk.HeaderText = dtCONVENIOS(II)("CODIGO").ToString.Trim & "_" & dtCONVENIOS(II)("DESCRIPCION").ToString
                ' CInt normalizes the code, so the column name, the SQL alias and the parameter
                ' name all share the same integer text.
                dgChk.DataPropertyName = "CONVENIO_" & CInt(dtCONVENIOS(II)("CODIGO")).ToString
                SQL_CONVENIOS &= ", CAST(CASE WHEN EXISTS (SELECT * FROM SJ_TABLA_CONCEPTOS_CONVENIOS WHERE SJ_TABLA_CONCEPTOS_CONVENIOS.CODIGO = SJ_TABLA_CONCEPTOS.CODIGO AND SJ_TABLA_CONCEPTOS_CONVENIOS.CODIGO_CONVENIO = @" & dgChk.DataPropertyName & ") THEN 1 ELSE 0 END AS BIT) AS " & dgChk.DataPropertyName
                CODIGOS_CONVENIOS.Add(CInt(dtCONVENIOS(II)("CODIGO")))
                dgChk.SortMode = DataGridViewColumnSortMode.Automatic
                dgChk.Width = 200

                dg.Columns.Add(dgChk)
            Next
        End Using
        ' Runs only after every agreement column and its SQL fragment exist.
        POBLAR()

    End Sub

    ''' <summary>
    ''' Full reload: empties dtREGISTROS, fills it again with the base query plus SQL_WHERE, binds
    ''' it sorted by CODIGO, then refreshes the record count.
    ''' </summary>
    Private Sub POBLAR()

        dtREGISTROS.Rows.Clear()


        Using cnt As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnt.Open()

            Using oda As New SqlClient.SqlDataAdapter(SQL & " WHERE " & SQL_WHERE, cnt)
                ' The query text references @CONVENIO_n for every agreement, so the parameters
                ' must be added before Fill, or SQL Server rejects the undeclared variables.
                PARAMETROS_CONVENIOS(oda)

                oda.Fill(dtREGISTROS)

                bsREGISTROS.DataSource = dtREGISTROS
                bsREGISTROS.Sort = "CODIGO"

                ' Turned off so the grid shows only its designer columns and the agreement columns
                ' added in Load, not every field the query returns (such as TEXTO_BUSCAR).
                dg.AutoGenerateColumns = False

                dg.DataSource = bsREGISTROS

            End Using

        End Using

        TOTALIZA()

    End Sub

    ''' <summary>
    ''' F3 is marked handled and routed to the search button handler. Escape closes the form through
    ''' the exit button handler.
    ''' </summary>
    Private Sub frmSJ_Archivos_conceptos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F3 Then
            e.Handled = True
            BuscarToolStripButton1_Click(sender, e)
        ElseIf e.KeyCode = Windows.Forms.Keys.Escape Then
            SalirToolStripButton_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Counts the grid's rows, so the total reflects what is currently visible through the binding
    ''' source.
    ''' </summary>
    Private Sub TOTALIZA()

        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count.ToString

    End Sub


    ''' <summary>
    ''' Only users with add permission on SUELDOS Y JORNALES &gt; ARCHIVOS &gt; CONCEPTOS get here.
    ''' CODIGO = 0 tells the data dialog it is creating a record rather than loading one.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(sender As Object, e As EventArgs) Handles NuevoToolStripButton.Click


        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "CONCEPTOS") Then

            ' Uses the form's default instance; the Dispose at the end makes the next use of
            ' frmSJ_Archivos_conceptos_datos start from a fresh form.
            With frmSJ_Archivos_conceptos_datos
                .CODIGO = 0

                .ShowDialog()

                If Not .CANCELADO Then

                    Using cnt As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cnt.Open()

                        Dim trn As SqlClient.SqlTransaction = cnt.BeginTransaction

                        ' Every value is read straight from the dialog's controls after it closes.
                        ' The same argument list is used by Modificar (through UPDATE) and by
                        ' Copiar.
                        oSJ_TABLA_CONCEPTOS.INSERT(trn, .txtCodigo.Text, .txtDescripcion.Text, .txtObservacion.Text, _
                                                       .txtFormula_monto.Text, .txtFormula_incluir.Text, .txtFormula_valido.Text, .txtMensaje_valido.Text, _
                                                       .txtFormula_importe.Text, .txtFormula_porcentaje.Text, .txtFormula_precio.Text, .txtFormula_cantidad.Text, _
                                                       .txtTipo.SelectedValue, .chkSAC.Checked, .chkRedondear_monto.Checked, _
                                                       .REGISTRO_CUENTA, .txtVigencia_desde.Text, .txtVigencia_hasta.Text, .chkPrint_cantidad.Checked, _
                                                       .chkPrint_porcentaje.Checked, .chkPrint_precio.Checked, .txtComentario.Text, .txtTipo_dejos.SelectedValue, _
                                                       .txtTipo_sicoss.SelectedValue, .chkSICOSS_tiporemt.Checked, _
                                                       .chkSICOSS_Tiporem1.Checked, .chkSICOSS_Tiporem2.Checked, .chkSICOSS_Tiporem3.Checked, _
                                                       .chkSICOSS_Tiporem4.Checked, .chkSICOSS_Tiporem5.Checked, .chkSICOSS_Tiporem6.Checked, _
                                                       .chkSICOSS_Tiporem7.Checked, .chkSICOSS_Tiporem8.Checked, _
                                                       .chkSICOSS_Tiporem9.Checked, .chkSICOSS_Tiporem11.Checked, .chkSICOSS_Horas_trabajadas.Checked, .chkSICOSS_dias_trabajados.Checked, _
                                                       .txtTipo_ganancias.SelectedValue, .chkProrratear_ganacias.Checked, .chkUOCRA_FCL.Checked, .colTIPOS_LIQUIDACION, .colCONVENCIOS)

                        trn.Commit()

                        ' The local SQL variable shadows the property, so Me.SQL is needed to
                        ' reach the query text. The extra code condition narrows the refresh to
                        ' the record just saved.
                        Dim SQL As String = Me.SQL & _
                                            " WHERE " & SQL_WHERE & " AND SJ_TABLA_CONCEPTOS.CODIGO = @CODIGO"

                        Using oda As New SqlClient.SqlDataAdapter(SQL, cnt)
                            ' Uses the same connection as the committed transaction, so the
                            ' re-read sees the new row.
                            PARAMETROS_CONVENIOS(oda)

                            oda.SelectCommand.Parameters.AddWithValue("@CODIGO", .txtCodigo.Text)

                            Dim dt As New DataTable

                            oda.Fill(dt)

                            ' Only the single fresh row is imported into the bound table; the rest
                            ' of the grid keeps its data and state.
                            dtREGISTROS.ImportRow(dt.Rows(0))

                            ' Find searches the sorted binding source for the new code and moves
                            ' the current row onto it.
                            bsREGISTROS.Position = bsREGISTROS.Find("CODIGO", .txtCodigo.Text)

                            TOTALIZA()
                            MostrarInformacion("El registro ha sido grabado.", "ARCHIVOS > CONCEPTOS > Nuevo")

                        End Using

                    End Using

                End If

                .Dispose()

            End With

        End If

    End Sub

    ''' <summary>
    ''' Requires modify permission, then a selected row. The concept code is taken from the first
    ''' grid cell.
    ''' </summary>
    Private Sub ModificarToolStripButton_Click(sender As Object, e As EventArgs) Handles ModificarToolStripButton.Click
        If Not oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "CONCEPTOS") Then Exit Sub

        If dg.CurrentRow Is Nothing Then
            Melrilia_Logger.MostrarError("Seleccione un registro.", "Modificar concepto.")
            Exit Sub
        End If

        Dim CODIGO As Integer = dg.CurrentRow.Cells(0).Value

        With frmSJ_Archivos_conceptos_datos
            .CODIGO = CODIGO

            .ShowDialog()

            If Not .CANCELADO Then

                Using cnt As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cnt.Open()

                    Dim trn As SqlClient.SqlTransaction = cnt.BeginTransaction

                    ' The code is parsed to an integer for UPDATE, while INSERT receives it as
                    ' text.
                    oSJ_TABLA_CONCEPTOS.UPDATE(trn, Integer.Parse(.txtCodigo.Text), .txtDescripcion.Text, .txtObservacion.Text, _
                                                   .txtFormula_monto.Text, .txtFormula_incluir.Text, .txtFormula_valido.Text, .txtMensaje_valido.Text, _
                                                   .txtFormula_importe.Text, .txtFormula_porcentaje.Text, .txtFormula_precio.Text, .txtFormula_cantidad.Text, _
                                                   .txtTipo.SelectedValue, .chkSAC.Checked, .chkRedondear_monto.Checked, _
                                                   .REGISTRO_CUENTA, .txtVigencia_desde.Text, .txtVigencia_hasta.Text, .chkPrint_cantidad.Checked, _
                                                   .chkPrint_porcentaje.Checked, .chkPrint_precio.Checked, .txtComentario.Text, .txtTipo_dejos.SelectedValue, _
                                                   .txtTipo_sicoss.SelectedValue, .chkSICOSS_tiporemt.Checked, _
                                                   .chkSICOSS_Tiporem1.Checked, .chkSICOSS_Tiporem2.Checked, .chkSICOSS_Tiporem3.Checked, _
                                                   .chkSICOSS_Tiporem4.Checked, .chkSICOSS_Tiporem5.Checked, .chkSICOSS_Tiporem6.Checked, _
                                                   .chkSICOSS_Tiporem7.Checked, .chkSICOSS_Tiporem8.Checked, _
                                                   .chkSICOSS_Tiporem9.Checked, .chkSICOSS_Tiporem11.Checked, .chkSICOSS_Horas_trabajadas.Checked, .chkSICOSS_dias_trabajados.Checked, _
                                                   .txtTipo_ganancias.SelectedValue, .chkProrratear_ganacias.Checked, .chkUOCRA_FCL.Checked, .colTIPOS_LIQUIDACION, .colCONVENCIOS)

                    trn.Commit()

                    ' The old grid row is removed and replaced with a freshly read copy. That copy
                    ' carries the recalculated joined columns (type descriptions, agreement flags
                    ' and last liquidated months).
                    dg.Rows.Remove(dg.CurrentRow)

                    ' This refresh filters only by code, without SQL_WHERE.
                    Using oda As New SqlClient.SqlDataAdapter(SQL & " WHERE SJ_TABLA_CONCEPTOS.CODIGO = @CODIGO", cnt)
                        PARAMETROS_CONVENIOS(oda)

                        oda.SelectCommand.Parameters.AddWithValue("@CODIGO", .txtCodigo.Text)

                        Dim dt As New DataTable

                        oda.Fill(dt)

                        dtREGISTROS.ImportRow(dt.Rows(0))

                        bsREGISTROS.Position = bsREGISTROS.Find("CODIGO", .txtCodigo.Text)

                        TOTALIZA()

                        MostrarInformacion("El registro ha sido grabado.", "ARCHIVOS > CONCEPTOS > Modificar")

                    End Using

                End Using

            End If

            .Dispose()

        End With

    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletion is guarded by the modify permission. Before asking for confirmation, it counts
    ''' references to the concept in eight fixed-concept employee tables: quantity, amount, include,
    ''' total, percentage, price, valid and validity. It stops at the first table that has any
    ''' reference.
    ''' </summary>
    Private Sub BorrarToolStripButton_Click(sender As Object, e As EventArgs) Handles BorrarToolStripButton.Click
        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "CONCEPTOS") Then

            If dg.CurrentRow Is Nothing Then
                MostrarError("Seleccione el registro.", "Conceptos")
                Exit Sub
            Else
                Dim CODIGO As Integer = dg.CurrentRow.Cells(0).Value

                Dim ContLF_c As Integer = oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.CALCULAR_COUNT_CODIGO(CODIGO)

                If ContLF_c > 0 Then

                    MessageBox.Show("Se han encotrado registros vinculados en cantidad de conceptos fijos de legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub

                End If

                Dim ContLF_i As Integer = oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.CALCULAR_COUNT_CODIGO(CODIGO)

                If ContLF_i > 0 Then

                    MessageBox.Show("Se han encotrado registros vinculados en importe de conceptos fijos de legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub

                End If

                Dim ContLF_inc As Integer = oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.CALCULAR_COUNT_CODIGO(CODIGO)

                If ContLF_inc > 0 Then

                    MessageBox.Show("Se han encotrado registros vinculados en incluir de conceptos fijos de legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub

                End If

                Dim ContLF_m As Integer = oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.CALCULAR_COUNT_CODIGO(CODIGO)

                If ContLF_m > 0 Then

                    MessageBox.Show("Se han encotrado registros vinculados en monto de conceptos fijos de legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub

                End If

                Dim ContLF_p As Integer = oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.CALCULAR_COUNT_CODIGO(CODIGO)

                If ContLF_p > 0 Then

                    MessageBox.Show("Se han encotrado registros vinculados en porcentaje de conceptos fijos de legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub

                End If

                Dim ContLF_pr As Integer = oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.CALCULAR_COUNT_CODIGO(CODIGO)

                If ContLF_pr > 0 Then

                    MessageBox.Show("Se han encotrado registros vinculados en precio de conceptos fijos de legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub

                End If

                Dim ContLF_v As Integer = oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.CALCULAR_COUNT_CODIGO(CODIGO)

                If ContLF_v > 0 Then

                    MessageBox.Show("Se han encotrado registros vinculados en valido de conceptos fijos de legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub

                End If

                Dim ContLF_vi As Integer = oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.CALCULAR_COUNT_CODIGO(CODIGO)

                If ContLF_vi > 0 Then

                    MessageBox.Show("Se han encotrado registros vinculados en vigencia de conceptos fijos de legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub

                End If

                ' The second button (No) is the default, so pressing Enter cancels. Only an
                ' explicit Yes, the one answer other than No, proceeds.
                If MessageBox.Show("Está seguro que desea borrar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                    Using cnt As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cnt.Open()

                        Dim tra As SqlClient.SqlTransaction = cnt.BeginTransaction

                        ' The DELETE and the commit share one Try block. Any exception rolls the
                        ' transaction back and shows ex.Message, and the grid row is removed only
                        ' after a successful commit.
                        Try
                            oSJ_TABLA_CONCEPTOS.DELETE(tra, CODIGO)
                            tra.Commit()

                            dg.Rows.Remove(dg.CurrentRow)
                            TOTALIZA()
                            MessageBox.Show("El registro ha sido borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception
                            tra.Rollback()
                            MessageBox.Show("Error mientras se intentaba eliminar el registro." & vbNewLine & vbNewLine & _
                                            "DETALLE: " & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try

                    End Using

                End If


            End If

        End If


    End Sub

    Private Sub BuscarToolStripButton1_Click(sender As Object, e As EventArgs) Handles BuscarToolStripButton1.Click
    End Sub

    ''' <summary>
    ''' Copy path: CODIGO = 0 makes the dialog create a new record, and CODIGO_PLANTILLA passes the
    ''' selected concept as the source. The code is read by column name dgcCodigo rather than by
    ''' index.
    ''' </summary>
    Private Sub CopiarToolStripButton1_Click(sender As Object, e As EventArgs) Handles CopiarToolStripButton1.Click
        If Not oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "CONCEPTOS") Then Exit Sub
        If dg.CurrentRow Is Nothing Then

            MostrarError("Seleccione un registro desde donde desea copiar.", "ARCHIVOS > CONCEPTOS > Copiar")
            Exit Sub

        End If

        Dim CODIGO As Integer = dg.CurrentRow.Cells("dgcCodigo").Value

        With frmSJ_Archivos_conceptos_datos
            .CODIGO = 0
            .CODIGO_PLANTILLA = CODIGO

            .ShowDialog()

            If Not .CANCELADO Then

                Using cnt As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cnt.Open()

                    Dim trn As SqlClient.SqlTransaction = cnt.BeginTransaction

                    ' Same insert and single-row refresh sequence as Nuevo, using whatever values
                    ' the dialog holds when it closes.
                    oSJ_TABLA_CONCEPTOS.INSERT(trn, .txtCodigo.Text, .txtDescripcion.Text, .txtObservacion.Text, _
                                                   .txtFormula_monto.Text, .txtFormula_incluir.Text, .txtFormula_valido.Text, .txtMensaje_valido.Text, _
                                                   .txtFormula_importe.Text, .txtFormula_porcentaje.Text, .txtFormula_precio.Text, .txtFormula_cantidad.Text, _
                                                   .txtTipo.SelectedValue, .chkSAC.Checked, .chkRedondear_monto.Checked, _
                                                   .REGISTRO_CUENTA, .txtVigencia_desde.Text, .txtVigencia_hasta.Text, .chkPrint_cantidad.Checked, _
                                                   .chkPrint_porcentaje.Checked, .chkPrint_precio.Checked, .txtComentario.Text, .txtTipo_dejos.SelectedValue, _
                                                   .txtTipo_sicoss.SelectedValue, .chkSICOSS_tiporemt.Checked, _
                                                   .chkSICOSS_Tiporem1.Checked, .chkSICOSS_Tiporem2.Checked, .chkSICOSS_Tiporem3.Checked, _
                                                   .chkSICOSS_Tiporem4.Checked, .chkSICOSS_Tiporem5.Checked, .chkSICOSS_Tiporem6.Checked, _
                                                   .chkSICOSS_Tiporem7.Checked, .chkSICOSS_Tiporem8.Checked, _
                                                       .chkSICOSS_Tiporem9.Checked, .chkSICOSS_Tiporem11.Checked, .chkSICOSS_Horas_trabajadas.Checked, .chkSICOSS_dias_trabajados.Checked, _
                                                   .txtTipo_ganancias.SelectedValue, .chkProrratear_ganacias.Checked, .chkUOCRA_FCL.Checked, .colTIPOS_LIQUIDACION, .colCONVENCIOS)

                    trn.Commit()

                    Dim SQL As String = Me.SQL & _
                                        " WHERE " & SQL_WHERE & " AND SJ_TABLA_CONCEPTOS.CODIGO = @CODIGO"

                    Using oda As New SqlClient.SqlDataAdapter(SQL, cnt)
                        PARAMETROS_CONVENIOS(oda)

                        oda.SelectCommand.Parameters.AddWithValue("@CODIGO", .txtCodigo.Text)

                        Dim dt As New DataTable

                        oda.Fill(dt)

                        dtREGISTROS.ImportRow(dt.Rows(0))

                        bsREGISTROS.Position = bsREGISTROS.Find("CODIGO", .txtCodigo.Text)

                        TOTALIZA()
                        MostrarInformacion("El registro ha sido grabado.", "ARCHIVOS > CONCEPTOS > Copiar concepto")

                    End Using

                End Using

            End If

            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Characters special in a DataView filter are wrapped in brackets ([, ], * and % become [[],
    ''' []], [*] and [%]) and quotes are doubled. Each space then starts a new AND condition, so
    ''' every word must appear somewhere in TEXTO_BUSCAR. Example: "SUELDO BASICO" gives
    ''' TEXTO_BUSCAR LIKE '%SUELDO%' AND TEXTO_BUSCAR LIKE '%BASICO%'.
    ''' </summary>
    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged

        Dim textoFiltro As String

        If txtBuscar.Text.Trim <> "" Then
            ' Reemplaza los espacios por caracteres comodín para búsquedas más flexibles
            textoFiltro = "TEXTO_BUSCAR LIKE '%" & System.Text.RegularExpressions.Regex.Replace(txtBuscar.Text, "[\[\]\*%]", "[$0]").Replace("'", "''").Replace(" ", "%' AND TEXTO_BUSCAR LIKE '%") & "%'"
        Else
            ' An empty or blank box clears the filter, so every loaded row shows again.
            textoFiltro = ""
        End If

        bsREGISTROS.Filter = textoFiltro
        ' Shows the filtered count from the binding source. Unlike TOTALIZA, it prints the number
        ' without the "REGISTROS:" prefix.
        RegistrosToolStripStatusLabel.Text = bsREGISTROS.Count.ToString

    End Sub

    Private Sub txtBuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBuscar.KeyPress

        KeyPressed(e, Module1.KeyPressedEnum.Mayusculas)

    End Sub

    Private Sub ComoToolStripButton1_Click(sender As Object, e As EventArgs) Handles ComoToolStripButton1.Click
        oAyudas.ComoTrabaja("frmSJ_Archivos_conceptos.txt")
    End Sub

    ''' <summary>
    ''' Replaces the loaded rows with those matching a condition built by the search dialog's
    ''' SQL_WHERE. The whole condition is appended after WHERE in the base query.
    ''' </summary>
    Private Sub ParametrizadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParametrizadoToolStripMenuItem.Click

        With frmSJ_BuscarConceptos1
            .ShowDialog()

            If Not .CANCELADO Then
                ' Emptying the quick-search box fires txtBuscar_TextChanged, which clears
                ' bsREGISTROS.Filter, so the new result set is not hidden by an old text filter.
                txtBuscar.Text = ""

                Using oda As New SqlClient.SqlDataAdapter(SQL & " WHERE " & .SQL_WHERE, CADENA_CONEXION_SQLSERVER)
                    PARAMETROS_CONVENIOS(oda)
                    ' Clearing and refilling the same DataTable keeps the binding source and grid
                    ' attached.
                    dtREGISTROS.Clear()
                    oda.Fill(dtREGISTROS)
                End Using

            End If

            .Dispose()
        End With

    End Sub
    ''' <summary>
    ''' Keeps only concepts that appear on some receipt line of the current employer. Because SELECT
    ''' aliases are not visible in WHERE, the name resolves to the raw RANGOS_LIQUIDADOS column,
    ''' which is NULL when the LEFT JOIN finds no match.
    ''' </summary>
    Private Sub ConceptosLiquidadosEmpleadorToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ConceptosLiquidadosEmpleadorToolStripMenuItem1.Click

        dtREGISTROS.Clear()
        Using oda As New SqlClient.SqlDataAdapter(SQL & " WHERE NOT ULTIMO_MES_LIQUIDADO_EMPLEADOR IS NULL", CADENA_CONEXION_SQLSERVER)
            PARAMETROS_CONVENIOS(oda)
            dtREGISTROS.Clear()
            oda.Fill(dtREGISTROS)
        End Using

    End Sub
    ''' <summary>
    ''' Same as the employer filter, but counts receipt lines from any employer.
    ''' </summary>
    Private Sub ConceptosLiquidadosToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ConceptosLiquidadosToolStripMenuItem2.Click

        dtREGISTROS.Clear()
        Using oda As New SqlClient.SqlDataAdapter(SQL & " WHERE NOT ULTIMO_MES_LIQUIDADO IS NULL", CADENA_CONEXION_SQLSERVER)
            PARAMETROS_CONVENIOS(oda)
            dtREGISTROS.Clear()
            oda.Fill(dtREGISTROS)
        End Using

    End Sub
    ' The agreement codes of the BIT columns that SQL_CONVENIOS adds to the query.
    Private Sub PARAMETROS_CONVENIOS(ByVal oda As SqlClient.SqlDataAdapter)
        ' Must be called on every adapter built from the SQL property, because each agreement
        ' column in SQL_CONVENIOS refers to its own @CONVENIO_n parameter.
        For Each codigo As Integer In CODIGOS_CONVENIOS
            oda.SelectCommand.Parameters.AddWithValue("@CONVENIO_" & codigo.ToString, codigo)
        Next
    End Sub
    ''' <summary>
    ''' Base query shared by every load and refresh path. Callers append " WHERE " and a condition.
    ''' {0} is replaced with REGISTRO_CUIT and {1} with the agreement columns from SQL_CONVENIOS.
    ''' RANGOS_LIQUIDADOS gives each concept its latest year/month, overall and for the current
    ''' employer. The month is padded to two digits (3 becomes '03'), so the string MAX ranks '/03'
    ''' before '/11'. CONVENIOS_CONCATENADOS joins agreement descriptions with ' // ', and STUFF
    ''' removes the first four characters, the leading separator. TEXTO_BUSCAR joins code,
    ''' descriptions and formulas for the quick-search filter. Its agreement part is wrapped in
    ''' ISNULL, so a concept with no agreements still gets text.
    ''' </summary>
    Public ReadOnly Property SQL As String
        Get
            Return String.Format("
         WITH RANGOS_LIQUIDADOS AS (
          SELECT 
              SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO,
              MAX(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = {0} THEN 
                  LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)), 2)
              END) AS ULTIMO_MES_LIQUIDADO_EMPLEADOR,
              MAX(LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)), 2)) AS ULTIMO_MES_LIQUIDADO
          FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS
          GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO
      ),
      CONVENIOS_CONCATENADOS AS (
          SELECT 
              SJ_TABLA_CONCEPTOS.CODIGO,
              STUFF((
                  SELECT ' // ' + SJ_TABLA_CONVENIOS.DESCRIPCION
                  FROM SJ_TABLA_CONCEPTOS_CONVENIOS
                  JOIN SJ_TABLA_CONVENIOS 
                      ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CONCEPTOS_CONVENIOS.CODIGO_CONVENIO
                  WHERE SJ_TABLA_CONCEPTOS_CONVENIOS.CODIGO = SJ_TABLA_CONCEPTOS.CODIGO
                  FOR XML PATH(''), TYPE
              ).value('.', 'NVARCHAR(MAX)'), 1, 4, '') AS DESCRIPCION_CONVENIOS
          FROM SJ_TABLA_CONCEPTOS
          GROUP BY SJ_TABLA_CONCEPTOS.CODIGO
      )
      SELECT 
          -- TEXTO_BUSCAR
          LTRIM(STR(SJ_TABLA_CONCEPTOS.CODIGO)) + ' ' +
          SJ_TABLA_CONCEPTOS.DESCRIPCION + ' ' +
          SJ_TABLA_CONCEPTOS.OBSERVACIONES + ' ' +
          SJ_TIPOS_CONCEPTO.DESCRIPCION + ' ' +
          SJ_TABLA_CONCEPTOS.FORMULA_IMPORTE + ' ' +
          SJ_TABLA_CONCEPTOS.FORMULA_PORCENTAJE + ' ' +
          SJ_TABLA_CONCEPTOS.FORMULA_PRECIO + ' ' +
          SJ_TABLA_CONCEPTOS.FORMULA_CANTIDAD + ' ' +
          SJ_TABLA_CONCEPTOS.FORMULA_MONTO + ' ' +
          SJ_TABLA_CONCEPTOS.FORMULA_VALIDO + ' ' +
          SJ_TABLA_CONCEPTOS.FORMULA_INCLUIR + ' ' +
          ISNULL(CONVENIOS_CONCATENADOS.DESCRIPCION_CONVENIOS, '') AS TEXTO_BUSCAR,

          -- Resto de columnas
          SJ_TABLA_CONCEPTOS.CODIGO,
          SJ_TABLA_CONCEPTOS.DESCRIPCION,
          SJ_TIPOS_CONCEPTO.DESCRIPCION AS DESCRIPCION_TIPO,
          SJ_TABLA_CONCEPTOS.FORMULA_IMPORTE,
          SJ_TABLA_CONCEPTOS.FORMULA_PORCENTAJE,
          SJ_TABLA_CONCEPTOS.FORMULA_PRECIO,
          SJ_TABLA_CONCEPTOS.FORMULA_CANTIDAD,
          SJ_TABLA_CONCEPTOS.FORMULA_MONTO,
          SJ_TABLA_CONCEPTOS.FORMULA_VALIDO,
          SJ_TABLA_CONCEPTOS.FORMULA_INCLUIR,
          ISNULL(RANGOS_LIQUIDADOS.ULTIMO_MES_LIQUIDADO_EMPLEADOR, '') AS ULTIMO_MES_LIQUIDADO_EMPLEADOR,
          ISNULL(RANGOS_LIQUIDADOS.ULTIMO_MES_LIQUIDADO, '') AS ULTIMO_MES_LIQUIDADO,
          SJ_TIPOS_CONCEPTO_GANANCIAS.DESCRIPCION AS DESCRIPCION_TIPO_GANANCIAS,
          SJ_TIPOS_CONCEPTO_DEJOS.DESCRIPCION AS DESCRIPCION_TIPO_DEJOS,
          CONVENIOS_CONCATENADOS.DESCRIPCION_CONVENIOS,
          SJ_TABLA_CONCEPTOS.F_ALTA,
          SJ_TABLA_CONCEPTOS.F_MODI,
          SJ_TABLA_CONCEPTOS.USUARIO{1}
      FROM SJ_TABLA_CONCEPTOS
      LEFT JOIN SJ_TIPOS_CONCEPTO 
          ON SJ_TIPOS_CONCEPTO.TIPO = SJ_TABLA_CONCEPTOS.TIPO
      LEFT JOIN SJ_TIPOS_CONCEPTO_DEJOS 
          ON SJ_TIPOS_CONCEPTO_DEJOS.TIPO = SJ_TABLA_CONCEPTOS.TIPO_DEJOS
      LEFT JOIN SJ_TIPOS_CONCEPTO_GANANCIAS 
          ON SJ_TIPOS_CONCEPTO_GANANCIAS.TIPO = SJ_TABLA_CONCEPTOS.TIPO_GANANCIAS
      LEFT JOIN RANGOS_LIQUIDADOS 
          ON RANGOS_LIQUIDADOS.CODIGO = SJ_TABLA_CONCEPTOS.CODIGO
      LEFT JOIN CONVENIOS_CONCATENADOS 
          ON CONVENIOS_CONCATENADOS.CODIGO = SJ_TABLA_CONCEPTOS.CODIGO

        ", REGISTRO_CUIT, SQL_CONVENIOS)
        End Get
    End Property
End Class
