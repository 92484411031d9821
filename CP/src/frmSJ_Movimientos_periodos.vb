' Shows the payroll liquidations recorded for the current REGISTRO_CUIT as a tree of years and
' MM/yyyy months beside a list of the liquidations in the chosen month, and lets the user create,
' edit, delete, lock, unlock and activate them. LoadTV builds the tree from SJ_LIQUIDACIONES,
' LoadLV fills the list for one month node, and SeleccionarPeriodo finds a node and a list row by
' the keys those two methods assign, so it can only run after LoadTV. The active period is held in
' the shared SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO and SJ_LIQUIDACION_ACTIVADO values, which both
' loaders read to mark the active entry and which Activar rewrites. The create, edit, delete, lock
' and unlock handlers each ask oSeguridad for permission first; activation does not.
Imports Fenix_Mensajes_Pantalla.MostrarMensaje
Imports GalteMex
Imports System.Data.SqlClient
Imports Melrilia_SJ_Codigo_estatico
Imports WelviLors.FunctionReportes
Imports Fenix.DescuentosCheques
Imports TellaNo
Imports TellaNo.oSeguridad


''' <summary>
''' tv has one root node whose children are year nodes and whose grandchildren are month nodes, so
''' TreeNode.Level 2 always means a month; lv holds one row per liquidation of the month shown.
''' </summary>
Public Class frmSJ_Movimientos_periodos

    ''' <summary>
    ''' Short.MinValue in SJ_ANIO_ACTIVADO means no period is active yet. Otherwise the tree is
    ''' opened at the active month and its liquidation is preselected, which needs the nodes LoadTV
    ''' has just built.
    ''' </summary>
    Private Sub frmMovimientosPeriodos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadTV()

        If SJ_ANIO_ACTIVADO <> Short.MinValue Then
            SeleccionarPeriodo(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)
        End If

    End Sub

    ''' <summary>
    ''' Only month nodes at level 2 have liquidations to list; clicks on the root or on a year node
    ''' leave the list as it is.
    ''' </summary>
    Private Sub tv_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tv.NodeMouseClick
        If e.Node.Level >= 2 Then
            LoadLV(e.Node)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from scratch with one query for the years of this REGISTRO_CUIT and, for
    ''' each year, a second query for its months. Year nodes are keyed by the year text, e.g. 2024,
    ''' and month nodes by MM/yyyy, e.g. 03/2024; SeleccionarPeriodo and the edit handler look nodes
    ''' up by exactly these keys.
    ''' </summary>
    Private Sub LoadTV()
        tv.Nodes.Clear()
        ' The root is keyed Periodos, but the rest of the form reaches it as tv.Nodes(0).
        Dim tvnPeriodos As TreeNode = tv.Nodes.Add("Periodos", "Períodos", 0, 0)
        Dim cnxSqlServer As SqlClient.SqlConnection
        Dim cmdSqlServer As SqlClient.SqlCommand
        Dim drdAnios, drdPeriodos As SqlClient.SqlDataReader
        Dim tvnAnio As TreeNode

        cnxSqlServer = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
        Using cnxSqlServer
            cnxSqlServer.Open()

            ' GROUP BY ANIO gives one row per year, and DESC puts the newest year at the top of
            ' the tree.
            cmdSqlServer = New SqlClient.SqlCommand("SELECT ANIO " _
                                                    & "FROM SJ_LIQUIDACIONES " _
                                                    & "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " _
                                                    & "GROUP BY ANIO " _
                                                    & "ORDER BY ANIO DESC", cnxSqlServer)

            Using cmdSqlServer

                drdAnios = cmdSqlServer.ExecuteReader

                While drdAnios.Read

                    ' Year nodes use the year text as both key and caption, with image 0.
                    tvnAnio = tvnPeriodos.Nodes.Add(drdAnios("anio").ToString, drdAnios("anio").ToString, 0, 0)

                    ' Grouping by year and month lists each month once, even when it holds several
                    ' liquidations; ascending order puts January first under each year.
                    cmdSqlServer = New SqlClient.SqlCommand("SELECT ANIO, MES " _
                                                            & "FROM SJ_LIQUIDACIONES " _
                                                            & "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " _
                                                            & "AND ANIO = " & drdAnios("anio").ToString & " " _
                                                            & "GROUP BY ANIO, MES " _
                                                            & "ORDER BY ANIO, MES", cnxSqlServer)

                    Using cmdSqlServer
                        drdPeriodos = cmdSqlServer.ExecuteReader

                        While drdPeriodos.Read
                            ' Image index 1 marks the month of the active period and 0 every other
                            ' month; the liquidation number is not compared here, so the whole
                            ' month is marked. The caption is the two-digit month, an underscore
                            ' and the aTIPOS_MES entry at mes - 1, so month 3 shows 03_ followed
                            ' by aTIPOS_MES(2).
                            If SJ_ANIO_ACTIVADO = CShort(drdPeriodos("anio")) And SJ_MES_ACTIVADO = CShort(drdPeriodos("mes")) Then
                                tvnAnio.Nodes.Add(Format(drdPeriodos("mes"), "00") & "/" & drdPeriodos("anio").ToString, Format(drdPeriodos("mes"), "00") & "_" & aTIPOS_MES(CShort(drdPeriodos("mes")) - 1), 1, 1)

                            Else
                                tvnAnio.Nodes.Add(Format(drdPeriodos("mes"), "00") & "/" & drdPeriodos("anio").ToString, Format(drdPeriodos("mes"), "00") & "_" & aTIPOS_MES(CShort(drdPeriodos("mes")) - 1), 0, 0)
                            End If
                        End While

                        drdPeriodos.Close()

                    End Using

                End While

                drdAnios.Close()

            End Using
        End Using

        ' Only the root is expanded; year nodes stay collapsed until SeleccionarPeriodo or the
        ' user opens one.
        tvnPeriodos.Expand()

    End Sub

    ''' <summary>
    ''' Opens the tree at one liquidation: it collapses every year, expands the year node keyed by
    ''' anio, selects the month node keyed MM/yyyy, reloads the list and selects the row keyed by
    ''' the liquidation number. For anio 2024, mes 3 and liquidacion 2 the three lookups use 2024,
    ''' 03/2024 and 2.
    ''' </summary>
    Private Sub SeleccionarPeriodo(anio As Short, mes As Short, liquidacion As Short)

        Dim tvnPeriodo As TreeNode

        For Each tvnPeriodo In tv.Nodes(0).Nodes
            tvnPeriodo.Collapse()
        Next

        ' EXISTE is asked before any key lookup, because a missing year or month key would return
        ' Nothing and the Expand or LoadLV call after it would fail. When it returns False nothing
        ' is selected and the list keeps its rows.
        If oSJ_LIQUIDACIONES.EXISTE(anio, mes, liquidacion) Then
            tv.Nodes(0).Nodes(anio.ToString).Expand()
            tv.SelectedNode = tv.Nodes(0).Nodes(anio.ToString).Nodes(Format(mes, "00") & "/" & anio.ToString)
            LoadLV(tv.SelectedNode)

            ' LTrim turns the Short into text such as 2, the same form as the key LoadLV gives
            ' each row, so Selected and Focused land on the matching row.
            lv.Items(LTrim(liquidacion)).Selected = True
            lv.Items(LTrim(liquidacion)).Focused = True
        End If

    End Sub

    ''' <summary>
    ''' Clears and refills lv with every liquidation of the month named by Nodo, ordered by
    ''' liquidation number, taking year and month back from the node key through GetAnioPeriodo and
    ''' GetMesPeriodo. Other handlers rely on the column order built here: SubItems(1) holds the
    ''' lock mark, SubItems(2) the MM/yyyy period and SubItems(3) the two-digit liquidation number,
    ''' which they parse to find the record.
    ''' </summary>
    Private Sub LoadLV(Nodo As TreeNode)

        Dim cmdSqlServer As SqlCommand
        Dim drdLiquidacion As SqlDataReader
        Dim lviItem As ListViewItem
        Dim imagen As Integer
        Dim recibos As Integer

        ' Any node that is not a month is ignored, which also leaves the previous rows in place.
        If Nodo.Level >= 2 Then

            lv.Items.Clear()

            ' Each call opens its own connection, which the Using block closes once the list is
            ' full.
            Using cnxSqlServer = New SqlConnection(CADENA_CONEXION_SQLSERVER)

                cnxSqlServer.Open()

                cmdSqlServer = New SqlCommand("SELECT * " _
                                              & "FROM SJ_LIQUIDACIONES " _
                                              & "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " _
                                              & "AND ANIO = " & GalteMex.Module1.GetAnioPeriodo(Nodo.Name).ToString & " " _
                                              & "AND MES = " & Format(GalteMex.Module1.GetMesPeriodo(Nodo.Name), "00") & " " _
                                              & "ORDER BY LIQUIDACION", cnxSqlServer)

                Using cmdSqlServer
                    drdLiquidacion = cmdSqlServer.ExecuteReader

                    Using drdLiquidacion
                        While drdLiquidacion.Read
                            ' Image 0 goes only to the row matching all three active values; -1
                            ' shows no image.
                            If CShort(drdLiquidacion("anio")) = SJ_ANIO_ACTIVADO And CShort(drdLiquidacion("mes")) = SJ_MES_ACTIVADO And CShort(drdLiquidacion("liquidacion")) = SJ_LIQUIDACION_ACTIVADO Then
                                imagen = 0
                            Else
                                imagen = -1
                            End If

                            ' Counts the receipts of this liquidation for the receipts column; the
                            ' count query runs once for every row added.
                            recibos = CInt(New SqlCommand("SELECT COUNT(*) " _
                                                          & "FROM SJ_LIQUIDACIONES_RECIBOS " _
                                                          & "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " _
                                                          & "AND ANIO = " & drdLiquidacion("anio").ToString & " " _
                                                          & "AND MES = " & drdLiquidacion("mes").ToString & " " _
                                                          & "AND LIQUIDACION = " & drdLiquidacion("liquidacion").ToString, cnxSqlServer).ExecuteScalar())

                            ' The item key is the liquidation number without leading blanks and
                            ' the item text is empty, so the visible data all comes from the
                            ' subitems added next; the key is what SeleccionarPeriodo selects by.
                            lviItem = lv.Items.Add(LTrim(drdLiquidacion("liquidacion").ToString), "", imagen)

                            ' An X in the second column shows a closed liquidation; the lock and
                            ' unlock handlers rewrite this same cell without reloading the list.
                            If CBool(drdLiquidacion("cerrado")) Then
                                lviItem.SubItems.Add("X")
                            Else
                                lviItem.SubItems.Add("")
                            End If

                            ' Builds the period text MM/yyyy, so mes 3 and anio 2024 give 03/2024;
                            ' the edit, delete, lock and activate handlers parse it back with
                            ' GetAnioPeriodo and GetMesPeriodo.
                            lviItem.SubItems.Add(Format(Format(drdLiquidacion("mes"), "00") & "/" & Format(drdLiquidacion("anio"), "0000"), ""))
                            lviItem.SubItems.Add(Format(drdLiquidacion("liquidacion"), "00"))
                            lviItem.SubItems.Add(drdLiquidacion("tipo_liquidacion").ToString)
                            lviItem.SubItems.Add(drdLiquidacion("descripcion").ToString)
                            ' A NULL liquidation date shows as an empty cell instead of being
                            ' formatted.
                            If Not IsDBNull(drdLiquidacion("fecha_liquidacion")) Then
                                lviItem.SubItems.Add(Format(drdLiquidacion("fecha_liquidacion"), "dd/MM/yyyy"))
                            Else
                                lviItem.SubItems.Add("")
                            End If
                            ' The receipts count from the query above lands in the eighth column,
                            ' after the liquidation date.
                            lviItem.SubItems.Add(recibos.ToString)

                            ' The payment date follows the same rule: NULL gives an empty cell.
                            If drdLiquidacion("FECHA_PAGO") IsNot DBNull.Value Then
                                lviItem.SubItems.Add(Format(drdLiquidacion("FECHA_PAGO"), "dd/MM/yyyy"))
                            Else
                                lviItem.SubItems.Add("")
                            End If
                            lviItem.SubItems.Add(drdLiquidacion("comentarios").ToString)

                        End While
                    End Using
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Makes a liquidation the active period: it sets the three shared values, copies them into
    ''' oConfiguracionLocalCUIT and calls Grabar on it, reselects the row, asks frmSJ_Menu to
    ''' refresh its active-period display and confirms with a message. The shared values must be set
    ''' before SeleccionarPeriodo, because the LoadLV call inside it draws the active-row image from
    ''' them.
    ''' </summary>
    Private Sub Activar(anio As Short, mes As Short, liquidacion As Short)
        SJ_ANIO_ACTIVADO = anio
        SJ_MES_ACTIVADO = mes
        SJ_LIQUIDACION_ACTIVADO = liquidacion

        oConfiguracionLocalCUIT.SJ_ANIO = anio
        oConfiguracionLocalCUIT.SJ_MES = mes
        oConfiguracionLocalCUIT.SJ_LIQUIDACION = liquidacion
        oConfiguracionLocalCUIT.Grabar()

        SeleccionarPeriodo(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)

        ' The menu is told only after the shared values are set, so its display reads the new
        ' period.
        Call frmSJ_Menu.MostrarPeriodoActivo()

        MessageBox.Show("El período ha sido establecido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Double-clicking a selected row activates it through the toolbar handler, which also closes
    ''' the form.
    ''' </summary>
    Private Sub lv_DoubleClick(sender As Object, e As EventArgs) Handles lv.DoubleClick
        If lv.SelectedItems.Count <> 0 Then
            ActivarToolStripButton1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Creates a liquidation from the values entered in frmSJ_Movimientos_periodos_grabar. It
    ''' parses the dates and the period, looks up the clase of the chosen concepts group to derive
    ''' the worked-days range, inserts the record inside a transaction, then rebuilds the tree,
    ''' selects the new entry and offers to activate it.
    ''' </summary>
    Private Sub NuevoToolStripButton1_Click(sender As Object, e As EventArgs) Handles NuevoToolStripButton1.Click

        Dim anio, mes, liquidacion As Short
        Dim guardado As Boolean


        ' Nothing gives 0 for a Short; anio and mes are set from the dialog later, while
        ' liquidacion is not reassigned anywhere in this method.
        anio = Nothing
        mes = Nothing
        liquidacion = Nothing

        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "PERIODOS") Then

            ' guardado becomes True only after the insert has committed; a cancelled dialog leaves
            ' it False, so the refresh below is skipped.
            guardado = False

            With frmSJ_Movimientos_periodos_grabar

                ' The dialog is the form's default instance; once ShowDialog returns, cancelado
                ' tells whether the user backed out.
                .ShowDialog()

                If .cancelado Then

                    'nada 

                Else
                    Dim Fecha_liquidacion As Date

                    Dim Mes_trabajado_desde As Date
                    Dim Mes_trabajado_hasta As Date

                    Dim objFecha_pago As Date
                    Dim objFecha_retencion As Date
                    Dim clase As Short


                    ' The liquidation and payment dates are parsed without a blank check, so the
                    ' dialog must hold valid dates in both; GetAnioPeriodo and GetMesPeriodo take
                    ' year and month from the MM/yyyy period text.
                    Fecha_liquidacion = CDate(.txtFecha_liquidacion.Text)
                    anio = GetAnioPeriodo(.txtPeriodo.Text)
                    mes = GetMesPeriodo(.txtPeriodo.Text)

                    objFecha_pago = Date.Parse(.txtFecha_pago.Text)
                    ' The retention date is optional: a blank mask reads as two spaces, a slash,
                    ' two spaces and a slash, and in that case the Date default value is used
                    ' instead of parsing.
                    If .txtFecha_retencion.Text <> "  /  /" Then
                        objFecha_retencion = Date.Parse(.txtFecha_retencion.Text)
                    Else
                        objFecha_retencion = Nothing
                    End If


                    Using cnxSqlServer As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cnxSqlServer.Open()
                        ' The clase of the concepts group chosen in the dialog decides the
                        ' worked-days range; the group is matched on DESCRIPCION through a
                        ' parameter, and the first row returned is used.
                        Using cmdSqlServer = New SqlClient.SqlCommand("SELECT * " _
                                                                         & "FROM SJ_TABLA_TIPOS_LIQUIDACION " _
                                                                           & "WHERE DESCRIPCION = @DESCRIPCION", cnxSqlServer)
                            cmdSqlServer.Parameters.AddWithValue("@DESCRIPCION", .txtGrupo_conceptos.Text)
                            Using drdTipos_liquidacion As SqlDataReader = cmdSqlServer.ExecuteReader()

                                ' The concepts group text must match a row, since clase is read
                                ' right after Read without testing its result.
                                drdTipos_liquidacion.Read()

                                clase = CShort(drdTipos_liquidacion("clase"))

                                ' clase 0 covers the whole month, clase 1 the first fortnight and
                                ' any other value the second fortnight. DateSerial with day 0 of
                                ' the following month gives the last day of this one: anio 2024
                                ' and mes 2 give 29/02/2024, and mes 12 rolls over as
                                ' DateSerial(2024, 13, 0), which is 31/12/2024.
                                If clase = 0 Then
                                    Mes_trabajado_desde = DateSerial(anio, mes, 1)                      'primer dia de este mes
                                    Mes_trabajado_hasta = DateSerial(anio, mes + 1, 0)                  'ultimo dia de este mes

                                ElseIf clase = 1 Then

                                    Mes_trabajado_desde = DateSerial(anio, mes, 1)                      'primer dia de este mes
                                    Mes_trabajado_hasta = DateSerial(anio, mes, 15)

                                Else
                                    ' For example, a clase of 2 in April 2024 yields 16/04/2024 to
                                    ' 30/04/2024.
                                    Mes_trabajado_desde = DateSerial(anio, mes, 16)
                                    Mes_trabajado_hasta = DateSerial(anio, mes + 1, 0)

                                End If

                                drdTipos_liquidacion.Close()

                            End Using
                        End Using
                    End Using

                    ' The insert uses a second connection, opened after the lookup connection has
                    ' been closed by its Using block.
                    Using cnxSqlServer As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cnxSqlServer.Open()

                        ' The insert runs in its own transaction. If INSERT throws, Commit is
                        ' never reached and disposing the connection rolls the transaction back;
                        ' the exception then leaves this handler before guardado is set.
                        Dim tranSqlServer = cnxSqlServer.BeginTransaction

                        oSJ_LIQUIDACIONES.INSERT(tranSqlServer,
                                                 anio,
                                                 mes,
                                                 liquidacion,
                                                 .txtDescripcion.Text,
                                                 Fecha_liquidacion,
                                                 .txtGrupo_conceptos.Text,
                                                 .txtGrupo_legajos.Text,
                                                 objFecha_retencion,
                                                 .txtLugar_retencion.Text,
                                                 .txtObservaciones.Text,
                                                 False,
                                                 clase,
                                                 Mes_trabajado_desde,
                                                 Mes_trabajado_hasta,
                                                 objFecha_pago)

                        tranSqlServer.Commit()

                    End Using

                    guardado = True

                End If

                .Close()

                ' The tree is rebuilt first so that a new year or month node exists before
                ' SeleccionarPeriodo looks it up by key.
                If guardado Then
                    LoadTV()
                    SeleccionarPeriodo(anio, mes, liquidacion)

                    ' Answering Yes runs Activar, which saves the new entry as the active period
                    ' and shows its own message before the saved message below.
                    If MessageBox.Show("Desea activar la nueva liquidación?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        Activar(anio, mes, liquidacion)
                    End If

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

            End With

        End If

    End Sub

    ''' <summary>
    ''' Edits the selected liquidation with the same dialog, prefilled with its period and number
    ''' from columns 2 and 3. Those two fields are disabled so the record key cannot change, the
    ''' clase and worked-days range are derived as in the create handler, and the record is written
    ''' through UPDATE.
    ''' </summary>
    Private Sub ModificarToolStripButton1_Click(sender As Object, e As EventArgs) Handles ModificarToolStripButton1.Click

        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "PERIODOS") Then

            If lv.SelectedItems.Count <> 0 Then

                With frmSJ_Movimientos_periodos_grabar

                    .txtPeriodo.Text = lv.SelectedItems(0).SubItems(2).Text
                    .txtLiquidacion.Text = lv.SelectedItems(0).SubItems(3).Text
                    .txtPeriodo.Enabled = False
                    .txtLiquidacion.Enabled = False

                    .ShowDialog()

                    If .cancelado Then

                        'nada 

                    Else
                        Dim Fecha_liquidacion As Date
                        Dim anio, mes As Short

                        Dim objFecha_pago As Date
                        Dim objFecha_retencion As Date
                        Dim clase As Integer

                        Dim Mes_trabajado_desde As Date
                        Dim Mes_trabajado_hasta As Date


                        ' Year and month come from the disabled period field, which still holds
                        ' the MM/yyyy text copied from the row.
                        anio = GetAnioPeriodo(.txtPeriodo.Text)
                        mes = GetMesPeriodo(.txtPeriodo.Text)

                        ' Unlike the create handler, a blank liquidation date is accepted here. It is
                        ' passed as the Date default value, which UPDATE stores as NULL.
                        If .txtFecha_liquidacion.Text <> "  /  /" Then
                            Fecha_liquidacion = CDate(.txtFecha_liquidacion.Text)
                        Else
                            Fecha_liquidacion = Nothing
                        End If

                        ' Unlike the two optional dates, the payment date is parsed without a
                        ' blank check.
                        objFecha_pago = Date.Parse(.txtFecha_pago.Text)
                        If .txtFecha_retencion.Text <> "  /  /" Then
                            objFecha_retencion = Date.Parse(.txtFecha_retencion.Text)
                        Else
                            objFecha_retencion = Nothing
                        End If


                        Using cnxSqlServer As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                            cnxSqlServer.Open()
                            Using cmdSqlServer = New SqlClient.SqlCommand("SELECT * " _
                                                                             & "FROM SJ_TABLA_TIPOS_LIQUIDACION " _
                                                                               & "WHERE DESCRIPCION = @DESCRIPCION", cnxSqlServer)
                                cmdSqlServer.Parameters.AddWithValue("@DESCRIPCION", .txtGrupo_conceptos.Text)
                                Dim drdTipos_liquidacion As SqlDataReader = cmdSqlServer.ExecuteReader()

                                drdTipos_liquidacion.Read()

                                ' The same three clase cases as in the create handler set the
                                ' worked-days range; clase 1 in March 2024, for example, gives
                                ' 01/03/2024 to 15/03/2024.
                                clase = CShort(drdTipos_liquidacion("clase"))

                                If clase = 0 Then
                                    Mes_trabajado_desde = DateSerial(anio, mes, 1)                      'primer dia de este mes
                                    Mes_trabajado_hasta = DateSerial(anio, mes + 1, 0)                  'ultimo dia de este mes

                                ElseIf clase = 1 Then

                                    Mes_trabajado_desde = DateSerial(anio, mes, 1)                      'primer dia de este mes
                                    Mes_trabajado_hasta = DateSerial(anio, mes, 15)

                                Else
                                    Mes_trabajado_desde = DateSerial(anio, mes, 16)
                                    Mes_trabajado_hasta = DateSerial(anio, mes + 1, 0)

                                End If

                                drdTipos_liquidacion.Close()

                            End Using
                        End Using


                        ' Only the UPDATE and the refresh after it are guarded; a failure shows
                        ' the error text with a notice and falls through to the Dispose below.
                        Try

                            ' The key passed to UPDATE is read again from the disabled dialog
                            ' fields, so it is the selected row's period and number.
                            oSJ_LIQUIDACIONES.UPDATE(GetAnioPeriodo(.txtPeriodo.Text),
                                                     GetMesPeriodo(.txtPeriodo.Text),
                                                     Short.Parse(.txtLiquidacion.Text),
                                                     .txtDescripcion.Text,
                                                     Fecha_liquidacion,
                                                     .txtGrupo_conceptos.Text,
                                                     .txtGrupo_legajos.Text,
                                                     objFecha_retencion,
                                                     .txtLugar_retencion.Text,
                                                     .txtObservaciones.Text,
                                                     False,
                                                     clase,
                                                     Mes_trabajado_desde,
                                                     Mes_trabajado_hasta,
                                                     objFecha_pago)


                            LoadTV()
                            ' Mid takes four characters from position 4 of the MM/yyyy text,
                            ' giving 2024 from 03/2024, which is the year node key; the month node
                            ' key is the period text itself.
                            LoadLV(tv.Nodes(0).Nodes(Mid(.txtPeriodo.Text, 4, 4)).Nodes(.txtPeriodo.Text))
                            SeleccionarPeriodo(GetAnioPeriodo(.txtPeriodo.Text), GetMesPeriodo(.txtPeriodo.Text), Short.Parse(.txtLiquidacion.Text))

                            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        Catch sqlEx As Exception
                            MessageBox.Show(sqlEx.Message & vbCrLf & vbCrLf & "No se pudo grabar el registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try

                    End If

                    ' Dispose discards the default instance, so the next access creates a fresh
                    ' dialog and the disabled period and number fields do not carry over into a
                    ' later create.
                    .Dispose()

                End With

            End If

        End If

    End Sub

    ''' <summary>
    ''' Deletes the selected liquidation only when it is the single selected row and no dependent
    ''' table holds rows for its REGISTRO_CUIT, year, month and number. The dependent tables are
    ''' counted one by one on a single connection, and the first non-zero count stops the method
    ''' with a message naming what is loaded; the user is asked to confirm only after every check
    ''' has passed.
    ''' </summary>
    Private Sub BorrarToolStripButton1_Click(sender As Object, e As EventArgs) Handles BorrarToolStripButton1.Click

        Dim anio, mes, liquidacion As Short
        Dim cantidad As Integer
        Dim Resul As Integer

        If oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "PERIODOS") Then

            If lv.SelectedItems.Count = 0 Then
                ' Deleting works on exactly one row; zero or several selected rows only show a
                ' message.
                MessageBox.Show("Seleccione un período.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ElseIf lv.SelectedItems.Count > 1 Then
                MessageBox.Show("Seleccione un período por vez.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Else
                ' Year, month and number come from columns 2 and 3 of the row, so 03/2024 and 02
                ' give 2024, 3 and 2.
                anio = GetAnioPeriodo(lv.SelectedItems(0).SubItems(2).Text)
                mes = GetMesPeriodo(lv.SelectedItems(0).SubItems(2).Text)
                liquidacion = Short.Parse(lv.SelectedItems(0).SubItems(3).Text)

                Using cnxSqlServer As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cnxSqlServer.Open()

                    'tabla dependiente
                    Using cmdSqlServer = New SqlClient.SqlCommand("SELECT COUNT(*) " _
                                              & "FROM SJ_LIQUIDACIONES_RECIBOS " _
                                              & "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " _
                                              & "AND ANIO = " & anio & " " _
                                              & "AND MES = " & mes & " " _
                                              & "AND LIQUIDACION = " & liquidacion, cnxSqlServer)

                        ' ExecuteScalar returns the COUNT as an Object, which the assignment
                        ' converts to the Integer.
                        cantidad = cmdSqlServer.ExecuteScalar()

                    End Using

                    ' Receipts are checked first; Exit Sub inside the Using still closes the
                    ' connection.
                    If cantidad > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene recibos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'tabla dependiente
                    Using cmdSqlServer = New SqlClient.SqlCommand("SELECT COUNT(*) " _
                                              & "FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE " _
                                              & "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " _
                                              & "AND ANIO = " & anio & " " _
                                              & "AND MES = " & mes & " " _
                                              & "AND LIQUIDACION = " & liquidacion, cnxSqlServer)

                        cantidad = cmdSqlServer.ExecuteScalar()

                    End Using

                    ' The checks that follow cover the per-employee variable concept tables for
                    ' importe, porcentaje, precio, cantidad, incluir and valido, each with its own
                    ' message ending in por legajo.
                    If cantidad > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo importe de conceptos variables por legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'tabla dependiente
                    Using cmdSqlServer = New SqlClient.SqlCommand("SELECT COUNT(*) " _
                                             & "FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE " _
                                             & "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " _
                                             & "AND ANIO = " & anio & " " _
                                             & "AND MES = " & mes & " " _
                                             & "AND LIQUIDACION = " & liquidacion, cnxSqlServer)

                        cantidad = cmdSqlServer.ExecuteScalar()

                    End Using

                    If cantidad > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo porcentaje de conceptos variables por legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'tabla dependiente
                    Using cmdSqlServer = New SqlClient.SqlCommand("SELECT COUNT(*) " _
                                             & "FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO " _
                                             & "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " _
                                             & "AND ANIO = " & anio & " " _
                                             & "AND MES = " & mes & " " _
                                             & "AND LIQUIDACION = " & liquidacion, cnxSqlServer)

                        cantidad = cmdSqlServer.ExecuteScalar()

                    End Using

                    If cantidad > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo precio de conceptos variables por legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'tabla dependiente
                    Using cmdSqlServer = New SqlClient.SqlCommand("SELECT COUNT(*) " _
                                             & "FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO " _
                                             & "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " _
                                             & "AND ANIO = " & anio & " " _
                                             & "AND MES = " & mes & " " _
                                             & "AND LIQUIDACION = " & liquidacion, cnxSqlServer)

                        cantidad = cmdSqlServer.ExecuteScalar()

                    End Using

                    If cantidad > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo precio de conceptos variables por legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'tabla dependiente
                    Using cmdSqlServer = New SqlClient.SqlCommand("SELECT COUNT(*) " _
                                             & "FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD " _
                                             & "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " _
                                             & "AND ANIO = " & anio & " " _
                                             & "AND MES = " & mes & " " _
                                             & "AND LIQUIDACION = " & liquidacion, cnxSqlServer)

                        cantidad = cmdSqlServer.ExecuteScalar()

                    End Using

                    If cantidad > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo cantidad de conceptos variables por legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'tabla dependiente
                    Using cmdSqlServer = New SqlClient.SqlCommand("SELECT COUNT(*) " _
                                             & "FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR " _
                                             & "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " _
                                             & "AND ANIO = " & anio & " " _
                                             & "AND MES = " & mes & " " _
                                             & "AND LIQUIDACION = " & liquidacion, cnxSqlServer)

                        cantidad = cmdSqlServer.ExecuteScalar()

                    End Using

                    If cantidad > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo incluir de conceptos variables por legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'tabla dependiente
                    Using cmdSqlServer = New SqlClient.SqlCommand("SELECT COUNT(*) " _
                                             & "FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO " _
                                             & "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " _
                                             & "AND ANIO = " & anio & " " _
                                             & "AND MES = " & mes & " " _
                                             & "AND LIQUIDACION = " & liquidacion, cnxSqlServer)

                        cantidad = cmdSqlServer.ExecuteScalar()

                    End Using

                    If cantidad > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo valido   de conceptos variables por legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'tabla dependiente
                    Using cmdSqlServer = New SqlClient.SqlCommand("SELECT COUNT(*) " _
                                              & "FROM SJ_LIQUIDACIONES_CONCEPTOS_IMPORTE " _
                                              & "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " _
                                              & "AND ANIO = " & anio & " " _
                                              & "AND MES = " & mes & " " _
                                              & "AND LIQUIDACION = " & liquidacion, cnxSqlServer)

                        cantidad = cmdSqlServer.ExecuteScalar()

                    End Using

                    ' From here the same kinds of checks run on the per-liquidation concept
                    ' tables, whose messages end in por liquidación.
                    If cantidad > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo importe de conceptos variables por liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'tabla dependiente
                    Using cmdSqlServer = New SqlClient.SqlCommand("SELECT COUNT(*) " _
                                             & "FROM SJ_LIQUIDACIONES_CONCEPTOS_PORCENTAJE " _
                                             & "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " _
                                             & "AND ANIO = " & anio & " " _
                                             & "AND MES = " & mes & " " _
                                             & "AND LIQUIDACION = " & liquidacion, cnxSqlServer)

                        cantidad = cmdSqlServer.ExecuteScalar()

                    End Using

                    If cantidad > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo porcentaje de conceptos variables por liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'tabla dependiente
                    Using cmdSqlServer = New SqlClient.SqlCommand("SELECT COUNT(*) " _
                                             & "FROM SJ_LIQUIDACIONES_CONCEPTOS_PRECIO " _
                                             & "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " _
                                             & "AND ANIO = " & anio & " " _
                                             & "AND MES = " & mes & " " _
                                             & "AND LIQUIDACION = " & liquidacion, cnxSqlServer)

                        cantidad = cmdSqlServer.ExecuteScalar()

                    End Using

                    If cantidad > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo precio de conceptos variables por liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'tabla dependiente
                    Using cmdSqlServer = New SqlClient.SqlCommand("SELECT COUNT(*) " _
                                              & "FROM SJ_LIQUIDACIONES_CONCEPTOS_PRECIO " _
                                              & "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " _
                                              & "AND ANIO = " & anio & " " _
                                              & "AND MES = " & mes & " " _
                                              & "AND LIQUIDACION = " & liquidacion, cnxSqlServer)

                        cantidad = cmdSqlServer.ExecuteScalar()

                    End Using

                    If cantidad > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo precio de conceptos variables por liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'tabla dependiente
                    Using cmdSqlServer = New SqlClient.SqlCommand("SELECT COUNT(*) " _
                                             & "FROM SJ_LIQUIDACIONES_CONCEPTOS_CANTIDAD " _
                                             & "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " _
                                             & "AND ANIO = " & anio & " " _
                                             & "AND MES = " & mes & " " _
                                             & "AND LIQUIDACION = " & liquidacion, cnxSqlServer)

                        cantidad = cmdSqlServer.ExecuteScalar()

                    End Using

                    If cantidad > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo cantidad de conceptos variables por liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'tabla dependiente
                    Using cmdSqlServer = New SqlClient.SqlCommand("SELECT COUNT(*) " _
                                             & "FROM SJ_LIQUIDACIONES_CONCEPTOS_INCLUIR " _
                                             & "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " _
                                             & "AND ANIO = " & anio & " " _
                                             & "AND MES = " & mes & " " _
                                             & "AND LIQUIDACION = " & liquidacion, cnxSqlServer)

                        cantidad = cmdSqlServer.ExecuteScalar()

                    End Using

                    If cantidad > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo incluir de conceptos variables por liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'tabla dependiente
                    Using cmdSqlServer = New SqlClient.SqlCommand("SELECT COUNT(*) " _
                                             & "FROM SJ_LIQUIDACIONES_CONCEPTOS_VALIDO " _
                                             & "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " _
                                             & "AND ANIO = " & anio & " " _
                                             & "AND MES = " & mes & " " _
                                             & "AND LIQUIDACION = " & liquidacion, cnxSqlServer)

                        cantidad = cmdSqlServer.ExecuteScalar()

                    End Using

                    If cantidad > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo valido   de conceptos variables por liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                End Using

                ' Button2 makes No the default. vbNo and DialogResult.No share the value 7, so the
                ' test below works on the Integer result.
                Resul = MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo,
                                          MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                If Resul = vbNo Then
                    'no hacemos nada
                Else
                    Using cnxSqlServer As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cnxSqlServer.Open()

                        Try

                            oSJ_LIQUIDACIONES.DELETE(anio, mes, liquidacion)

                            ' After the record is deleted, the row is removed from lv directly
                            ' instead of reloading the month.
                            lv.Items.Remove(lv.SelectedItems(0))

                            'borramos el periodo
                            If lv.Items.Count = 0 Then
                                ' When the last liquidation of a month is gone, its month node is
                                ' removed from the tree. If another node is left selected, LoadLV
                                ' refreshes the list for it, which changes nothing unless that
                                ' node is a month.
                                tv.Nodes.Remove(tv.SelectedNode)

                                If Not IsNothing(tv.SelectedNode) Then
                                    LoadLV(tv.SelectedNode)
                                End If

                            End If

                            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)


                        Catch sqlEx As Exception
                            ' A failure in DELETE or in the list and tree updates after it shows
                            ' the error text with a notice; when DELETE itself throws, the row and
                            ' node stay as they were.
                            MessageBox.Show(sqlEx.Message & vbCrLf & vbCrLf & "No se pudo borrar el registro.", "ATENCION", MessageBoxButtons.OKCancel)
                        End Try

                    End Using

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Activates the first selected row, taking year and month from column 2 and the number from
    ''' column 3, and closes the form once Activar has saved and announced the new active period.
    ''' </summary>
    Private Sub ActivarToolStripButton1_Click(sender As Object, e As EventArgs) Handles ActivarToolStripButton1.Click

        If lv.SelectedItems.Count <> 0 Then
            Activar(GetAnioPeriodo(lv.SelectedItems(0).SubItems(2).Text), GetMesPeriodo(lv.SelectedItems(0).SubItems(2).Text), Short.Parse(lv.SelectedItems(0).SubItems(3).Text))

            Close()

        End If

    End Sub

    ''' <summary>
    ''' Locks the selected liquidation. The closed state is read from the database through
    ''' SELECT_CERRADO, not from the X column, and an already locked entry only shows a warning.
    ''' </summary>
    Private Sub BloquearToolStripButton1_Click(sender As Object, e As EventArgs) Handles BloquearToolStripButton1.Click

        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "PERIODOS") AndAlso lv.SelectedItems.Count <> 0 Then
            If oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(lv.SelectedItems(0).SubItems(2).Text), GetMesPeriodo(lv.SelectedItems(0).SubItems(2).Text), Short.Parse(lv.SelectedItems(0).SubItems(3).Text)) Then
                MessageBox.Show("Está bloqueado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub

            Else
                If lv.SelectedItems.Count <> 0 Then
                    ' No is the default button, so pressing Enter cancels; any other answer locks.
                    Select Case MessageBox.Show("Al bloquear el Período no podrá agregar, borrar o modificar recibos en este período." & vbCrLf & vbCrLf & _
                                                "Desea bloquearlo?", "ATENCION", MessageBoxButtons.YesNo, _
                                                MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                        Case DialogResult.No
                            'no hacemos nada 

                        Case Else
                            ' UPDATE_BLOQUEAR with True stores the lock, and the X mark is written
                            ' straight into the row's second column without reloading.
                            oSJ_LIQUIDACIONES.UPDATE_BLOQUEAR(GetAnioPeriodo(lv.SelectedItems(0).SubItems(2).Text), GetMesPeriodo(lv.SelectedItems(0).SubItems(2).Text), Short.Parse(lv.SelectedItems(0).SubItems(3).Text), True)
                            lv.SelectedItems(0).SubItems(1).Text = "X"

                            MessageBox.Show("El período ha sido bloqueado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End Select
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Mirror of the lock handler: it requires SELECT_CERRADO to return True, calls UPDATE_BLOQUEAR
    ''' with False and clears the X mark in the second column.
    ''' </summary>
    Private Sub DesbloquearToolStripButton1_Click(sender As Object, e As EventArgs) Handles DesbloquearToolStripButton1.Click

        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "PERIODOS") AndAlso lv.SelectedItems.Count <> 0 Then
            If Not oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(lv.SelectedItems(0).SubItems(2).Text), GetMesPeriodo(lv.SelectedItems(0).SubItems(2).Text), Short.Parse(lv.SelectedItems(0).SubItems(3).Text)) Then
                MessageBox.Show("No está bloqueado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub

            Else
                If lv.SelectedItems.Count <> 0 Then
                    Select Case MessageBox.Show("Al desbloquear el Período permitirá agregar, borrar o modificar recibos en este período." & vbCrLf & vbCrLf & _
                                                "Desea desbloquearlo?", "ATENCION", MessageBoxButtons.YesNo, _
                                                MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                        Case DialogResult.No
                            'no hacemos nada 

                        Case Else
                            oSJ_LIQUIDACIONES.UPDATE_BLOQUEAR(GetAnioPeriodo(lv.SelectedItems(0).SubItems(2).Text), GetMesPeriodo(lv.SelectedItems(0).SubItems(2).Text), Short.Parse(lv.SelectedItems(0).SubItems(3).Text), False)
                            lv.SelectedItems(0).SubItems(1).Text = ""

                            MessageBox.Show("El período ha sido desbloqueado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End Select
                End If

            End If


        End If
    End Sub

    ''' <summary>
    ''' Both exit controls share cmdSalir_Click, which only closes the form.
    ''' </summary>
    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        cmdSalir_Click(sender, e)
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Close()
    End Sub

End Class
