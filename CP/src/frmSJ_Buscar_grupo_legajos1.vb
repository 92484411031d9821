' Collects optional from/to code ranges for category, situation and area, then queries the active
' rows of SJ_TABLA_LEGAJOS for the current REGISTRO_CUIT within those ranges and lets the user
' confirm which ones to keep. Each code box shows its description when it loses focus. F3 or the
' search buttons open a lookup dialog that fills both the code and the description.
' cmdAceptar_Click validates the boxes, builds the WHERE clause and its parameters together, and
' fills a second form's list with every match checked. It then copies the legajo numbers that are
' still checked into dtLegajos, which the caller reads together with CANCELADO once this form
' hides.
Imports GalteMex

Public Class frmSJ_Buscar_grupo_legajos1
    ''' <summary>
    ''' Starts True and is set False only after the user confirms a selection in the second form.
    ''' Only cmdCancelar_Click sets it back to True, so a caller that shows this form again sees the
    ''' previous result until one of those two steps runs.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Result table with a single Int64 LEGAJO column, created in Load. Its rows are cleared and
    ''' refilled on each confirmed selection.
    ''' </summary>
    Public dtLegajos As New DataTable

    Private Sub frmLegajosConceptosFijosPorConcepto_agregar_grupo1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This is the only column. Rows written in cmdAceptar_Click address it as "legajo", which
        ' the DataRow column lookup resolves without regard to case.
        dtLegajos.Columns.Add("LEGAJO", GetType(Int64))
    End Sub

#Region "Categoria"
    ''' <summary>
    ''' The description is cleared first, so text that is not a valid Integer leaves it blank
    ''' instead of keeping a stale description. Otherwise the description is looked up by the parsed
    ''' code.
    ''' </summary>
    Private Sub txtCodigo_categoria_desde_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo_categoria_desde.LostFocus
        txtDescripcion_categoria_desde.Text = ""
        Dim codigo As Integer
        If Integer.TryParse(txtCodigo_categoria_desde.Text, codigo) Then
            txtDescripcion_categoria_desde.Text = oSJ_TABLA_CATEGORIAS.SELECT_DESCRIPCION(codigo)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the desde handler, for the upper bound of the category range.
    ''' </summary>
    Private Sub txtCodigo_categoria_hasta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo_categoria_hasta.LostFocus
        txtDescripcion_categoria_hasta.Text = ""
        Dim codigo As Integer
        If Integer.TryParse(txtCodigo_categoria_hasta.Text, codigo) Then
            txtDescripcion_categoria_hasta.Text = oSJ_TABLA_CATEGORIAS.SELECT_DESCRIPCION(codigo)
        End If
    End Sub

    ''' <summary>
    ''' Selecting the whole text on focus lets a newly typed code replace the previous one.
    ''' </summary>
    Private Sub txtCodigo_categoria_desde_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo_categoria_desde.GotFocus
        txtCodigo_categoria_desde.SelectAll()
    End Sub

    ''' <summary>
    ''' Key filtering is handed to the shared KeyPressed helper in its Entero mode, as in every code
    ''' box on this form.
    ''' </summary>
    Private Sub txtCodigo_categoria_desde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_categoria_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_categoria_hasta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo_categoria_hasta.GotFocus
        txtCodigo_categoria_hasta.SelectAll()
    End Sub

    Private Sub txtCodigo_categoria_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_categoria_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' F3 acts as a shortcut for the lookup button. The key is marked handled before the button
    ''' handler is called, so the text box does not process it further.
    ''' </summary>
    Private Sub txtCodigo_categoria_hasta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo_categoria_hasta.KeyDown
        If (e.KeyCode = Keys.F3) Then
            e.Handled = True
            Call cmdBuscarCategoriaHasta_Click(sender, e)
        End If
    End Sub

    Private Sub txtCodigo_categoria_desde_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo_categoria_desde.KeyDown
        If (e.KeyCode = Keys.F3) Then
            e.Handled = True
            Call cmdBuscarCategoriaDesde_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Opens the category lookup modally. Only when it reports not cancelled is its CODIGO copied
    ''' into the box, the description refreshed and focus returned to the box. Disposing at the end
    ''' releases the dialog, so the next lookup opens a new instance.
    ''' </summary>
    Private Sub cmdBuscarCategoriaDesde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarCategoriaDesde.Click
        With frmSJ_Buscar_categoria
            .ShowDialog()
            If (Not .CANCELADO) Then
                txtCodigo_categoria_desde.Text = .CODIGO.ToString
                txtDescripcion_categoria_desde.Text = oSJ_TABLA_CATEGORIAS.SELECT_DESCRIPCION(.CODIGO)
                txtCodigo_categoria_desde.Focus()
            End If
            .Dispose()
        End With
    End Sub

    Private Sub cmdBuscarCategoriaHasta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarCategoriaHasta.Click
        ' Unlike the desde button, this one uses the Buscar method. A result of 0 is treated as no
        ' selection and leaves the box and its description untouched.
        Dim CODIGO As Integer = oSJ_Buscar_categoria.Buscar()
        If (CODIGO <> 0) Then
            txtCodigo_categoria_hasta.Text = CODIGO.ToString
            txtDescripcion_categoria_hasta.Text = oSJ_TABLA_CATEGORIAS.SELECT_DESCRIPCION(CODIGO)
            txtCodigo_categoria_hasta.Focus()
        End If
    End Sub

