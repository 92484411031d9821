' Lets the user design a report template as a grid of columns plus general properties, and store
' it in a database table or in an XML file. The grid `dg` is the editable view of the template's
' columns. `oPlantilla` holds the columns and everything else: title, orientation, font, breaks,
' ordering fields, parameters and spacing. ActualizarPlantilla copies the grid into `oPlantilla`
' before every save or export. MostrarPlantilla copies the template's columns back into the grid
' after every load. `Nombre` tracks the stored name of the current template, and `ListaCampos` is
' the fixed catalogue of fields that the properties dialog resolves titles against.
Imports TellaNo.oSeguridad
Imports mInformesXML
Imports System.Data.SqlClient
Imports GalteMex
Imports Fenix_Reportes_XML
Imports System.IO
Imports Melrilia_Logger.oLOgger

Public Class frmListados_diseñador_mis_reportes
    ''' <summary>
    ''' Base window caption; save and load append " - " and the template name, while new, import and
    ''' delete restore it alone.
    ''' </summary>
    Dim TituloVentana As String = "Diseño de Informes"
    ''' <summary>
    ''' One template instance for the form's whole life; new, delete and load reset or refill it in
    ''' place rather than replacing it.
    ''' </summary>
    Dim oPlantilla As New cInformeXML
    ''' <summary>
    ''' Name under which the template is stored in the database; an empty string means no stored
    ''' template is selected, which blocks deletion.
    ''' </summary>
    Dim Nombre As String = ""
    Dim flag_click_nuevo As Boolean = False

    ''' <summary>
    ''' Field catalogue keyed by each field's display title, so dialogs can hand back titles and the
    ''' code recovers the field object with Item(title); an unknown title raises an exception.
    ''' </summary>
    Dim ListaCampos As New Collection

    ''' <summary>
    ''' Maximizes the form, fills the field catalogue and starts with an empty template.
    ''' </summary>
    Private Sub frmReportesXMLDisenio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized
        flag_click_nuevo = False
        flag_click_nuevo = True
        ' Must run only once per form instance, because adding an existing key to a Collection
        ' raises an ArgumentException.
        CargarCamposOrderBy()
        flag_click_nuevo = False
        ' Reuses the New handler so the startup state matches the state after pressing New.
        NuevoToolStripButton_Click(sender, e)
        flag_click_nuevo = True
    End Sub

    ''' <summary>
    ''' Copies the template's general properties into the properties dialog, shows it modally and,
    ''' on accept, rebuilds breaks, ordering fields and parameters from the dialog's lists.
    ''' </summary>
    Private Sub PropiedadesToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PropiedadesToolStripButton.Click

        With frmListados_diseñador_mis_reportes_propiedades
            .ListaCampos = Me.ListaCampos
            .txtTitulo.Text = oPlantilla.Titulo
            If oPlantilla.Orientacion = tipo_orientacion.Vertical Then
                .rbVertical.Checked = True
            Else
                .rbHorizontal.Checked = True
            End If
            .txtFuente.Text = oPlantilla.NombreFuente
            .txtTamanoFuente.Text = oPlantilla.TamanoFuente.ToString
            ' Each break row holds the title as item text, then title, legend and four "√"/"x"
            ' flags in sub-items 1 to 6; the accept branch reads the flags back from those same
            ' sub-item positions.
            For Each c As cCampoCorteXML In oPlantilla.Cortes
                Dim lvi As ListViewItem = .lvCortes.Items.Add(c.titulo, "", 0)
                lvi.SubItems.Add(c.titulo)
                lvi.SubItems.Add(c.leyenda)
                If c.Imprimir_titulo Then lvi.SubItems.Add("√") Else lvi.SubItems.Add("x")
                If c.repetir_titulo_cada_pagina Then lvi.SubItems.Add("√") Else lvi.SubItems.Add("x")
                If c.Imprimir_total Then lvi.SubItems.Add("√") Else lvi.SubItems.Add("x")
                If c.salto_pagina Then lvi.SubItems.Add("√") Else lvi.SubItems.Add("x")
            Next
            ' Chosen ordering fields go to the second list; the first list gets only catalogue
            ' fields not already chosen, tested by title key since CamposOrderBy is keyed by
            ' Titulo_campo.
            For Each c As cCampoRecibo In oPlantilla.CamposOrderBy
                .lbCamposOrderBy2.Items.Add(c.Titulo_campo)
            Next
            For Each c As cCampoRecibo In Me.ListaCampos
                If Not oPlantilla.CamposOrderBy.Contains(c.Titulo_campo) Then
                    .lbCamposOrderBy1.Items.Add(c.Titulo_campo)
                End If
            Next
            .chkAgrupar.Checked = oPlantilla.Agrupar_detalle
            ' Parameter row layout: field title as text, then operator, legend, type and mandatory
            ' flag in sub-items 1 to 4.
            For Each c As cParametroInformeXML In oPlantilla.Parametros
                Dim lvi As ListViewItem = .lvParametros.Items.Add(c.Tiutlo_campo)
                lvi.SubItems.Add(c.Operador)
                lvi.SubItems.Add(c.Leyenda)
                lvi.SubItems.Add(c.Tipo)
                If c.Obligatorio Then
                    lvi.SubItems.Add("√")
                Else
                    lvi.SubItems.Add("x")
                End If
            Next
            .txtCuando.Text = oPlantilla.DetalleCuando
            .chkImprime_total_general.Checked = oPlantilla.imprime_total_general
            .txtInterlineado.Text = oPlantilla.Interlineado.ToString
            ' Formatted with two decimals in the current culture; CSng on accept parses with that
            ' same culture, so the round trip is consistent (for example "1,50" under a
            ' comma-decimal culture).
            .txtMargenX.Text = Format(oPlantilla.MargenX, "0.00")
            .ShowDialog()
            ' All writes happen only on accept; a cancelled dialog leaves oPlantilla untouched.
            If Not .cancelado Then
                oPlantilla.Titulo = .txtTitulo.Text
                oPlantilla.Orientacion = IIf(.rbVertical.Checked,
                                             tipo_orientacion.Vertical, tipo_orientacion.Horizontal)
                oPlantilla.NombreFuente = .txtFuente.Text
                oPlantilla.TamanoFuente = .txtTamanoFuente.Text
                ' Cleared and rebuilt from the list so breaks removed in the dialog disappear from
                ' the template.
                oPlantilla.Cortes.Clear()

                For v = 0 To .lvCortes.Items.Count - 1
                    Dim es_titulo As Boolean
                    Dim repetir_titulo_salto_pagina As Boolean
                    Dim salto_pagina As Boolean
                    Dim es_total As Boolean

                    If .lvCortes.Items(v).SubItems(3).Text = "√" Then
                        es_titulo = True
                    Else
                        es_titulo = False
                    End If
                    If .lvCortes.Items(v).SubItems(4).Text = "√" Then
                        repetir_titulo_salto_pagina = True
                    Else
                        repetir_titulo_salto_pagina = False
                    End If

                    If .lvCortes.Items(v).SubItems(5).Text = "√" Then
                        es_total = True
                    Else
                        es_total = False
                    End If


                    If .lvCortes.Items(v).SubItems(6).Text = "√" Then
                        salto_pagina = True
                    Else
                        salto_pagina = False
                    End If

                    ' The internal field name is recovered from the catalogue by the row's title;
                    ' the title also becomes the break's collection key, so two breaks on the same
                    ' field would raise on Add.
                    Dim n As New cCampoCorteXML(CType(ListaCampos.Item(.lvCortes.Items(v).SubItems(1).Text), cCampoRecibo).Nombre_campo, _
                                                .lvCortes.Items(v).SubItems(1).Text, _
                                                .lvCortes.Items(v).SubItems(2).Text, _
                                                es_titulo, repetir_titulo_salto_pagina, es_total, salto_pagina)
                    oPlantilla.Cortes.Add(n, n.titulo)
                Next

                oPlantilla.CamposOrderBy.Clear()


                ' Rebuilt in list order, which becomes the template's ordering sequence.
                For v = 0 To .lbCamposOrderBy2.Items.Count - 1
                    Dim n As cCampoRecibo
                    n = ListaCampos.Item(.lbCamposOrderBy2.Items(v).ToString)
                    oPlantilla.CamposOrderBy.Add(n, n.Titulo_campo)
                Next

                oPlantilla.Agrupar_detalle = .chkAgrupar.Checked
                oPlantilla.Parametros.Clear()

                ' The parameter's field name and type come from the catalogue by title rather than
                ' from the row's type column; the legend is the collection key, so duplicate
                ' legends raise on Add.
                For Each i As ListViewItem In .lvParametros.Items
                    Dim obligatorio As Boolean
                    If i.SubItems(4).Text = "√" Then
                        obligatorio = True
                    Else
                        obligatorio = False
                    End If
                    oPlantilla.Parametros.Add(New cParametroInformeXML(i.SubItems(1).Text, _
                                                                      CType(ListaCampos.Item(i.Text), cCampoRecibo).Nombre_campo, _
                                                                      i.Text, _
                                                                       CType(ListaCampos.Item(i.Text), cCampoRecibo).Tipo, i.SubItems(2).Text, obligatorio), _
                                                                        i.SubItems(2).Text)
                Next
                oPlantilla.imprime_total_general = .chkImprime_total_general.Checked
                oPlantilla.Interlineado = CSng(.txtInterlineado.Text)
                oPlantilla.MargenX = CSng(.txtMargenX.Text)
                oPlantilla.DetalleCuando = .txtCuando.Text
            End If
            ' Closing and disposing the default instance means the next access creates a fresh
            ' dialog with empty lists, which is why the fill code above never clears them first.
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Resets the name, grid, template and caption; the field catalogue is kept.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NuevoToolStripButton.Click
        Nombre = ""
        dg.Rows.Clear()
        oPlantilla.Clear()
        Me.Text = TituloVentana
    End Sub

    ''' <summary>
    ''' Opens the column dialog for a new column numbered after the existing rows (three rows give
    ''' "COL(4)") and appends it on accept.
    ''' </summary>
    Private Sub NuevaColumnaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevaColumnaToolStripButton.Click

        With frmListados_diseñador_mis_reportes_columnas
            .indice = dg.Rows.Count + 1
            ' Index 1 corresponds to "Izquierda" in the mapping below, so new columns default to
            ' left alignment.
            .txtAlin.SelectedIndex = 1
            .txtIndice.Text = "COL(" & .indice & ")"
            .ShowDialog()
            If Not .CANCELADO Then
                dg.Rows.Add()
                Dim r As Integer = dg.Rows.Count - 1
                dg.Rows(r).Cells("dgcNombre").Value = .txtIndice.Text
                ' Stored as the typed text; ActualizarPlantilla later converts the cell value when
                ' assigning it to Longitud.
                dg.Rows(r).Cells("dgcLongitud").Value = .txtLongitud.Text
                dg.Rows(r).Cells("dgcTitulo1").Value = .txtTitulo1.Text
                dg.Rows(r).Cells("dgcTitulo2").Value = .txtTitulo2.Text
                dg.Rows(r).Cells("dgcTitulo3").Value = .txtTitulo3.Text
                ' Only indices 1, 2 and 3 map to the alignment words that ActualizarPlantilla
                ' recognizes; any other index leaves the cell unset.
                Select Case .txtAlin.SelectedIndex
                    Case 1 : dg.Rows(r).Cells("dgcAlineado").Value = "Izquierda"
                    Case 2 : dg.Rows(r).Cells("dgcAlineado").Value = "Derecha"
                    Case 3 : dg.Rows(r).Cells("dgcAlineado").Value = "Centrado"
                End Select
                dg.Rows(r).Cells("dgcTotaliza").Value = IIf(.chkTotalizar.Checked, "SI", "NO")
                dg.Rows(r).Cells("dgcFormato").Value = .txtFormato.Text
                dg.Rows(r).Cells("dgcFormula").Value = .txtFormula.Text
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Preloads the column dialog from the current row and writes the edited values back on accept;
    ''' each cell must hold a value because every one is read with ToString.
    ''' </summary>
    Private Sub EditarColumnaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditarColumnaToolStripButton.Click
        If Not IsNothing(dg.CurrentRow) Then
            With frmListados_diseñador_mis_reportes_columnas
                .indice = dg.CurrentRow.Index + 1
                .txtLongitud.Text = dg.CurrentRow.Cells("dgcLongitud").Value.ToString
                .txtTitulo1.Text = dg.CurrentRow.Cells("dgcTitulo1").Value.ToString
                .txtTitulo2.Text = dg.CurrentRow.Cells("dgcTitulo2").Value.ToString
                .txtTitulo3.Text = dg.CurrentRow.Cells("dgcTitulo3").Value.ToString
                Select Case dg.CurrentRow.Cells("dgcAlineado").Value.ToString
                    Case "Izquierda" : .txtAlin.SelectedIndex = 1
                    Case "Derecha" : .txtAlin.SelectedIndex = 2
                    Case "Centrado" : .txtAlin.SelectedIndex = 3
                End Select
                .chkTotalizar.Checked = IIf(dg.CurrentRow.Cells("dgcTotaliza").Value.ToString = "SI", True, False)
                .txtFormato.Text = dg.CurrentRow.Cells("dgcFormato").Value.ToString
                .txtFormula.Text = dg.CurrentRow.Cells("dgcFormula").Value.ToString
                .ShowDialog()
                If Not .CANCELADO Then
                    dg.CurrentRow.Cells("dgcNombre").Value = .txtIndice.Text
                    ' Short.Parse raises on non-numeric text or on values outside -32768 to 32767.
                    dg.CurrentRow.Cells("dgcLongitud").Value = Short.Parse(.txtLongitud.Text)
                    dg.CurrentRow.Cells("dgcTitulo1").Value = .txtTitulo1.Text
                    dg.CurrentRow.Cells("dgcTitulo2").Value = .txtTitulo2.Text
                    dg.CurrentRow.Cells("dgcTitulo3").Value = .txtTitulo3.Text
                    Select Case .txtAlin.SelectedIndex
                        Case 1 : dg.CurrentRow.Cells("dgcAlineado").Value = "Izquierda"
                        Case 2 : dg.CurrentRow.Cells("dgcAlineado").Value = "Derecha"
                        Case 3 : dg.CurrentRow.Cells("dgcAlineado").Value = "Centrado"
                    End Select
                    dg.CurrentRow.Cells("dgcTotaliza").Value = IIf(.chkTotalizar.Checked, "SI", "NO")
                    dg.CurrentRow.Cells("dgcFormato").Value = .txtFormato.Text
                    dg.CurrentRow.Cells("dgcFormula").Value = .txtFormula.Text
                End If
                .Close()
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' After removal, every row is renumbered so names stay contiguous; removing COL(2) of four
    ''' makes the old COL(3) and COL(4) become COL(2) and COL(3).
    ''' </summary>
    Private Sub BorrarColumnaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarColumnaToolStripButton.Click
        If Not IsNothing(dg.CurrentRow) Then
            dg.Rows.Remove(dg.CurrentRow)
            For v = 0 To dg.Rows.Count - 1
                dg.Rows(v).Cells("dgcNombre").Value = "COL(" & v + 1 & ")"
            Next
        End If
    End Sub

    ''' <summary>
    ''' Asks for a name and, on accept, syncs the grid into the template, then inserts a new
    ''' database row or overwrites the existing one with that name.
    ''' </summary>
    Private Sub GrabarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrabarRegistroToolStripButton.Click
        With frmListados_diseñador_mis_reportes_nombre
            .txtNombre.Text = Nombre
            .ShowDialog()
            If Not .cancelado Then
                ' Must come before serializing CodigoXML, otherwise grid edits since the last load
                ' would not be saved.
                ActualizarPlantilla()
                Nombre = .txtNombre.Text
                If Not oSJ_TABLA_PLANTILLAS_REPORTE.EXISTE_PLANTILLAS_REPORTES(Nombre) Then
                    oSJ_TABLA_PLANTILLAS_REPORTE.INSERT(Nombre, oPlantilla.CodigoXML.OuterXml)
                Else
                    oSJ_TABLA_PLANTILLAS_REPORTE.UPDATE(Nombre, oPlantilla.CodigoXML.OuterXml)
                End If
            End If
            .Dispose()
        End With
        ' Runs even when the name dialog was cancelled, so the caption then shows the previous
        ' name.
        Me.Text = TituloVentana & " - " & Nombre
    End Sub

    ''' <summary>
    ''' Appends one column per checked field in the picker dialog.
    ''' </summary>
    Private Sub ListaCamposToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaCamposToolStripButton.Click

        With frmListados_diseñador_mis_reportes_columnas_campos
            .ShowDialog()
            If Not .cancelado Then
                For Each i As ListViewItem In .lv.CheckedItems
                    dg.Rows.Add()
                    Dim r As Integer = dg.Rows.Count - 1
                    ' Picker row layout: formula in sub-item 1, titles in 2 to 4, length in 5,
                    ' format in 6, alignment in 7 and total flag in 8; Integer.Parse raises on
                    ' non-numeric length.
                    dg.Rows(r).Cells("dgcLongitud").Value = Integer.Parse(i.SubItems(5).Text)
                    dg.Rows(r).Cells("dgcTitulo1").Value = i.SubItems(2).Text
                    dg.Rows(r).Cells("dgcTitulo2").Value = i.SubItems(3).Text
                    dg.Rows(r).Cells("dgcTitulo3").Value = i.SubItems(4).Text
                    Select Case i.SubItems(7).Text
                        Case "Izquierda" : dg.Rows(r).Cells("dgcAlineado").Value = "Izquierda"
                        Case "Derecha" : dg.Rows(r).Cells("dgcAlineado").Value = "Derecha"
                        Case "Centrado" : dg.Rows(r).Cells("dgcAlineado").Value = "Centrado"
                    End Select
                    If i.SubItems(8).Text = "√" Then
                        dg.Rows(r).Cells("dgcTotaliza").Value = "SI"
                    Else
                        dg.Rows(r).Cells("dgcTotaliza").Value = "NO"
                    End If
                    dg.Rows(r).Cells("dgcFormato").Value = i.SubItems(6).Text
                    dg.Rows(r).Cells("dgcFormula").Value = i.SubItems(1).Text
                    ' Named after the new row's position; the first row (r = 0) becomes "COL(1)".
                    dg.Rows(r).Cells("dgcNombre").Value = "COL(" & r + 1 & ")"
                Next
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Arguments are field name, display title and data type (TEXTO, NUMERO, FECHA or PERIODO); the
    ''' key always repeats the title so Item(Titulo_campo) lookups find the field.
    ''' </summary>
    Private Sub CargarCamposOrderBy()
        ListaCampos.Add(New cCampoRecibo("ANIO", "AÑO", "TEXTO"), "AÑO")
        ListaCampos.Add(New cCampoRecibo("MES", "MES", "TEXTO"), "MES")
        ListaCampos.Add(New cCampoRecibo("LIQUIDACION", "LIQUIDACION", "PERIODO"), "LIQUIDACION")
        ListaCampos.Add(New cCampoRecibo("PERIODO", "PERIODO", "PERIODO"), "PERIODO")
        ListaCampos.Add(New cCampoRecibo("NUMERO_PLANILLA", "Nº PLANILLA", "NUMERO"), "Nº PLANILLA")
        ListaCampos.Add(New cCampoRecibo("LEGAJO", "LEGAJO", "NUMERO"), "LEGAJO")
        ListaCampos.Add(New cCampoRecibo("NOMBRE", "NOMBRE", "TEXTO"), "NOMBRE")
        ListaCampos.Add(New cCampoRecibo("TIPO", "CONCEPTO DE LIQUIDACION (TIPO)", "TEXTO"), "CONCEPTO DE LIQUIDACION (TIPO)")
        ListaCampos.Add(New cCampoRecibo("TIPO_DOCUMENTO", "TIPO DOCUMENTO", "TEXTO"), "TIPO DOCUMENTO")
        ListaCampos.Add(New cCampoRecibo("SEXO", "SEXO", "TEXTO"), "SEXO")
        ListaCampos.Add(New cCampoRecibo("NUMERO_DOCUMENTO", "NUMERO DOCUMENTO", "NUMERO"), "NUMERO DOCUMENTO")
        ListaCampos.Add(New cCampoRecibo("ESTADO_CIVIL", "ESTADO CIVIL", "TEXTO"), "ESTADO CIVIL")
        ListaCampos.Add(New cCampoRecibo("TITULO", "TITULO", "TEXTO"), "TITULO")
        ListaCampos.Add(New cCampoRecibo("INGRESO", "INGRESO", "FECHA"), "INGRESO")
        ListaCampos.Add(New cCampoRecibo("EGRESO", "EGRESO", "FECHA"), "EGRESO")
        ListaCampos.Add(New cCampoRecibo("CONDICION", "CONDICION", "TEXTO"), "CONDICION")
        ListaCampos.Add(New cCampoRecibo("SITUACION", "SITUACION", "TEXTO"), "SITUACION")
        ListaCampos.Add(New cCampoRecibo("ANTIGUEDAD", "ANTIGUEDAD", "NUMERO"), "ANTIGUEDAD")
        ListaCampos.Add(New cCampoRecibo("CUIL", "CUIL", "TEXTO"), "CUIL")
        ListaCampos.Add(New cCampoRecibo("DESDE", "DESDE", "FECHA"), "DESDE")
        ListaCampos.Add(New cCampoRecibo("HASTA", "HASTA", "FECHA"), "HASTA")

        ListaCampos.Add(New cCampoRecibo("CODIGO_CATEGORIA", "CODIGO DE CATEGORIA", "NUMERO"), "CODIGO DE CATEGORIA")
        ListaCampos.Add(New cCampoRecibo("DESCRIPCION_CATEGORIA", "DESCRIPCION DE CATEGORIA", "TEXTO"), "DESCRIPCION DE CATEGORIA")
        ListaCampos.Add(New cCampoRecibo("FECHA_CATEGORIA", "FECHA DE CATEGORIA", "FECHA"), "FECHA DE CATEGORIA")
        ListaCampos.Add(New cCampoRecibo("CODIGO_CONVENIO", "CODIGO DE CONVENIO", "NUMERO"), "CODIGO DE CONVENIO")
        ListaCampos.Add(New cCampoRecibo("DESCRIPCION_CONVENIO", "DESCRIPCION DE CONVENIO", "TEXTO"), "DESCRIPCION DE CONVENIO")
        ListaCampos.Add(New cCampoRecibo("FUNCION", "FUNCION", "TEXTO"), "FUNCION")

        ListaCampos.Add(New cCampoRecibo("CODIGO_AREA", "CODIGO DE AREA", "NUMERO"), "CODIGO DE AREA")
        ListaCampos.Add(New cCampoRecibo("DESCRIPCION_AREA", "DESCRIPCION DE AREA", "TEXTO"), "DESCRIPCION DE AREA")

        ListaCampos.Add(New cCampoRecibo("CODIGO_PARTICION", "CODIGO DE PARTICION", "NUMERO"), "CODIGO DE PARTICION")
        ListaCampos.Add(New cCampoRecibo("DESCRIPCION_PARTICION", "DESCRIPCION DE PARTICION", "TEXTO"), "DESCRIPCION DE PARTICION")


    End Sub


    ''' <summary>
    ''' Syncs the grid into the template and writes it to a chosen XML file, suggesting the current
    ''' name; Nombre and the database are unchanged.
    ''' </summary>
    Private Sub ArchivoGrabarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarToolStripButton.Click
        ActualizarPlantilla()
        SaveDlg.DefaultExt = ".XML"
        SaveDlg.FileName = Nombre
        SaveDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If Not SaveDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            oPlantilla.GrabarReporteXML(SaveDlg.FileName)
        End If
    End Sub

    Private Sub ImportarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarToolStripButton.Click
        ' The filter has an empty description, so only the pattern *.XML applies.
        OpenDlg.Filter = "|*.XML"
        OpenDlg.FileName = ""
        OpenDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If Not OpenDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Try
                oPlantilla.LoadArchivoXML(OpenDlg.FileName)
                ' Only the columns reach the grid; the other loaded properties stay in oPlantilla
                ' until the properties dialog shows them.
                MostrarPlantilla()
                Me.Text = TituloVentana
                ' An imported template has no saved name yet. It is cleared
                ' only when loading succeeded.
                Nombre = ""
            Catch ex As Exception
                ' Any load failure is only reported; Nombre and the caption keep their previous
                ' values.
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the picker of stored templates and loads the selected one from the database by name.
    ''' </summary>
    Private Sub CargarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        CargarRegistroToolStripMenuItem.Click
        With frmListados_diseñador_mis_reportes_abrir
            .ShowDialog()
            If Not .cancelado Then
                ' The name is read from the second column of the first selected row, so the picker
                ' must return with a selection.
                Nombre = .lv.SelectedItems(0).SubItems(1).Text
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    ' The name is passed as a parameter rather than concatenated into the SQL
                    ' text.
                    Using cm As New SqlCommand("SELECT PLANTILLA FROM SJ_TABLA_PLANTILLAS_REPORTE WHERE NOMBRE = @NOMBRE", cn)
                        cm.Parameters.AddWithValue("@NOMBRE", Nombre)
                        ' ExecuteScalar returns the first column of the first row, and the
                        ' assignment converts it to String.
                        Dim cadena As String = cm.ExecuteScalar
                        oPlantilla.LoadCadenaXML(cadena)
                        MostrarPlantilla()
                        Me.Text = TituloVentana & " - " & Nombre
                    End Using
                End Using
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the template's columns, which are read 1-based from 1 to Count.
    ''' </summary>
    Private Sub MostrarPlantilla()
        dg.Rows.Clear()
        For v As Integer = 1 To oPlantilla.ColumnasInformeXML.Count
            Dim Plantilla As cColumnaInformeXML
            Plantilla = oPlantilla.ColumnasInformeXML.Item(v)
            dg.Rows.Add()
            Dim r As Integer = dg.Rows.Count - 1
            ' Str puts a leading space before positive numbers (Str(3) is " 3"), so LTrim is
            ' needed to produce "COL(3)".
            dg.Rows(r).Cells("dgcNombre").Value = "COL(" & LTrim(Str(v)) & ")"
            dg.Rows(r).Cells("dgcLongitud").Value = Plantilla.Longitud
            dg.Rows(r).Cells("dgcTitulo1").Value = Plantilla.Titulo1
            dg.Rows(r).Cells("dgcTitulo2").Value = Plantilla.Titulo2
            dg.Rows(r).Cells("dgcTitulo3").Value = Plantilla.Titulo3
            ' Stores the enum value; its text form matches the names Izquierda, Derecha and
            ' Centrado that ActualizarPlantilla compares against.
            dg.Rows(r).Cells("dgcAlineado").Value = Plantilla.Alin
            ' Writes "" instead of "NO"; ActualizarPlantilla treats anything other than "SI" as
            ' false, so both read back the same.
            dg.Rows(r).Cells("dgcTotaliza").Value = IIf(Plantilla.Totaliza, "SI", "")
            dg.Rows(r).Cells("dgcFormato").Value = Plantilla.Formato
            dg.Rows(r).Cells("dgcFormula").Value = Plantilla.Formula
        Next
    End Sub

    ''' <summary>
    ''' Replaces the template's columns with the grid rows in grid order, so row order defines
    ''' column order in the report.
    ''' </summary>
    Private Sub ActualizarPlantilla()

        oPlantilla.ColumnasInformeXML.Clear()

        For v As Integer = 0 To dg.Rows.Count - 1
            Dim Plantilla As New cColumnaInformeXML
            ' Every cell must hold a value, because ToString on an empty (Nothing) cell raises
            ' NullReferenceException.
            Plantilla.Titulo1 = dg.Rows(v).Cells("dgcTitulo1").Value.ToString()
            Plantilla.Titulo2 = dg.Rows(v).Cells("dgcTitulo2").Value.ToString()
            Plantilla.Titulo3 = dg.Rows(v).Cells("dgcTitulo3").Value.ToString()
            Plantilla.Longitud = dg.Rows(v).Cells("dgcLongitud").Value
            ' Text other than the three alignment words leaves Alin at its initial value.
            Select Case dg.Rows(v).Cells("dgcAlineado").Value.ToString()
                Case "Izquierda" : Plantilla.Alin = mInformesXML.TipoAlineado.Izquierda
                Case "Derecha" : Plantilla.Alin = mInformesXML.TipoAlineado.Derecha
                Case "Centrado" : Plantilla.Alin = mInformesXML.TipoAlineado.Centrado
            End Select
            Plantilla.Totaliza = IIf(dg.Rows(v).Cells("dgcTotaliza").Value.ToString() = "SI", True, False)
            Plantilla.Formato = dg.Rows(v).Cells("dgcFormato").Value.ToString()
            Plantilla.Formula = dg.Rows(v).Cells("dgcFormula").Value.ToString()
            oPlantilla.ColumnasInformeXML.Add(Plantilla)
        Next
    End Sub

    Private Sub BorrarRegistroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles BorrarRegistroToolStripMenuItem.Click
        ' Deletion proceeds only when BORRAR returns True for this user and menu path.
        If BORRAR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "DISEÑAR MIS REPORTES") Then
            If Nombre = "" Then
                MessageBox.Show("No ha seleccionado la plantilla.", "ATENCION", MessageBoxButtons.OK)
                Exit Sub
            End If
            ' "No" is the default button; any answer other than No deletes the database row,
            ' clears the template, grid and name, and restores the caption.
            If MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", _
                             MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) _
        <> Windows.Forms.DialogResult.No Then
                oSJ_TABLA_PLANTILLAS_REPORTE.DELETE(Nombre)
                Nombre = ""
                oPlantilla.Clear()
                MostrarPlantilla()
                Me.Text = TituloVentana
                MessageBox.Show("Registro borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves the current row up one place by removing it, inserting a blank row above and copying
    ''' the removed row's values into it; the first row is left alone.
    ''' </summary>
    Private Sub SubirCampoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubirCampoToolStripMenuItem.Click
        If Not IsNothing(dg.CurrentRow) Then
            Dim rr As DataGridViewRow
            Dim JAJA As Integer = dg.CurrentRow.Index
            rr = dg.CurrentRow
            If JAJA <> 0 Then
                dg.Rows.Remove(rr)
                dg.Rows.Insert(JAJA - 1, 1)
                For i As Integer = 0 To dg.Columns.Count - 1
                    ' The removed row object still holds its cell values, so it serves as the copy
                    ' source.
                    dg.Rows(JAJA - 1).Cells(i).Value = rr.Cells(i).Value
                Next
                ' Renumbers from the new position downward; for example, moving index 2 up
                ' refreshes names from COL(2) on.
                For d As Integer = JAJA - 1 To dg.Rows.Count - 1
                    dg.Rows(d).Cells("dgcNombre").Value = "COL(" & d + 1 & ")"
                Next
                ' Keeps the moved row current so repeated clicks keep moving the same column.
                dg.CurrentCell = dg.Rows(JAJA - 1).Cells(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves the current row down one place; the last row is left alone.
    ''' </summary>
    Private Sub BajarCampoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BajarCampoToolStripMenuItem.Click
        If Not IsNothing(dg.CurrentRow) Then
            Dim rr As DataGridViewRow
            Dim columna As Integer = dg.CurrentRow.Index
            If columna < dg.Rows.Count - 1 Then
                rr = dg.CurrentRow
                dg.Rows.Remove(rr)
                ' After removal the rows shift up, so inserting at the old index plus one places
                ' the row after its former neighbour: A,B,C with A current becomes B,A,C.
                dg.Rows.Insert(columna + 1, 1)
                For i As Integer = 0 To dg.Columns.Count - 1
                    dg.Rows(columna + 1).Cells(i).Value = rr.Cells(i).Value
                Next
                For d As Integer = columna To dg.Rows.Count - 1
                    dg.Rows(d).Cells("dgcNombre").Value = "COL(" & d + 1 & ")"
                Next
                dg.CurrentCell = dg.Rows(columna + 1).Cells(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes the designer without saving.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub
End Class
