' Sets up a personnel listing screen: on load it defines the columns of the Excel export in
' dtColumnasXLSX and fills five checklists (areas, categories, situations, agreements and
' liquidation groups) from SQL Server, all filtered by REGISTRO_CUIT and all items checked. The
' Pantalla button first checks print permission, then reads the caption of the selected tab of tc
' and opens the matching detail form. Except for "No agrupado", it first copies clones of the
' checked items of the matching list into that form's lv. The tab captions must equal the Case
' strings exactly, and a tab with any other caption does nothing.
Imports GalteMex.Module1
Imports TellaNo
Partial Public Class frmListados_archivos_personal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form loads. The column definitions are appended in this order, LEGAJO
    ''' first and FECHA_EGRESO last, so their row order in dtColumnasXLSX follows the order of these
    ''' blocks.
    ''' </summary>
    Private Sub frmListadosPersonal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Placing the form at the top-left corner before maximizing means that, when restored from
        ' maximized, the window comes back at the screen origin.
        Me.Top = 0
        Me.Left = 0

        WindowState = FormWindowState.Maximized

        ' Each export column is a row of four values: campo names the data field, leyenda the
        ' header text, alineado the alignment word, and formato a format string, which is left
        ' empty for text columns.
        Dim dr As DataSetListadosExportarExcel.EXCELRow = dtColumnasXLSX.NewEXCELRow
        dr.Item("campo") = "LEGAJO"
        dr.Item("leyenda") = "LEGAJO"
        dr.Item("alineado") = "IZQUIERDA"
        dr.Item("formato") = ""
        dtColumnasXLSX.Rows.Add(dr)

        dr = dtColumnasXLSX.NewEXCELRow
        dr.Item("campo") = "NOMBRE"
        dr.Item("leyenda") = "NOMBRE"
        dr.Item("alineado") = "IZQUIERDA"
        dr.Item("formato") = ""
        dtColumnasXLSX.Rows.Add(dr)

        dr = dtColumnasXLSX.NewEXCELRow
        dr.Item("campo") = "CUIL"
        dr.Item("leyenda") = "CUIL"
        dr.Item("alineado") = "IZQUIERDA"
        dr.Item("formato") = ""
        dtColumnasXLSX.Rows.Add(dr)

        dr = dtColumnasXLSX.NewEXCELRow
        dr.Item("campo") = "DESCRIPCION_SITUACION_REVISTA"
        dr.Item("leyenda") = "SITUACION"
        dr.Item("alineado") = "IZQUIERDA"
        dr.Item("formato") = ""
        dtColumnasXLSX.Rows.Add(dr)

        dr = dtColumnasXLSX.NewEXCELRow
        dr.Item("campo") = "DESCRIPCION_CATEGORIA"
        dr.Item("leyenda") = "CATEGORIA"
        dr.Item("alineado") = "IZQUIERDA"
        dr.Item("formato") = ""
        dtColumnasXLSX.Rows.Add(dr)

        dr = dtColumnasXLSX.NewEXCELRow
        dr.Item("campo") = "DESCRIPCION_AREA"
        dr.Item("leyenda") = "AREA"
        dr.Item("alineado") = "IZQUIERDA"
        dr.Item("formato") = ""
        dtColumnasXLSX.Rows.Add(dr)

        dr = dtColumnasXLSX.NewEXCELRow
        ' Only the two date columns carry a format, "dd/MM/yyyy", so a date of 5 March 2021 is
        ' shown as 05/03/2021.
        dr.Item("campo") = "FECHA_INGRESO"
        dr.Item("leyenda") = "INGRESO"
        dr.Item("alineado") = "IZQUIERDA"
        dr.Item("formato") = "dd/MM/yyyy"
        dtColumnasXLSX.Rows.Add(dr)

        dr = dtColumnasXLSX.NewEXCELRow
        dr.Item("campo") = "FECHA_EGRESO"
        dr.Item("leyenda") = "EGRESO"
        dr.Item("alineado") = "IZQUIERDA"
        dr.Item("formato") = "dd/MM/yyyy"
        dtColumnasXLSX.Rows.Add(dr)


        ' dt is shared: it first receives the areas and is cleared before the liquidation-group
        ' query reuses it. Clear removes the rows but keeps the columns already built.
        Dim dt As New DataTable

        '########################################################################################################
        'Carga de areas
        lvAreas.Items.Clear()

        ' A single connection is opened here and shared by all five adapters. Because it is
        ' already open, Fill leaves it open between queries, and the Using block closes it after
        ' the last list is loaded.
        Using cn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            'Areas
            Using da = New SqlClient.SqlDataAdapter("SELECT * FROM SJ_TABLA_AREAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT ORDER BY CODIGO", cn)
                ' AddWithValue infers the SQL parameter type from the .NET type of REGISTRO_CUIT.
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.Fill(dt)
            End Using
            For Each drAreas As DataRow In dt.Rows
                ' Each item's main text is empty, the code goes in subitem 1 and the description
                ' in subitem 2. The detail forms receive clones with this same layout.
                With lvAreas.Items.Add("")
                    .SubItems.Add(drAreas("CODIGO").ToString)
                    .SubItems.Add(drAreas("DESCRIPCION").ToString)
                    ' Every item starts checked, so by default the whole list is selected.
                    .Checked = True
                End With
            Next

            '########################################################################################################
            'Carga de categorias
            lvCategorias.Items.Clear()

            Dim dtCategorias As New DataTable

            ' Lists only categories used by at least one active legajo of this REGISTRO_CUIT.
            ' TEXTO_BUSCAR joins the code and description: STR(12) yields a space-padded "
            ' 12" and LTRIM cuts it to "12", so code 12 with description PEON gives "12PEON". The
            ' LEFT JOIN keeps categories that have no agreement, with DESCRIPCION_CONVENIO as
            ' NULL.
            Dim sSQLCategorias = "SELECT SJ_TABLA_CATEGORIAS.*, LTRIM(STR(SJ_TABLA_CATEGORIAS.CODIGO)) + SJ_TABLA_CATEGORIAS.DESCRIPCION AS TEXTO_BUSCAR, SJ_TABLA_CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO FROM SJ_TABLA_CATEGORIAS LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO WHERE EXISTS (SELECT * FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.ACTIVO = 1 AND CODIGO_CATEGORIA = SJ_TABLA_CATEGORIAS.CODIGO) ORDER BY CODIGO"
            Using daCategorias = New SqlClient.SqlDataAdapter(sSQLCategorias, cn)
                daCategorias.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                daCategorias.Fill(dtCategorias)
            End Using

            For Each drCategorias As DataRow In dtCategorias.Rows
                With lvCategorias.Items.Add("")
                    .SubItems.Add(drCategorias("CODIGO").ToString)
                    .SubItems.Add(drCategorias("DESCRIPCION").ToString)
                    .Checked = True
                End With
            Next

            '########################################################################################################
            'Carga de situaciones
            lvSituacion.Items.Clear()

            Dim dtSituacion As New DataTable

            ' Uses the same EXISTS filter as the categories query: a situation is shown only if an
            ' active legajo of this CUIT has it. The ORDER BY is appended when the adapter is
            ' built.
            Dim sSQLSituacion = "
         SELECT * 
         FROM SJ_TABLA_SITUACIONES_REVISTA 
         WHERE 
         EXISTS (
            SELECT * 
            FROM SJ_TABLA_LEGAJOS 
            WHERE 
            REGISTRO_CUIT = @REGISTRO_CUIT AND 
            SJ_TABLA_LEGAJOS.ACTIVO = 1 AND 
            SJ_TABLA_LEGAJOS.CODIGO_SITUACION = SJ_TABLA_SITUACIONES_REVISTA.CODIGO)"
            Using daSituacion = New SqlClient.SqlDataAdapter(sSQLSituacion & " ORDER BY CODIGO", cn)
                daSituacion.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                daSituacion.Fill(dtSituacion)
            End Using

            For Each drSituacion As DataRow In dtSituacion.Rows
                With lvSituacion.Items.Add("")
                    .SubItems.Add(drSituacion("CODIGO").ToString)
                    .SubItems.Add(drSituacion("DESCRIPCION").ToString)
                    .Checked = True
                End With
            Next

            '########################################################################################################
            'Carga de convenios
            lvConvenios.Items.Clear()

            Dim dtConvenios As New DataTable
            ' Agreements are reached through categories: an agreement appears only if some active
            ' legajo of this CUIT has a category whose CODIGO_CONVENIO points to it.
            Dim sSQL As String = "SELECT * FROM SJ_TABLA_CONVENIOS WHERE EXISTS (SELECT * FROM SJ_TABLA_LEGAJOS INNER JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA WHERE SJ_TABLA_LEGAJOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.ACTIVO = 1 AND SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO = SJ_TABLA_CONVENIOS.CODIGO) ORDER BY SJ_TABLA_CONVENIOS.CODIGO"

            Using daConvenios = New SqlClient.SqlDataAdapter(sSQL, cn)
                daConvenios.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                daConvenios.Fill(dtConvenios)
            End Using

            For Each drConvenios As DataRow In dtConvenios.Rows
                With lvConvenios.Items.Add("")
                    .SubItems.Add(drConvenios("CODIGO").ToString)
                    .SubItems.Add(drConvenios("DESCRIPCION").ToString)
                    .Checked = True
                End With
            Next

            '########################################################################################################
            'Carga de grupos de liquidacion
            dt.Clear()

            'Grupos_legajos
            Dim sSQLGrupos = "SELECT * FROM SJ_TABLA_GRUPOS_LIQUIDACION WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EXISTS (SELECT * FROM SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION WHERE REGISTRO_CUIT = SJ_TABLA_GRUPOS_LIQUIDACION.REGISTRO_CUIT AND GRUPO_LEGAJOS = SJ_TABLA_GRUPOS_LIQUIDACION.DESCRIPCION) ORDER BY DESCRIPCION"
            ' A group is listed only if it has at least one row in
            ' SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION, matched by description and CUIT. Unlike the
            ' other lists, no ACTIVO condition applies.
            Using da = New SqlClient.SqlDataAdapter(sSQLGrupos, cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.Fill(dt)
            End Using
            For Each drGrupos As DataRow In dt.Rows
                With lvGruposLiquidacion.Items.Add("")
                    ' Group items carry only the description, in subitem 1, with no code column.
                    .SubItems.Add(drGrupos("DESCRIPCION").ToString)
                    .Checked = True
                End With
            Next
        End Using

    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
    End Sub

    Private Sub PantallaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click

        ' If the permission check for this user and the LISTADOS / PERSONAL - LEGAJOS entry
        ' returns False, the click does nothing and shows no message.
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PERSONAL - LEGAJOS") Then


            ' Dispatches on the caption of the selected tab, accents included. If a tab is renamed
            ' without changing its Case string, that tab silently stops opening anything.
            Select Case tc.TabPages(tc.SelectedIndex).Text
                Case "No agrupado"
                    ' The ungrouped view receives no selection. The form is used through its
                    ' default instance, so after Dispose the next click gets a fresh instance.
                    With frmListados_archivos_personal_pantalla_no_agrupado
                        .ShowDialog()
                        .Dispose()
                    End With
                Case "Area"

                    ' At least one checked item is required, otherwise the user is warned and no
                    ' form opens.
                    If lvAreas.CheckedItems.Count = 0 Then
                        MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    With frmListados_archivos_personal_pantalla_area
                        For Each item As ListViewItem In lvAreas.CheckedItems
                            ' Clones are added because a ListViewItem can belong to only one
                            ' ListView; adding the original would raise an exception while it is
                            ' still in lvAreas.
                            .lv.Items.Add(CType(item.Clone, ListViewItem))
                        Next
                        ' ShowDialog blocks until the detail form closes, and the form is then
                        ' disposed. The next click therefore starts with an empty lv, and items
                        ' copied earlier do not pile up.
                        .ShowDialog()
                        .Dispose()
                    End With


                Case "Categoria"

                    If lvCategorias.CheckedItems.Count = 0 Then
                        MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    With frmListados_archivos_personal_pantalla_categoria
                        ' Same pattern as the area branch: the cloned items keep code in subitem 1
                        ' and description in subitem 2 for the detail form to read.
                        For Each item As ListViewItem In lvCategorias.CheckedItems
                            .lv.Items.Add(CType(item.Clone, ListViewItem))
                        Next
                        .ShowDialog()
                        .Dispose()
                    End With

                Case "Situación de Revista"

                    If lvSituacion.CheckedItems.Count = 0 Then
                        MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    With frmListados_archivos_personal_pantalla_situacion
                        For Each item As ListViewItem In lvSituacion.CheckedItems
                            .lv.Items.Add(CType(item.Clone, ListViewItem))
                        Next
                        .ShowDialog()
                        .Dispose()
                    End With

                Case "Convenio"

                    If lvConvenios.CheckedItems.Count = 0 Then
                        MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    With frmListados_archivos_personal_pantalla_convenio
                        For Each item As ListViewItem In lvConvenios.CheckedItems
                            .lv.Items.Add(CType(item.Clone, ListViewItem))
                        Next
                        .ShowDialog()
                        .Dispose()
                    End With

                Case "Grupo de liquidación"

                    If Me.lvGruposLiquidacion.CheckedItems.Count = 0 Then
                        MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    ' The clones passed here hold only the group description in subitem 1, unlike
                    ' the other lists, which also hold a code.
                    With frmListados_archivos_personal_pantalla_grupo_liquidacion
                        For Each item As ListViewItem In lvGruposLiquidacion.CheckedItems
                            .lv.Items.Add(CType(item.Clone, ListViewItem))
                        Next
                        .ShowDialog()
                        .Dispose()
                    End With


            End Select
        End If

    End Sub

End Class
