' Lets the user browse, create, edit, delete, lock, unlock and activate monthly tax-liquidation
' periods for the current REGISTRO_CUIT. LoadTV fills the tree with one node per year, keyed by
' the year text. LoadLV fills the list with that year's months, keyed by the month number text,
' and SeleccionarPeriodo relies on both keys to jump to a given year and month. The action
' handlers read year and month back from the list's third column (SubItems(2)) through
' GetAnioPeriodo and GetMesPeriodo, so the layout LoadLV builds for that column must stay
' parseable. The active period lives in the shared LI_ANIO_ACTIVADO and LI_MES_ACTIVADO values,
' which Activar writes and LoadLV reads to mark the active month with image 0.
Imports GalteMex
Imports GalteMex.Module1
Imports GalteMex.LI_Module1
Imports System.Data.SqlClient
Imports Melrilia_Logger.Module1
Imports TellaNo.oSeguridad

Public Class frmLI_Movimientos_periodos


    ''' <summary>
    ''' The tree is built first because SeleccionarPeriodo looks up year nodes by key and would find
    ''' nothing in an empty tree.
    ''' </summary>
    Private Sub frmMovimientosPeriodos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Carga el arbol con los nodos de los períodos
        LoadTV()

        ' Zero means no period is active, so nothing is preselected.
        If LI_ANIO_ACTIVADO <> 0 Then
            SeleccionarPeriodo(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO)
        End If


    End Sub

    Private Sub tv_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tv.NodeMouseClick
        ' Level 0 is the "Periodos" root, which has no months of its own; only year nodes at level
        ' 1 load the list.
        If e.Node.Level >= 1 Then
            LoadLV(e.Node)
        End If
    End Sub

    ''' <summary>
    ''' Clearing the tree first makes it possible to call this again after an insert, as
    ''' NuevoToolStripButton1_Click does, without duplicating nodes.
    ''' </summary>
    Private Sub LoadTV()

        'Carga el Treeview de la izquierda con los nodos=años
        tv.Nodes.Clear()

        ' The root is always Nodes(0), which SeleccionarPeriodo and BorrarToolStripButton1_Click
        ' address directly.
        With tv.Nodes.Add("Periodos", "Períodos", 0, 0)

            Using cn As New System.Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

                cn.Open()

                ' GROUP BY yields one row per distinct year, newest first, so each year appears
                ' once even though LI_PERIODOS holds one row per month.
                Using cm As New System.Data.SqlClient.SqlCommand("SELECT ANIO FROM LI_PERIODOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT GROUP BY ANIO ORDER BY ANIO DESC", cn)
                    cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)

                    Dim dr As System.Data.SqlClient.SqlDataReader

                    dr = cm.ExecuteReader

                    While dr.Read

                        ' Key and text are both the year string; SeleccionarPeriodo and the delete
                        ' handler find this node with anio.ToString, so both sides must produce
                        ' the same text.
                        .Nodes.Add(dr("anio").ToString, dr("anio").ToString, 0, 0)

                    End While

                    dr.Close()

                End Using

            End Using

            ' Expanding the root after filling shows the year nodes at once, while the year nodes
            ' themselves stay collapsed.
            .Expand()

        End With

    End Sub

    Private Sub SeleccionarPeriodo(ByVal anio As Int16, ByVal mes As Int16)

        'expande el nodo correspondiente al año y va directo al mes que corresponde.
        For Each nodo As TreeNode In tv.Nodes.Item(0).Nodes
            ' Collapsing every year first leaves only the target year open; if EXISTE reports no
            ' such period, nothing is selected and the list keeps its current content.
            nodo.Collapse()
        Next

        If oLI_PERIODOS.EXISTE(anio, mes) Then
            tv.Nodes.Item(0).Nodes(anio.ToString).Expand()
            tv.SelectedNode = tv.Nodes.Item(0).Nodes(anio.ToString)

            ' The list must be loaded before the month item can be looked up by its key.
            LoadLV(tv.SelectedNode)

            ' This key must match the one LoadLV uses: month 3 gives CInt 3 and CStr "3", and
            ' LoadLV keys the same row with "3" from dr("mes").ToString.
            lv.Items(LTrim(CStr(CInt(mes)))).Selected = True
            lv.Items(LTrim(CStr(CInt(mes)))).Focused = True
        End If

    End Sub


    Private Sub LoadLV(ByVal Nodo As TreeNode)

        'Carga el ListView de la derecha con el detalle de los períodos del año
        'correspondiente al nodo del treeview
        If Nodo.Level >= 1 Then

            ' Clearing here means each call replaces the list rather than appending to it.
            lv.Items.Clear()

            Using cn As New System.Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

                cn.Open()

                Dim sql As String
                sql = "SELECT * FROM LI_PERIODOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO ORDER BY MES"

                Using cm As New System.Data.SqlClient.SqlCommand(sql, cn)
                    cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    ' The year node's key, its year text, is passed as the @ANIO value.
                    cm.Parameters.AddWithValue("@ANIO", Nodo.Name)
                    Using dr As System.Data.SqlClient.SqlDataReader = cm.ExecuteReader

                        Dim Image As Integer
                        While dr.Read

                            ' The active period is drawn with image 0, and -1 leaves an item
                            ' without an image, so only the row matching the active year and month
                            ' is marked.
                            If CType(dr("anio"), Int16) = LI_ANIO_ACTIVADO And CType(dr("mes"), Int16) = LI_MES_ACTIVADO Then
                                Image = 0
                            Else
                                Image = -1
                            End If

                            ' The item's own text is empty. The columns follow as SubItems(1) for
                            ' the locked mark, SubItems(2) for the period and SubItems(3) for
                            ' observations, and the handlers below address them by those indexes.
                            With lv.Items.Add(LTrim(dr("mes").ToString), "", Image)
                                If CBool(dr("cerrado")) Then
                                    .SubItems.Add("X")
                                Else
                                    .SubItems.Add("")
                                End If

                                ' Builds the period column that the handlers parse back: month 3
                                ' becomes "03", the year is padded to four digits, and the month
                                ' description from oTIPOS_MES follows after " - ".
                                .SubItems.Add(Format(Format(dr("mes"), "00") & "/" & Format(dr("anio"), "0000"), "") & " - " & oTIPOS_MES.SELECT_DESCRIPCION(CType(dr("MES"), Byte)))
                                .SubItems.Add(dr("observaciones").ToString)
                            End With


                        End While
                    End Using
                End Using
            End Using
        End If

    End Sub


    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' The in-memory active period is set first and then stored through
    ''' oConfiguracionLocalCUIT.Grabar. Because the globals change before SeleccionarPeriodo reloads
    ''' the list, the new active month is already drawn with image 0, and the menu status label is
    ''' refreshed afterwards.
    ''' </summary>
    Private Sub Activar(ByVal anio As Int16, ByVal mes As Int16)

        LI_ANIO_ACTIVADO = anio
        LI_MES_ACTIVADO = mes

        oConfiguracionLocalCUIT.LI_ANIO = anio
        oConfiguracionLocalCUIT.LI_MES = mes
        oConfiguracionLocalCUIT.Grabar()

        SeleccionarPeriodo(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO)
        My.Forms.frmLI_Menu.UpdateStatusLabelPeriodo()

        MessageBox.Show("El período ha sido establecido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub


    Private Sub lv_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lv.DoubleClick

        ' A double-click acts like the Activar button, which also closes this form.
        If lv.SelectedItems.Count <> 0 Then
            ActivarToolStripButton1_Click(sender, e)
        End If

    End Sub

    Private Sub NuevoToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton1.Click

        ' The whole handler runs only when AGREGAR grants the add permission for this screen.
        If AGREGAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "PERIODOS") Then

            Dim CANCELADO As Boolean = False
            Dim anio As Int16
            Dim mes As Int16

            ' My.Forms returns the default instance; disposing it at the end of this block means
            ' the next use gets a fresh dialog with empty fields.
            With My.Forms.frmLI_Movimientos_periodos_grabar
                .ShowDialog()

                If Not .CANCELADO Then

                    Dim oData As New DataSetLI_PERIODOS

                    ' The CUIT's activities are read before the transaction opens so that each one
                    ' can be copied into the new period below.
                    Using da As New SqlDataAdapter("SELECT * FROM LI_TABLA_ACTIVIDADES WHERE REGISTRO_CUIT = @REGISTRO_CUIT", CADENA_CONEXION_SQLSERVER)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        da.Fill(oData.ACTIVIDADES)
                    End Using

                    CANCELADO = False
                    ' Year and month come from the dialog's period text, parsed by the same
                    ' helpers that read the list column.
                    anio = GetAnioPeriodo(.txtPeriodo.Text)
                    mes = GetMesPeriodo(.txtPeriodo.Text)

                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cn.Open()

                        ' The period row and its activity rows are written in one transaction. If
                        ' any insert throws, Commit is never reached, and the uncommitted work is
                        ' rolled back when the Using block closes the connection.
                        Dim T As SqlTransaction = cn.BeginTransaction

                        ' The new period starts unlocked (False) and takes the IVA condition from
                        ' the combo's selected value, converted first to Byte and then to the
                        ' enum.
                        oLI_PERIODOS.INSERT(T,
                                            anio,
                                            mes,
                                            CType(CType(.txtCondicion_iva.SelectedValue, Byte), mLI_TIPOS.LI_TiposCondicionIVAENUM),
                                            .chkNOCalcularIVAComputable.Checked,
                                            False,
                                            .txtObservaciones.Text)

                        ' Adds one period-activity row per CUIT activity, carrying its IIBB regime
                        ' and both percentages; with no activities, only the period row is
                        ' created.
                        For Each oActividades As DataSetLI_PERIODOS.ACTIVIDADESRow In oData.ACTIVIDADES
                            oLI_PERIODOS_ACTIVIDADES.INSERT(T,
                                                            anio,
                                                            mes,
                                                            oActividades.REGISTRO,
                                                            CType(oActividades.TIPO_REGIMEN_IIBB, mLI_TIPOS.LI_TiposRegimenIIBBENUM),
                                                            oActividades.PORCENTAJE_IIBB_INSCRIPTO,
                                                            oActividades.PORCENTAJE_IIBB_OTRO)
                        Next

                        T.Commit()
                    End Using
                    ' The tree is rebuilt because the period may belong to a year that had no node
                    ' yet; the new period is then selected.
                    LoadTV()
                    SeleccionarPeriodo(anio, mes)
                Else
                    CANCELADO = True
                End If

                .Dispose()
            End With

            ' Only a period that was actually saved is offered for activation.
            If Not CANCELADO Then
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                If MessageBox.Show("Desea activar la nueva liquidación?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    Activar(anio, mes)
                End If

            End If

        End If

    End Sub


    ''' <summary>
    ''' Opens the parameters dialog for the first selected period; the list is not reloaded
    ''' afterwards.
    ''' </summary>
    Private Sub ModificarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton1.Click

        If MODIFICAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "PERIODOS") Then

            If lv.SelectedItems.Count = 0 Then
                MostrarError("Seleccione el período a la derecha de la ventana.", "MOVIMIENTOS > PERÍODOS", "", Nothing)
                Exit Sub
            End If

            ' SubItems(2) is the "MM/YYYY - description" column built in LoadLV.
            Dim anio As Int16 = GetAnioPeriodo(lv.SelectedItems(0).SubItems(2).Text)
            Dim mes As Int16 = GetMesPeriodo(lv.SelectedItems(0).SubItems(2).Text)

            With My.Forms.frmLI_Movimientos_periodos_parametros
                .PARAMETRO_ANIO = anio
                .PARAMETRO_MES = mes

                .ShowDialog()
                .Dispose()
            End With

        End If

    End Sub

    ''' <summary>
    ''' Deletion passes through a chain of guards, each of which ends the handler: the permission
    ''' check, exactly one selected item, an unlocked period, and no movements dated in that month
    ''' in any of six tables. Only after all of them does it ask for confirmation.
    ''' </summary>
    Private Sub BorrarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton1.Click

        If BORRAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "PERIODOS") Then

            'Si no hay elementos
            If lv.SelectedItems.Count = 0 Then
                MostrarError("Seleccione el período a la derecha de la ventana.", "MOVIMIENTOS > PERÍODOS", "", Nothing)
                Exit Sub
            End If

            If lv.SelectedItems.Count > 1 Then
                MessageBox.Show("Seleccione un período por vez.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim anio As Int16 = GetAnioPeriodo(lv.SelectedItems(0).SubItems(2).Text)
            Dim mes As Int16 = GetMesPeriodo(lv.SelectedItems(0).SubItems(2).Text)

            'se fija si el período al cual quiere acceder está cerrado
            If oLI_PERIODOS.SELECT_CERRADO(anio, mes) Then
                MostrarError("El período que intenta borrar ha sido bloqueado.", "MOVIMIENTOS > PERIODOS > Borrar", "", Nothing)
                Exit Sub
            End If

            ' Each count matches the CUIT and the period's year and month against that table's own
            ' date column; purchases use FECHA_CONTABLE and practiced IVA retentions use
            ' FECHA_EMISION_COMPROBANTE. The first table with rows stops the delete, and Exit Sub
            ' inside the Using blocks still disposes the command and connection.
            Using cn As New System.Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()

                Using oCm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND YEAR(FECHA) = @ANIO AND MONTH(FECHA) = @MES", cn)
                    oCm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    oCm.Parameters.AddWithValue("@ANIO", CInt(anio))
                    oCm.Parameters.AddWithValue("@MES", CInt(mes))
                    If CInt(oCm.ExecuteScalar) > 0 Then
                        MostrarError("El período que intenta eliminar tiene registros de ventas.", "MOVIMIENTOS > PERIODOS > Borrar", "", Nothing)
                        Exit Sub
                    End If
                End Using

                Using oCm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND YEAR(FECHA_CONTABLE) = @ANIO AND MONTH(FECHA_CONTABLE) = @MES", cn)
                    oCm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    oCm.Parameters.AddWithValue("@ANIO", CInt(anio))
                    oCm.Parameters.AddWithValue("@MES", CInt(mes))
                    If CInt(oCm.ExecuteScalar) > 0 Then
                        MostrarError("El período que intenta eliminar tiene registros de compras.", "MOVIMIENTOS > PERIODOS > Borrar", "", Nothing)
                        Exit Sub
                    End If
                End Using


                Using oCm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_RETENCIONES_PRACTICADAS_IIBB WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND YEAR(FECHA) = @ANIO AND MONTH(FECHA) = @MES", cn)
                    oCm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    oCm.Parameters.AddWithValue("@ANIO", CInt(anio))
                    oCm.Parameters.AddWithValue("@MES", CInt(mes))
                    If CInt(oCm.ExecuteScalar) > 0 Then
                        MostrarError("El período que intenta eliminar tiene registros de retenciones de Ingresos Brutos practicadas.", "MOVIMIENTOS > PERIODOS > Borrar", "", Nothing)
                        Exit Sub
                    End If
                End Using

                Using oCm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_RETENCIONES_PRACTICADAS_IVA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND YEAR(FECHA_EMISION_COMPROBANTE) = @ANIO AND MONTH(FECHA_EMISION_COMPROBANTE) = @MES", cn)
                    oCm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    oCm.Parameters.AddWithValue("@ANIO", CInt(anio))
                    oCm.Parameters.AddWithValue("@MES", CInt(mes))
                    If CInt(oCm.ExecuteScalar) > 0 Then
                        MostrarError("El período que intenta eliminar tiene registros de retenciones de IVA practicadas.", "MOVIMIENTOS > PERIODOS > Borrar", "", Nothing)
                        Exit Sub
                    End If
                End Using

                Using oCm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_RETENCIONES_SUFRIDAS_IIBB WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND YEAR(FECHA) = @ANIO AND MONTH(FECHA) = @MES", cn)
                    oCm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    oCm.Parameters.AddWithValue("@ANIO", CInt(anio))
                    oCm.Parameters.AddWithValue("@MES", CInt(mes))
                    If CInt(oCm.ExecuteScalar) > 0 Then
                        MostrarError("El período que intenta eliminar tiene registros de retenciones de Ingresos Brutos sufridas.", "MOVIMIENTOS > PERIODOS > Borrar", "", Nothing)
                        Exit Sub
                    End If
                End Using

                Using oCm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_RETENCIONES_SUFRIDAS_IVA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND YEAR(FECHA) = @ANIO AND MONTH(FECHA) = @MES", cn)
                    oCm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    oCm.Parameters.AddWithValue("@ANIO", CInt(anio))
                    oCm.Parameters.AddWithValue("@MES", CInt(mes))
                    If CInt(oCm.ExecuteScalar) > 0 Then
                        MostrarError("El período que intenta eliminar tiene registros de retenciones de IVA sufridas.", "MOVIMIENTOS > PERIODOS > Borrar", "", Nothing)
                        Exit Sub
                    End If
                End Using

            End Using

            ' The default button is No, and any answer other than No goes ahead with the delete.
            If MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                Using cn As New System.Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()

                    Dim T As System.Data.SqlClient.SqlTransaction
                    T = cn.BeginTransaction

                    ' The delete runs on the transaction, and the list and tree are updated before
                    ' Commit.
                    oLI_PERIODOS.DELETE(T, anio, mes)

                    lv.Items.Remove(lv.SelectedItems(0))

                    ' When the deleted month was the last one of its year, the year node is
                    ' removed too and the list is reloaded from whatever node the tree now has
                    ' selected. LoadLV ignores the root, so a selected root leaves the list empty.
                    If lv.Items.Count = 0 Then
                        tv.Nodes.Item(0).Nodes.RemoveByKey(anio.ToString)

                        If Not IsNothing(tv.SelectedNode) Then
                            LoadLV(tv.SelectedNode)
                        End If
                    End If

                    T.Commit()

                    ' If the deleted period was the active one, compared through
                    ' LI_PERIODO_ACTIVO, the active year and month are reset to zero (no active
                    ' period) and the menu label is refreshed. oConfiguracionLocalCUIT is not
                    ' changed here.
                    If LI_ANIO_ACTIVADO <> 0 And LI_MES_ACTIVADO <> 0 Then
                        If GetAnioPeriodo(LI_PERIODO_ACTIVO) = anio And GetMesPeriodo(LI_PERIODO_ACTIVO) = mes Then
                            LI_MES_ACTIVADO = 0
                            LI_ANIO_ACTIVADO = 0
                            My.Forms.frmLI_Menu.UpdateStatusLabelPeriodo()
                        End If
                    End If

                    MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Using
            End If

        End If



    End Sub


    Private Sub ActivarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivarToolStripButton1.Click
        ' Activation needs only a selected item and has no permission check; the first selected
        ' period becomes active and the form closes.
        If lv.SelectedItems.Count = 0 Then
            MostrarError("Seleccione el período a la derecha de la ventana.", "MOVIMIENTOS > PERÍODOS", "", Nothing)
            Exit Sub
        End If

        Activar(GetAnioPeriodo(lv.SelectedItems(0).SubItems(2).Text), GetMesPeriodo(lv.SelectedItems(0).SubItems(2).Text))
        Me.Close()
    End Sub

    Private Sub BloquearToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BloquearToolStripButton1.Click

        ' Locking needs the modify permission, and an already locked period is reported and left
        ' alone.
        If MODIFICAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "PERIODOS") Then

            If lv.SelectedItems.Count = 0 Then
                MostrarError("Seleccione el período a la derecha de la ventana.", "MOVIMIENTOS > PERÍODOS", "", Nothing)
                Exit Sub
            End If

            If oLI_PERIODOS.SELECT_CERRADO(GetAnioPeriodo(lv.SelectedItems(0).SubItems(2).Text), GetMesPeriodo(lv.SelectedItems(0).SubItems(2).Text)) Then
                MessageBox.Show("Está bloqueado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If MessageBox.Show("Al bloquear el Período no podrá agregar, borrar o modificar comprobantes en este período." & vbCrLf & vbCrLf & "Desea bloquearlo?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                ' After the database update, only the locked column of the selected item is set to
                ' "X" instead of reloading the list.
                oLI_PERIODOS.UPDATE_BLOQUEAR(GetAnioPeriodo(lv.SelectedItems(0).SubItems(2).Text), GetMesPeriodo(lv.SelectedItems(0).SubItems(2).Text), True)

                lv.SelectedItems(0).SubItems(1).Text = "X"

                MessageBox.Show("El período ha sido bloqueado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    Private Sub DesbloquearToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DesbloquearToolStripButton1.Click

        ' Mirrors the lock handler: it refuses periods that are not locked, clears the lock in the
        ' database with False, and blanks the locked column.
        If MODIFICAR(USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "PERIODOS") Then

            If lv.SelectedItems.Count = 0 Then
                MostrarError("Seleccione el período a la derecha de la ventana.", "MOVIMIENTOS > PERÍODOS", "", Nothing)
                Exit Sub
            End If

            If Not oLI_PERIODOS.SELECT_CERRADO(GetAnioPeriodo(lv.SelectedItems(0).SubItems(2).Text), GetMesPeriodo(lv.SelectedItems(0).SubItems(2).Text)) Then
                MessageBox.Show("No está bloqueado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If MessageBox.Show("Al desbloquear el Período permitirá agregar, borrar o modificar comprobantes en este período." & vbCrLf & vbCrLf & "Desea desbloquearlo?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                oLI_PERIODOS.UPDATE_BLOQUEAR(GetAnioPeriodo(lv.SelectedItems(0).SubItems(2).Text), GetMesPeriodo(lv.SelectedItems(0).SubItems(2).Text), False)

                lv.SelectedItems(0).SubItems(1).Text = ""

                MessageBox.Show("El período ha sido desbloqueado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        ' Delegates to cmdSalir_Click so both exit controls close the form the same way.
        cmdSalir_Click(sender, e)
    End Sub
End Class