#End Region

#Region "Situacion"
    ''' <summary>
    ''' Situation codes parse as Short, so a number outside that range clears the description and
    ''' looks nothing up. For example, 40000 fails TryParse because Short stops at 32767.
    ''' </summary>
    Private Sub txtCodigo_situacion_desde_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo_situacion_desde.LostFocus
        txtDescripcion_situacion_desde.Text = ""
        Dim codigo As Short
        If Short.TryParse(txtCodigo_situacion_desde.Text, codigo) Then
            txtDescripcion_situacion_desde.Text = oSJ_TABLA_GLOBAL_SITUACIONES_REVISTA.SELECT_DESCRIPCION(codigo)
        End If
    End Sub

    ''' <summary>
    ''' Same Short parsing and clearing as the desde handler, for the upper bound of the situation
    ''' range.
    ''' </summary>
    Private Sub txtCodigo_situacion_hasta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo_situacion_hasta.LostFocus
        txtDescripcion_situacion_hasta.Text = ""
        Dim codigo As Short
        If Short.TryParse(txtCodigo_situacion_hasta.Text, codigo) Then
            txtDescripcion_situacion_hasta.Text = oSJ_TABLA_GLOBAL_SITUACIONES_REVISTA.SELECT_DESCRIPCION(codigo)
        End If
    End Sub

    Private Sub txtCodigo_situacion_desde_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo_situacion_desde.GotFocus
        txtCodigo_situacion_desde.SelectAll()
    End Sub

    Private Sub txtCodigo_situacion_desde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_situacion_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_situacion_hasta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo_situacion_hasta.GotFocus
        txtCodigo_situacion_hasta.SelectAll()
    End Sub

    Private Sub txtCodigo_situacion_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_situacion_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' F3 opens the situation lookup for the upper bound, the same way the category boxes do.
    ''' </summary>
    Private Sub txtCodigo_situacion_hasta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo_situacion_hasta.KeyDown
        If (e.KeyCode = Keys.F3) Then
            e.Handled = True
            Call cmdBuscarSituacionHasta_Click(sender, e)
        End If
    End Sub

    Private Sub txtCodigo_situacion_desde_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo_situacion_desde.KeyDown
        If (e.KeyCode = Keys.F3) Then
            e.Handled = True
            Call cmdBuscarSituacionDesde_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Uses frmSJ_Buscar_situacion with the same accept-then-dispose flow as the category lookup.
    ''' The code is written back only when the dialog was not cancelled.
    ''' </summary>
    Private Sub cmdBuscarSituacionDesde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarSituacionDesde.Click
        With frmSJ_Buscar_situacion
            .ShowDialog()
            If (Not .CANCELADO) Then
                txtCodigo_situacion_desde.Text = .CODIGO.ToString
                txtDescripcion_situacion_desde.Text = oSJ_TABLA_GLOBAL_SITUACIONES_REVISTA.SELECT_DESCRIPCION(.CODIGO)
                txtCodigo_situacion_desde.Focus()
            End If
            .Dispose()
        End With
    End Sub

    Private Sub cmdBuscarSituacionHasta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarSituacionHasta.Click
        With frmSJ_Buscar_situacion
            .ShowDialog()
            If (Not .CANCELADO) Then
                txtCodigo_situacion_hasta.Text = .CODIGO.ToString
                txtDescripcion_situacion_hasta.Text = oSJ_TABLA_GLOBAL_SITUACIONES_REVISTA.SELECT_DESCRIPCION(.CODIGO)
                txtCodigo_situacion_hasta.Focus()
            End If
            .Dispose()
        End With
    End Sub
#End Region

#Region "Area"
    ''' <summary>
    ''' F3 opens the area lookup for the lower bound.
    ''' </summary>
    Private Sub txtCodigo_area_desde_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo_area_desde.KeyDown
        If (e.KeyCode = Keys.F3) Then
            e.Handled = True
            Call cmdBuscarAreaDesde_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Area codes also parse as Short. Non-numeric or out-of-range text leaves the description
    ''' blank.
    ''' </summary>
    Private Sub txtCodigo_area_desde_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo_area_desde.LostFocus
        txtDescripcion_area_desde.Text = ""
        Dim codigo As Short
        If Short.TryParse(txtCodigo_area_desde.Text, codigo) Then
            txtDescripcion_area_desde.Text = oSJ_TABLA_AREAS.SELECT_DESCRIPCION(codigo)
        End If
    End Sub

    Private Sub txtCodigo_area_hasta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo_area_hasta.KeyDown
        If (e.KeyCode = Keys.F3) Then
            e.Handled = True
            Call cmdBuscarAreaHasta_Click(sender, e)
        End If
    End Sub

    Private Sub txtCodigo_area_hasta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo_area_hasta.LostFocus
        txtDescripcion_area_hasta.Text = ""
        Dim codigo As Short
        If Short.TryParse(txtCodigo_area_hasta.Text, codigo) Then
            txtDescripcion_area_hasta.Text = oSJ_TABLA_AREAS.SELECT_DESCRIPCION(codigo)
        End If
    End Sub

    Private Sub txtCodigo_area_desde_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo_area_desde.GotFocus
        txtCodigo_area_desde.SelectAll()
    End Sub

    Private Sub txtCodigo_desde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_area_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_area_hasta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo_area_hasta.GotFocus
        txtCodigo_area_hasta.SelectAll()
    End Sub

    Private Sub txtCodigo_area_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_area_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' The area lookup form exposes Cancelado and Codigo in this casing. The flow is otherwise the
    ''' same as the other lookups, including disposing the dialog afterwards.
    ''' </summary>
    Private Sub cmdBuscarAreaDesde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarAreaDesde.Click
        With frmBuscarArea1
            .ShowDialog()
            If (Not .Cancelado) Then
                txtCodigo_area_desde.Text = .Codigo.ToString
                txtDescripcion_area_desde.Text = oSJ_TABLA_AREAS.SELECT_DESCRIPCION(.Codigo)
                txtCodigo_area_desde.Focus()
            End If
            .Dispose()
        End With
    End Sub

    Private Sub cmdBuscarAreaHasta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarAreaHasta.Click
        With frmBuscarArea1
            .ShowDialog()
            If (Not .Cancelado) Then
                txtCodigo_area_hasta.Text = .Codigo.ToString
                txtDescripcion_area_hasta.Text = oSJ_TABLA_AREAS.SELECT_DESCRIPCION(.Codigo)
                txtCodigo_area_hasta.Focus()
            End If
            .Dispose()
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Validation runs before any query. Each non-empty box must pass IsNumeric; otherwise an error
    ''' is shown, focus moves to that box and nothing is searched. An empty box is allowed and
    ''' leaves that side of its range open.
    ''' </summary>
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If (txtCodigo_categoria_desde.Text <> "") Then
            If Not IsNumeric(txtCodigo_categoria_desde.Text) Then
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo_categoria_desde.Focus()
                Exit Sub
            End If
        End If
        If (txtCodigo_categoria_hasta.Text <> "") Then
            If Not IsNumeric(txtCodigo_categoria_hasta.Text) Then
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo_categoria_hasta.Focus()
                Exit Sub
            End If
        End If

        If (txtCodigo_situacion_desde.Text <> "") Then
            If Not IsNumeric(txtCodigo_situacion_desde.Text) Then
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo_situacion_desde.Focus()
                Exit Sub
            End If
        End If
        If (txtCodigo_situacion_hasta.Text <> "") Then
            If Not IsNumeric(txtCodigo_situacion_hasta.Text) Then
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo_situacion_hasta.Focus()
                Exit Sub
            End If
        End If

        If (txtCodigo_area_desde.Text <> "") Then
            If Not IsNumeric(txtCodigo_area_desde.Text) Then
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo_area_desde.Focus()
                Exit Sub
            End If
        End If
        If (txtCodigo_area_hasta.Text <> "") Then
            If Not IsNumeric(txtCodigo_area_hasta.Text) Then
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo_area_hasta.Focus()
                Exit Sub
            End If
        End If

        ' The base filter keeps only active rows of the current REGISTRO_CUIT, and each filled box
        ' then appends one inclusive bound. For example, categoria desde 3 with hasta empty adds
        ' only CODIGO_CATEGORIA >= @CATEGORIA_DESDE, which matches category 3 and above.
        Dim str_condicion As String = " REGISTRO_CUIT = @REGISTRO_CUIT AND ACTIVO = 1"
        If (txtCodigo_categoria_desde.Text <> "") Then
            str_condicion &= " AND CODIGO_CATEGORIA >= @CATEGORIA_DESDE"
        End If
        If (txtCodigo_categoria_hasta.Text <> "") Then
            str_condicion &= " AND CODIGO_CATEGORIA <= @CATEGORIA_HASTA"
        End If

        If (txtCodigo_situacion_desde.Text <> "") Then
            str_condicion &= " AND CODIGO_SITUACION >= @SITUACION_DESDE"
        End If
        If (txtCodigo_situacion_hasta.Text <> "") Then
            str_condicion &= " AND CODIGO_SITUACION <= @SITUACION_HASTA"
        End If

        If (txtCodigo_area_desde.Text <> "") Then
            str_condicion &= " AND CODIGO_AREA >= @AREA_DESDE"
        End If
        If (txtCodigo_area_hasta.Text <> "") Then
            str_condicion &= " AND CODIGO_AREA <= @AREA_HASTA"
        End If

        ' The wait cursor covers the query; it is reset once the connection is released.
        Me.Cursor = Cursors.WaitCursor
        Dim dt As New DataTable
        Using cnx As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnx.Open()
            ' Only fixed clause text and placeholder names are joined into the SQL. The values
            ' typed in the boxes reach the server as parameters below.
            Dim consulta As String = "SELECT * FROM SJ_TABLA_LEGAJOS WHERE " & str_condicion & " ORDER BY NOMBRE"
            Using da As New SqlClient.SqlDataAdapter(consulta, cnx)
                ' Parameters are added under exactly the same non-empty tests as the clauses
                ' above, so every placeholder in the text gets a value. Adding a clause without
                ' its matching parameter would make the query fail.
                With da.SelectCommand.Parameters
                    .AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    ' Each bound is sent as a Double converted from text that has already passed
                    ' IsNumeric.
                    If (txtCodigo_categoria_desde.Text <> "") Then .AddWithValue("@CATEGORIA_DESDE", CDbl(txtCodigo_categoria_desde.Text))
                    If (txtCodigo_categoria_hasta.Text <> "") Then .AddWithValue("@CATEGORIA_HASTA", CDbl(txtCodigo_categoria_hasta.Text))
                    If (txtCodigo_situacion_desde.Text <> "") Then .AddWithValue("@SITUACION_DESDE", CDbl(txtCodigo_situacion_desde.Text))
                    If (txtCodigo_situacion_hasta.Text <> "") Then .AddWithValue("@SITUACION_HASTA", CDbl(txtCodigo_situacion_hasta.Text))
                    If (txtCodigo_area_desde.Text <> "") Then .AddWithValue("@AREA_DESDE", CDbl(txtCodigo_area_desde.Text))
                    If (txtCodigo_area_hasta.Text <> "") Then .AddWithValue("@AREA_HASTA", CDbl(txtCodigo_area_hasta.Text))
                End With
                ' The connection is already open, so Fill leaves it open, and the enclosing Using
                ' block closes it once the rows are read.
                da.Fill(dt)
            End Using
        End Using
        Me.Cursor = Cursors.Default
        ' When there are no rows, only a message is shown. CANCELADO and dtLegajos keep their
        ' previous values and this form stays open for another search.
        If (dt.Rows.Count > 0) Then
            With frmSJ_Buscar_grupo_legajos2
                Me.Cursor = Cursors.WaitCursor
                For Each dr As DataRow In dt.Rows
                    ' The first column is left blank, so the legajo number sits in SubItems(1),
                    ' which the copy-back below relies on. Category, situation and area
                    ' descriptions are looked up per row from the codes stored in that row.
                    With .lv.Items.Add("")
                        .SubItems.Add(dr.Item("legajo").ToString)
                        .SubItems.Add(dr.Item("nombre").ToString)
                        .SubItems.Add(oSJ_TABLA_CATEGORIAS.SELECT_DESCRIPCION(CInt(dr.Item("codigo_categoria"))))
                        .SubItems.Add(oSJ_TABLA_GLOBAL_SITUACIONES_REVISTA.SELECT_DESCRIPCION(CShort(dr.Item("codigo_situacion"))))
                        .SubItems.Add(oSJ_TABLA_AREAS.SELECT_DESCRIPCION(CShort(dr.Item("codigo_area"))))
                        ' Every match starts checked, so the user unchecks the rows to leave out.
                        .Checked = True
                    End With
                Next
                Me.Cursor = Cursors.Default
                .ShowDialog()
                ' On confirmation, dtLegajos is emptied and refilled from the checked rows only,
                ' parsing the legajo text held in SubItems(1). The form then hides rather than
                ' closes, so the caller can still read CANCELADO and dtLegajos. If the second form
                ' is cancelled, this form stays open and its previous result is left unchanged.
                If Not .cancelado Then
                    dtLegajos.Rows.Clear()
                    For Each lvi As ListViewItem In .lv.CheckedItems
                        Dim dr As DataRow = dtLegajos.NewRow()
                        dr.Item("legajo") = Int64.Parse(lvi.SubItems(1).Text)
                        dtLegajos.Rows.Add(dr)
                    Next
                    CANCELADO = False
                    Me.Hide()
                End If
                ' The second form is disposed after either outcome, so the list built above is not
                ' carried over into the next search.
                .Dispose()
            End With
        Else
            MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Marks the result as cancelled and hides the form. dtLegajos is not cleared here, so a caller
    ''' should check CANCELADO before reading it.
    ''' </summary>
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

End Class
