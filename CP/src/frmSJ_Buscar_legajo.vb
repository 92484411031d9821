' Lets the user pick one employee record (legajo) of the current REGISTRO_CUIT from a grid. The
' constructor fills four lookup combo boxes, then loads every legajo row once into dt and binds it
' through bs, sorted by NOMBRE, to the grid. Each change to a filter control calls Filtro, which
' rebuilds the whole filter expression on bs from every control, so the rows are filtered in
' memory and the database is not queried again. Accept or cancel sets LEGAJO and CANCELADO and
' hides the form, so the caller reads those public fields afterwards.
Imports GalteMex
Imports Melrilia_Logger

Public Class frmSJ_Buscar_legajo

    ''' <summary>
    ''' Set to True only by cmdCancelar and back to False by cmdAceptar; callers should check it
    ''' before using LEGAJO.
    ''' </summary>
    Public CANCELADO As Boolean = False
    ''' <summary>
    ''' Filled from the first cell of the current grid row when the selection is accepted.
    ''' </summary>
    Public LEGAJO As Long
    ''' <summary>
    ''' Every legajo row for REGISTRO_CUIT, filled once in the constructor; filtering only hides
    ''' rows and never reloads them.
    ''' </summary>
    Public dt As New DataTable
    ''' <summary>
    ''' The grid's view over dt; Filtro replaces its Filter, and the NOMBRE sort set in the
    ''' constructor stays in place.
    ''' </summary>
    Private bs As New BindingSource()

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            CN.Open()

            Using TIPO_SEXO_ADAPTER As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_TIPOS_SEXO", CN)
                Dim TAT As New DataTable
                TIPO_SEXO_ADAPTER.Fill(TAT)
                Dim TAB As New BindingSource
                TAB.DataSource = TAT
                txtTipo_sexo.DataSource = TAB

                txtTipo_sexo.ValueMember = "TIPO"
                txtTipo_sexo.DisplayMember = "DESCRIPCION"

                ' Binding selects the first item, so the index is reset to -1 to leave the combo
                ' empty and keep Filtro from adding a clause for it until the user picks a value.
                txtTipo_sexo.SelectedIndex = -1
            End Using

            Using ESTADO_CIVIL_ADAPTER As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_TIPOS_ESTADO_CIVIL", CN)
                Dim TAT As New DataTable
                ESTADO_CIVIL_ADAPTER.Fill(TAT)
                Dim TAB As New BindingSource
                TAB.DataSource = TAT
                txtTipo_estado_civil.ValueMember = "TIPO"
                txtTipo_estado_civil.DisplayMember = "DESCRIPCION"
                txtTipo_estado_civil.DataSource = TAB
                txtTipo_estado_civil.SelectedIndex = -1
            End Using

            Using CATEGORIAS_ADAPTER As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_TABLA_CATEGORIAS", CN)
                Dim CATEGORIAS_TABLA As New DataTable
                CATEGORIAS_ADAPTER.Fill(CATEGORIAS_TABLA)
                Dim CATEGORIAS_BINDINGSOURCE As New BindingSource
                CATEGORIAS_BINDINGSOURCE.DataSource = CATEGORIAS_TABLA
                txtCodigo_categoria.DataSource = CATEGORIAS_BINDINGSOURCE

                txtCodigo_categoria.ValueMember = "CODIGO"
                txtCodigo_categoria.DisplayMember = "DESCRIPCION"

                txtCodigo_categoria.SelectedIndex = -1
            End Using

            ' Loads the situaciones de revista list, reusing the adapter variable name from the
            ' categories block.
            Using CATEGORIAS_ADAPTER As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_TABLA_SITUACIONES_REVISTA", CN)
                Dim SITUACIONES_TABLA As New DataTable
                CATEGORIAS_ADAPTER.Fill(SITUACIONES_TABLA)
                Dim SITUACIONES_BINDINGSOURCE As New BindingSource
                SITUACIONES_BINDINGSOURCE.DataSource = SITUACIONES_TABLA
                txtCodigo_situacion_revista.DataSource = SITUACIONES_BINDINGSOURCE

                txtCodigo_situacion_revista.ValueMember = "CODIGO"
                txtCodigo_situacion_revista.DisplayMember = "DESCRIPCION"

                txtCodigo_situacion_revista.SelectedIndex = -1
            End Using

        End Using

        ' A second connection loads the main legajo rows.
        Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            CN.Open()

            ' LEFT JOINs keep legajos whose codes have no matching lookup row, which then get null
            ' descriptions. Areas, partitions and accreditation lists match on REGISTRO_CUIT as
            ' well as code, and the convenio is reached through the categoria. CECE and FAECYS are
            ' 1 when a row with the same REGISTRO_CUIT and LEGAJO exists in their table, otherwise
            ' 0.
            Using DA As New SqlClient.SqlDataAdapter("
      SELECT SJ_TABLA_LEGAJOS.*, 
      LTRIM(STR(SJ_TABLA_LEGAJOS.LEGAJO)) + ' ' + SJ_TABLA_LEGAJOS.CUIL + ' ' + SJ_TABLA_LEGAJOS.NOMBRE AS TEXTO_BUSCAR, 
      SJ_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO, 
      SJ_TIPOS_SEXO.DESCRIPCION AS DESCRIPCION_TIPO_SEXO, 
      SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION AS DESCRIPCION_TIPO_ESTADO_CIVIL, 
      SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, 
      TIPOS_PROVINCIA.NOMBRE AS NOMBRE_PROVINCIA, 
      SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION_REVISTA, 
      SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA, 
      SJ_TABLA_AREAS_PARTICIONES.DESCRIPCION AS DESCRIPCION_PARTICION, 
      SJ_TABLA_LISTAS_ACREDITACION.DESCRIPCION AS DESCRIPCION_LISTA_ACREDITACION, 
      SJ_TABLA_CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO,
      CASE WHEN EXISTS (SELECT * FROM SJ_TABLA_LEGAJOS_CECE WHERE REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND LEGAJO = SJ_TABLA_LEGAJOS.LEGAJO) THEN 1 ELSE 0 END AS CECE,
      CASE WHEN EXISTS (SELECT * FROM SJ_TABLA_LEGAJOS_FAECYS WHERE REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND LEGAJO = SJ_TABLA_LEGAJOS.LEGAJO) THEN 1 ELSE 0 END AS FAECYS
      FROM SJ_TABLA_LEGAJOS 
      LEFT JOIN SJ_TIPOS_DOCUMENTO ON SJ_TIPOS_DOCUMENTO.TIPO = SJ_TABLA_LEGAJOS.TIPO_DOCUMENTO 
      LEFT JOIN SJ_TIPOS_SEXO ON SJ_TIPOS_SEXO.TIPO = SJ_TABLA_LEGAJOS.TIPO_SEXO 
      LEFT JOIN SJ_TIPOS_ESTADO_CIVIL ON SJ_TIPOS_ESTADO_CIVIL.TIPO = SJ_TABLA_LEGAJOS.TIPO_ESTADO_CIVIL 
      LEFT JOIN TIPOS_PROVINCIA ON TIPOS_PROVINCIA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_PROVINCIA 
      LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA 
      LEFT JOIN SJ_TABLA_AREAS_PARTICIONES ON SJ_TABLA_AREAS_PARTICIONES.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND SJ_TABLA_AREAS_PARTICIONES.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA AND SJ_TABLA_AREAS_PARTICIONES.CODIGO_PARTICION = SJ_TABLA_LEGAJOS.CODIGO_PARTICION 
      LEFT JOIN SJ_TABLA_LISTAS_ACREDITACION ON SJ_TABLA_LISTAS_ACREDITACION.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND SJ_TABLA_LISTAS_ACREDITACION.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_LISTA_ACREDITACION 
      LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION 
      LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA 
      LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO WHERE SJ_TABLA_LEGAJOS.REGISTRO_CUIT = @REGISTRO_CUIT", CN)
                ' The parameter limits the load to legajos of the current REGISTRO_CUIT.
                DA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                DA.Fill(dt)
                bs.DataSource = dt
                bs.Sort = "NOMBRE"
            End Using

        End Using

        ' Only the designer's columns are shown, so their order decides which value cmdAceptar
        ' reads from cell 0.
        dg.AutoGenerateColumns = False
        dg.DataSource = bs

        ' Counts every loaded row; Filtro does not update this label.
        RegistrosToolStripStatusLabel.Text = dt.Rows.Count & " Registros"

    End Sub

    Private Sub frmSJ_Buscar_legajo_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Each keystroke goes to the shared KeyPressed handler with the mode chosen for that field.
    ''' </summary>
    Private Sub txtNombre_item_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtTipo_sexo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_sexo.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub dg_KeyDown(sender As Object, e As KeyEventArgs) Handles dg.KeyDown

        ' Enter in the grid accepts the current row; the Nothing check skips the error message
        ' when the grid has no rows.
        If e.KeyCode = Keys.Enter Then
            If dg.CurrentRow Is Nothing Then Exit Sub
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Any filter control can call Filtro, because Filtro reads every control again on each call.
    ''' </summary>
    Private Sub txtDescripcion_TextChanged(sender As Object, e As EventArgs) Handles txtNombre.TextChanged
        Filtro()
    End Sub

    Private Sub txtDescripcion_convenio_TextChanged(sender As Object, e As EventArgs) Handles txtTipo_sexo.TextChanged
        Filtro()
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' Without a current row there is nothing to parse, so the form stays open.
        If dg.CurrentRow Is Nothing Then
            MostrarError("Seleccione un registro.", "BUSCAR > LEGAJO > Aceptar", "", Nothing)
            Exit Sub
        End If
        CANCELADO = False
        ' Long.Parse throws if the first column is empty or not numeric, so that column must hold
        ' the legajo number.
        LEGAJO = Long.Parse(dg.CurrentRow.Cells(0).Value.ToString)
        ' Hide instead of Close keeps the instance alive, so the caller can still read LEGAJO and
        ' CANCELADO.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Joins one clause per filled control with AND into a DataColumn-style expression and assigns
    ''' it to bs.Filter.
    ''' </summary>
    Private Sub Filtro()

        Dim ing1 As DateTime
        ' "  /  /" is the empty text of the date mask. A blank box skips parsing, and a failed
        ' parse leaves the date at Nothing, the DateTime default, so the date clauses below treat
        ' both cases as unset.
        If txtIngreso_desde.Text <> "  /  /" Then
            If Not DateTime.TryParse(txtIngreso_desde.Text, ing1) Then
                ing1 = Nothing
            End If
        End If
        Dim ing2 As DateTime
        If txtIngreso_hasta.Text <> "  /  /" Then
            If Not DateTime.TryParse(txtIngreso_hasta.Text, ing2) Then
                ing2 = Nothing
            End If
        End If
        Dim eg1 As DateTime
        If txtEgreso_desde.Text <> "  /  /" Then
            If Not DateTime.TryParse(txtEgreso_desde.Text, eg1) Then
                eg1 = Nothing
            End If
        End If
        Dim eg2 As DateTime
        If txtEgreso_hasta.Text <> "  /  /" Then
            If Not DateTime.TryParse(txtEgreso_hasta.Text, eg2) Then
                eg2 = Nothing
            End If
        End If


        ' The name clause is always present; an empty name gives LIKE '%%'. The characters [, ], *
        ' and % are wrapped in brackets to match literally and quotes are doubled, so "50%"
        ' becomes 50[%] and O'Neil becomes O''Neil.
        Dim FILTRO_TEXTO As String = "NOMBRE LIKE '%" & System.Text.RegularExpressions.Regex.Replace(txtNombre.Text, "[\[\]\*%]", "[$0]").Replace("'", "''") & "%'"
        If txtNumero_documento.Text <> "" Then
            FILTRO_TEXTO += " AND NUMERO_DOCUMENTO LIKE '%" & System.Text.RegularExpressions.Regex.Replace(txtNumero_documento.Text, "[\[\]\*%]", "[$0]").Replace("'", "''") & "%'"
        End If
        ' The combo text is the shown description, so it is matched against the DESCRIPCION_
        ' columns built by the query.
        If txtTipo_sexo.Text <> "" Then
            FILTRO_TEXTO += " AND DESCRIPCION_TIPO_SEXO LIKE '%" & System.Text.RegularExpressions.Regex.Replace(txtTipo_sexo.Text, "[\[\]\*%]", "[$0]").Replace("'", "''") & "%'"
        End If
        If txtTipo_estado_civil.Text <> "" Then
            FILTRO_TEXTO += " AND DESCRIPCION_TIPO_ESTADO_CIVIL LIKE '%" & System.Text.RegularExpressions.Regex.Replace(txtTipo_estado_civil.Text, "[\[\]\*%]", "[$0]").Replace("'", "''") & "%'"
        End If
        ' Drops the dashes of the CUIL mask: characters 1-2, 4-11 and the last one. For example,
        ' "20-12345678-9" gives LIKE '%20123456789', with a leading wildcard only.
        If txtCuil.Text <> "  -        -" Then
            FILTRO_TEXTO += " AND CUIL LIKE '%" & Strings.Left(txtCuil.Text, 2) & Strings.Mid(txtCuil.Text, 4, 8) & Strings.Right(txtCuil.Text, 1) & "'"
        End If
        If txtCodigo_situacion_revista.Text <> "" Then
            FILTRO_TEXTO += " AND DESCRIPCION_SITUACION_REVISTA LIKE '%" & System.Text.RegularExpressions.Regex.Replace(txtCodigo_situacion_revista.Text, "[\[\]\*%]", "[$0]").Replace("'", "''") & "%'"
        End If
        If txtCodigo_condicion.Text <> "" Then
            FILTRO_TEXTO += " AND DESCRIPCION_CONDICION LIKE '%" & System.Text.RegularExpressions.Regex.Replace(txtCodigo_condicion.Text, "[\[\]\*%]", "[$0]").Replace("'", "''") & "%'"
        End If
        If txtFuncion.Text <> "" Then
            FILTRO_TEXTO += " AND FUNCION LIKE '%" & System.Text.RegularExpressions.Regex.Replace(txtFuncion.Text, "[\[\]\*%]", "[$0]").Replace("'", "''") & "%'"
        End If
        If txtCodigo_categoria.Text <> "" Then
            FILTRO_TEXTO += " AND DESCRIPCION_CATEGORIA LIKE '%" & System.Text.RegularExpressions.Regex.Replace(txtCodigo_categoria.Text, "[\[\]\*%]", "[$0]").Replace("'", "''") & "%'"
        End If
        ' Dates go in as yyyyMMdd literals; for example, an entry of 1 March 2020 becomes
        ' '20200301'. TryParse reads the entry using the current culture.
        If ing1 <> Nothing Then
            FILTRO_TEXTO += " AND FECHA_INGRESO >= '" & Format(ing1, "yyyyMMdd") & "'"
        End If
        If ing2 <> Nothing Then
            FILTRO_TEXTO += " AND FECHA_INGRESO <= '" & Format(ing2, "yyyyMMdd") & "'"
        End If
        If eg1 <> Nothing Then
            FILTRO_TEXTO += " AND FECHA_EGRESO >= '" & Format(eg1, "yyyyMMdd") & "'"
        End If
        If eg2 <> Nothing Then
            FILTRO_TEXTO += " AND FECHA_EGRESO <= '" & Format(eg2, "yyyyMMdd") & "'"
        End If
        ' No clause is added when both boxes are checked. With only Activos checked the clause is
        ' (ACTIVO = 1 AND 1 = 1 OR ACTIVO = 0 AND 1 = 0), and AND binds before OR, so only active
        ' rows remain. With both unchecked, both branches are false and the grid is empty.
        If Not (chkActivos.Checked And chkBajas.Checked) Then
            FILTRO_TEXTO += " AND (ACTIVO = 1 AND 1 = " & IIf(chkActivos.Checked, "1", "0").ToString & " OR ACTIVO = 0 AND 1 = " & IIf(chkBajas.Checked, "1", "0").ToString & ")"
        End If
        ' Assigning the filter re-filters dt at once and refreshes the grid.
        bs.Filter = FILTRO_TEXTO

    End Sub

    ''' <summary>
    ''' Checkbox changes re-run the filter just as text edits do.
    ''' </summary>
    Private Sub chkActivos_CheckedChanged(sender As Object, e As EventArgs) Handles chkActivos.CheckedChanged
        Filtro()
    End Sub

    Private Sub chkBajas_CheckedChanged(sender As Object, e As EventArgs) Handles chkBajas.CheckedChanged
        Filtro()
    End Sub

    ''' <summary>
    ''' The date, CUIL, document and category fields use the Entero mode, and the free-text
    ''' description fields use Mayusculas or Otros.
    ''' </summary>
    Private Sub txtNumero_documento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtTipo_estado_civil_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_estado_civil.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCuil_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCuil.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_categoria_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_categoria.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_situacion_revista_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_situacion_revista.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCodigo_condicion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_condicion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtFuncion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFuncion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtEgreso_desde_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEgreso_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtEgreso_hasta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEgreso_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtIngreso_hasta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIngreso_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtIngreso_desde_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIngreso_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Enter in the name box moves focus to the grid, so a second Enter accepts the current row
    ''' through dg_KeyDown.
    ''' </summary>
    Private Sub txtNombre_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNombre.KeyDown
        If e.KeyCode = Keys.Enter Then
            dg.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The remaining TextChanged handlers make every filter field apply as it is typed.
    ''' </summary>
    Private Sub txtCodigo_categoria_TextChanged(sender As Object, e As EventArgs) Handles txtCodigo_categoria.TextChanged
        Filtro()
    End Sub

    Private Sub txtCodigo_condicion_TextChanged(sender As Object, e As EventArgs) Handles txtCodigo_condicion.TextChanged
        Filtro()
    End Sub

    Private Sub txtCodigo_situacion_revista_TextChanged(sender As Object, e As EventArgs) Handles txtCodigo_situacion_revista.TextChanged
        Filtro()
    End Sub

    Private Sub txtCuil_TextChanged(sender As Object, e As EventArgs) Handles txtCuil.TextChanged
        Filtro()
    End Sub

    Private Sub txtEgreso_desde_TextChanged(sender As Object, e As EventArgs) Handles txtEgreso_desde.TextChanged
        Filtro()
    End Sub

    Private Sub txtEgreso_hasta_TextChanged(sender As Object, e As EventArgs) Handles txtEgreso_hasta.TextChanged
        Filtro()
    End Sub

    Private Sub txtFuncion_TextChanged(sender As Object, e As EventArgs) Handles txtFuncion.TextChanged
        Filtro()
    End Sub

    Private Sub txtIngreso_desde_TextChanged(sender As Object, e As EventArgs) Handles txtIngreso_desde.TextChanged
        Filtro()
    End Sub

    Private Sub txtIngreso_hasta_TextChanged(sender As Object, e As EventArgs) Handles txtIngreso_hasta.TextChanged
        Filtro()
    End Sub

    Private Sub txtNumero_documento_TextChanged(sender As Object, e As EventArgs) Handles txtNumero_documento.TextChanged
        Filtro()
    End Sub

    Private Sub txtTipo_estado_civil_TextChanged(sender As Object, e As EventArgs) Handles txtTipo_estado_civil.TextChanged
        Filtro()
    End Sub
End Class
