' A dialog for adding or editing one family-member row that belongs to an employee record (LEGAJO)
' under the current REGISTRO_CUIT. The constructor fills six lookup combo boxes from the SQL
' Server type tables. The Load handler then picks a mode from NUMERO_DOCUMENTO, which the caller
' must set before the form is shown: it either reloads the existing row into the controls or
' starts a blank record. The save button validates every field, then calls INSERT or UPDATE on
' oSJ_TABLA_LEGAJOS_FAMILIARES. Both buttons set CANCELADO and hide the form rather than closing
' it, so the caller can still read the result from the instance.
Imports GalteMex.mSJ_FUNCIONES_LEGAJOS
Imports GalteMex.mSJ_TIPOS
Imports GalteMex
Imports GalteMex.SJ_Module1
Imports Melrilia_Logger

Public Class frmPersonal_legajos_familiares_datos

    ''' <summary>
    ''' Starts True, so any way of leaving the dialog other than a completed save reads as
    ''' cancelled; only the save handler sets it False.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Employee number the family member belongs to; the caller sets it before showing the form,
    ''' and both INSERT and UPDATE receive it unchanged.
    ''' </summary>
    Public LEGAJO As Long
    ''' <summary>
    ''' Set by the caller to edit an existing row, or left empty for a new one; it is also part of
    ''' the key used to load the row in Load.
    ''' </summary>
    Public NUMERO_DOCUMENTO As String

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Using oConexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConexion.Open()
            ' The first three lookups are sorted by TIPO through a BindingSource, while the last
            ' three are sorted by ORDER BY in SQL and bound straight to the DataTable.
            Using sqlAdapter As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_TIPOS_PARENTESCO", oConexion)
                Dim tabla As New DataTable
                sqlAdapter.Fill(tabla)
                Dim bind As New BindingSource
                bind.DataSource = tabla
                bind.Sort = "TIPO"
                txtTipo_parentesco.DataSource = bind
                txtTipo_parentesco.ValueMember = "TIPO"
                txtTipo_parentesco.DisplayMember = "DESCRIPCION"
                ' Binding selects a row automatically, so the index is reset to -1 here; this
                ' leaves SelectedValue as Nothing, which lets the save handler reject a combo the
                ' user never touched.
                txtTipo_parentesco.SelectedIndex = -1
            End Using
            Using sqlAdapter As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_TIPOS_SEXO", oConexion)
                Dim tabla As New DataTable
                sqlAdapter.Fill(tabla)
                Dim bind As New BindingSource
                bind.DataSource = tabla
                bind.Sort = "TIPO"
                txtTipo_sexo.DataSource = bind
                txtTipo_sexo.ValueMember = "TIPO"
                txtTipo_sexo.DisplayMember = "DESCRIPCION"
                txtTipo_sexo.SelectedIndex = -1
            End Using
            Using sqlAdapter As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_TIPOS_DOCUMENTO", oConexion)
                Dim tabla As New DataTable
                sqlAdapter.Fill(tabla)
                Dim bind As New BindingSource
                bind.DataSource = tabla
                bind.Sort = "TIPO"
                txtTipo_documento.DataSource = bind
                txtTipo_documento.ValueMember = "TIPO"
                txtTipo_documento.DisplayMember = "DESCRIPCION"
                txtTipo_documento.SelectedIndex = -1
            End Using
            ' Unlike the three lists above, these are not reset to -1, so they open on whatever
            ' row the binding selects by default rather than blank.
            Using sqlAdapter As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_TIPOS_CONSTANCIA_ESCOLAR ORDER BY TIPO", oConexion)
                Dim tabla As New DataTable
                sqlAdapter.Fill(tabla)
                txtTipo_constancia_escolar.DataSource = tabla
                txtTipo_constancia_escolar.DisplayMember = "DESCRIPCION"
                txtTipo_constancia_escolar.ValueMember = "TIPO"
            End Using
            Using sqlAdapter As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_TIPOS_NIVEL_ESCOLAR ORDER BY TIPO", oConexion)
                Dim tabla As New DataTable
                sqlAdapter.Fill(tabla)
                txtTipo_nivel_escolar.DataSource = tabla
                txtTipo_nivel_escolar.DisplayMember = "DESCRIPCION"
                txtTipo_nivel_escolar.ValueMember = "TIPO"
            End Using
            Using sqlAdapter As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_TIPOS_SALUD ORDER BY TIPO", oConexion)
                Dim tabla As New DataTable
                sqlAdapter.Fill(tabla)
                txtTipo_salud.DataSource = tabla
                txtTipo_salud.DisplayMember = "DESCRIPCION"
                txtTipo_salud.ValueMember = "TIPO"

            End Using
        End Using

    End Sub

    Private Sub frmPersonalLegajosFamiliares2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' In Visual Basic an unset (Nothing) string compares equal to "", so both Nothing and ""
        ' give new-record mode. In edit mode the document-number box is disabled because that
        ' value identifies the row being edited.
        If NUMERO_DOCUMENTO <> "" Then

            ' estamos modificando

            txtNumero_documento.Enabled = False

            Using oConexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                oConexion.Open()
                Using oComando As New SqlClient.SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES " &
                                                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " &
                                                         "AND LEGAJO = @LEGAJO " &
                                                         "AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", oConexion)
                    ' The row is located by the three key values REGISTRO_CUIT, LEGAJO and
                    ' NUMERO_DOCUMENTO, each passed as a parameter.
                    oComando.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    oComando.Parameters.AddWithValue("@LEGAJO", LEGAJO)
                    oComando.Parameters.AddWithValue("@NUMERO_DOCUMENTO", NUMERO_DOCUMENTO)
                    Dim oReader As SqlClient.SqlDataReader = oComando.ExecuteReader()
                    oReader.Read()
                    txtNombre.Text = oReader.Item("nombre").ToString
                    txtApellido_casado.Text = oReader.Item("apellido_casado").ToString
                    ' Assigning SelectedValue selects the list row whose TIPO equals the stored
                    ' code; the combos are already bound because the constructor ran first.
                    txtTipo_documento.SelectedValue = oReader.Item("tipo_documento")
                    txtNumero_documento.Text = oReader.Item("numero_documento").ToString
                    ' Shown as day/month/year, e.g. 5 March 2010 becomes "05/03/2010"; the save
                    ' handler later reads this text back with Date.TryParse and Date.Parse.
                    txtNacimiento.Text = Format(oReader.Item("FECHA_NACIMIENTO"), "dd/MM/yyyy")
                    txtTipo_sexo.SelectedValue = oReader.Item("TIPO_SEXO")
                    txtNacionalidad.Text = oReader.Item("nacionalidad").ToString
                    txtTipo_parentesco.SelectedValue = oReader.Item("TIPO_PARENTESCO")
                    txtTipo_nivel_escolar.SelectedValue = oReader.Item("TIPO_NIVEL_ESCOLAR")
                    txtAnio_lectivo.Text = oReader.Item("anio_lectivo").ToString
                    txtTipo_constancia_escolar.SelectedValue = oReader.Item("TIPO_CONSTANCIA_ESCOLAR")
                    txtTipo_salud.SelectedValue = oReader.Item("TIPO_SALUD")
                    Dim grupo As Integer
                    ' grupo_familiar is stored as an index into txtGrupo_familiar's items. For
                    ' example, with three items a stored 2 selects the third item, while 5, a
                    ' negative value or non-numeric text leaves the combo unchanged.
                    If Integer.TryParse(oReader.Item("grupo_familiar").ToString, grupo) AndAlso grupo >= 0 AndAlso grupo < txtGrupo_familiar.Items.Count Then
                        txtGrupo_familiar.SelectedIndex = grupo
                    End If
                    chkAdherente_OS.Checked = CBool(oReader.Item("adherente_os"))
                    chkAdherente_SF.Checked = CBool(oReader.Item("adherente_sf"))
                    chkActivo.Checked = CBool(oReader.Item("activo"))
                    oReader.Close()
                End Using
            End Using

        Else
            ' New records start out active.
            chkActivo.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Each check shows a message, focuses the offending control and exits, so only the first
    ''' failing field is reported and nothing is written until all checks pass.
    ''' </summary>
    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click

        If txtNombre.Text = "" Then
            MostrarError("Nombre inválido.", "Familiares.", "", Nothing)
            txtNombre.Focus()
            Exit Sub
        End If

        If txtTipo_documento.SelectedValue Is Nothing Then
            MostrarError("Tipo de documento inválido.", "Familiares.", "", Nothing)
            txtTipo_documento.Focus()
            Exit Sub
        End If

        If txtNumero_documento.Text = "" Then
            MostrarError("Número de documento inválido.", "Familiares.", "", Nothing)
            txtNumero_documento.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtNumero_documento.Text) Then
            MostrarError("Número de documento inválido.", "Familiares.", "", Nothing)
            txtNumero_documento.Focus()
            Exit Sub
        End If

        Dim fecha As Date
        If Not Date.TryParse(txtNacimiento.Text, fecha) Then
            MostrarError("Fecha de nacimiento inválida.", "Familiares.", "", Nothing)
            txtNacimiento.Focus()
            Exit Sub
        End If

        If txtTipo_sexo.SelectedValue Is Nothing Then
            MostrarError("Sexo inválido.", "Familiares.", "", Nothing)
            txtTipo_sexo.Focus()
            Exit Sub
        End If

        ' The kinship type is checked through its displayed Text rather than SelectedValue, as the
        ' other combos are.
        If txtTipo_parentesco.Text = "" Then
            MostrarError("Parentesco inválido.", "Familiares.", "", Nothing)
            txtTipo_parentesco.Focus()
            Exit Sub
        End If

        If txtTipo_nivel_escolar.SelectedValue Is Nothing Then
            MostrarError("Indique el nivel escolar que cursa.", "Familiares.", "", Nothing)
            txtTipo_nivel_escolar.Focus()
            Exit Sub
        End If

        If txtTipo_constancia_escolar.SelectedValue Is Nothing Then
            MostrarError("Indique el tipo de constancia escolar.", "Familiares.", "", Nothing)
            txtTipo_constancia_escolar.Focus()
            Exit Sub
        End If

        ' A non-zero certificate type requires a school year, while type 0 allows the year to be
        ' blank. For example, type 1 with an empty year is rejected, and type 0 with an empty year
        ' passes.
        If CByte(txtTipo_constancia_escolar.SelectedValue) <> 0 AndAlso txtAnio_lectivo.Text = "" Then
            MostrarError("Año lectivo inválido.", "Familiares.", "", Nothing)
            txtAnio_lectivo.Focus()
            Exit Sub
        End If

        Dim almd As Short
        ' A non-empty year must parse into a Short (-32768 to 32767): "2024" passes, while "40000"
        ' or "20a" fail.
        If txtAnio_lectivo.Text <> "" AndAlso Not Short.TryParse(txtAnio_lectivo.Text, almd) Then
            MostrarError("Año lectivo inválido.", "Familiares.", "", Nothing)
            txtAnio_lectivo.Focus()
            Exit Sub
        End If

        If txtTipo_salud.SelectedValue Is Nothing Then
            MostrarError("Salud inválida.", "Familiares.", "", Nothing)
            txtTipo_salud.Focus()
            Exit Sub
        End If

        ' The duplicate check runs only for new records. In edit mode the document number cannot
        ' change, because its box was disabled in Load.
        If NUMERO_DOCUMENTO = "" Then
            If oSJ_TABLA_LEGAJOS_FAMILIARES.EXISTE(Integer.Parse(txtNumero_documento.Text)) Then
                MostrarError("Número de documento existente.", "Familiares.", "", Nothing)
                Exit Sub
            End If
        End If

        ' The family group is saved as the selected list index; for example, picking the second
        ' item gives 1. No selection also gives 0, the same value as the first item.
        Dim grupo_familiar As Short
        If txtGrupo_familiar.SelectedIndex <> -1 Then
            grupo_familiar = CShort(txtGrupo_familiar.SelectedIndex)
        Else
            grupo_familiar = 0
        End If

        ' An empty school year is sent as -32768 (Short.MinValue). The age calculation in
        ' txtNacimiento_LostFocus treats the same value in SJ_ANIO_ACTIVADO as "not set".
        If txtAnio_lectivo.Text = "" Then
            almd = -32768
        End If

        ' Each combo value is converted with CByte and CInt before being cast to its enum type;
        ' the kinship value skips CByte. The birth date is parsed again here, since the earlier
        ' TryParse result is not reused.
        If NUMERO_DOCUMENTO = "" Then
            oSJ_TABLA_LEGAJOS_FAMILIARES.INSERT(
                LEGAJO,
                txtNombre.Text,
                txtApellido_casado.Text,
                CType(CInt(CByte(txtTipo_documento.SelectedValue)), SJ_TiposDocumentoENUN),
                txtNumero_documento.Text,
                Date.Parse(txtNacimiento.Text),
                CType(CInt(CByte(txtTipo_sexo.SelectedValue)), SJ_TiposSexoENUN),
                txtNacionalidad.Text,
                CType(CInt(txtTipo_parentesco.SelectedValue), TiposSJParentescoENUM),
                CType(CInt(CByte(txtTipo_nivel_escolar.SelectedValue)), TiposSJNivelEscolarENUM),
                almd,
                CType(CInt(CByte(txtTipo_constancia_escolar.SelectedValue)), SJ_TiposConstanciaEscolar),
                CType(CInt(CByte(txtTipo_salud.SelectedValue)), SJ_TiposSaludENUM),
                chkAdherente_OS.Checked,
                chkAdherente_SF.Checked,
                grupo_familiar,
                chkActivo.Checked)
        Else
            ' Same arguments as INSERT, except the certificate type is passed as a plain Byte
            ' instead of being cast to SJ_TiposConstanciaEscolar.
            oSJ_TABLA_LEGAJOS_FAMILIARES.UPDATE(
                LEGAJO,
                      txtNombre.Text,
                      txtApellido_casado.Text,
                      CType(CInt(CByte(txtTipo_documento.SelectedValue)), SJ_TiposDocumentoENUN),
                      txtNumero_documento.Text,
                      Date.Parse(txtNacimiento.Text),
                      CType(CInt(CByte(txtTipo_sexo.SelectedValue)), SJ_TiposSexoENUN),
                      txtNacionalidad.Text,
                      CType(CInt(txtTipo_parentesco.SelectedValue), TiposSJParentescoENUM),
                      CType(CInt(CByte(txtTipo_nivel_escolar.SelectedValue)), TiposSJNivelEscolarENUM),
                      almd,
                      CByte(txtTipo_constancia_escolar.SelectedValue),
                      CType(CInt(CByte(txtTipo_salud.SelectedValue)), SJ_TiposSaludENUM),
                      chkAdherente_OS.Checked,
                      chkAdherente_SF.Checked,
                      grupo_familiar,
                      chkActivo.Checked)
        End If

        ' Reached only after the write call returns. Hide, not Close, keeps the instance alive so
        ' the caller can read CANCELADO.
        CANCELADO = False
        Hide()

    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click

        ' Hides without writing anything, so the caller sees a cancelled dialog and can reuse or
        ' dispose of the form.
        CANCELADO = True
        Hide()

    End Sub

    ''' <summary>
    ''' Selecting all text on focus lets typing replace the whole value; the same pattern is
    ''' repeated for the other text boxes below.
    ''' </summary>
    Private Sub txtApellido_casado_GotFocus(sender As Object, e As EventArgs) Handles txtApellido_casado.GotFocus

        txtApellido_casado.SelectAll()

    End Sub

    Private Sub txtNacimiento_GotFocus(sender As Object, e As EventArgs) Handles txtNacimiento.GotFocus

        txtNacimiento.SelectAll()

    End Sub

    Private Sub txtNacionalidad_GotFocus(sender As Object, e As EventArgs) Handles txtNacionalidad.GotFocus

        txtNacionalidad.SelectAll()

    End Sub

    Private Sub txtNombre_GotFocus(sender As Object, e As EventArgs) Handles txtNombre.GotFocus

        txtNombre.SelectAll()

    End Sub

    Private Sub txtNumero_documento_GotFocus(sender As Object, e As EventArgs) Handles txtNumero_documento.GotFocus

        txtNumero_documento.SelectAll()

    End Sub

    ''' <summary>
    ''' Each KeyPress handler passes the event to the shared KeyPressed routine with a mode chosen
    ''' per field (Mayusculas, Entero or Otros).
    ''' </summary>
    Private Sub txtApellido_casado_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtApellido_casado.KeyPress

        KeyPressed(e, KeyPressedEnum.Mayusculas)

    End Sub

    Private Sub txtNacimiento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNacimiento.KeyPress

        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    ''' <summary>
    ''' The Handles clause, not the method name, decides the control: this one is wired to the
    ''' school-level combo.
    ''' </summary>
    Private Sub txtEstudio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_nivel_escolar.KeyPress

        KeyPressed(e, KeyPressedEnum.Mayusculas)

    End Sub

    Private Sub txtNacionalidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNacionalidad.KeyPress

        KeyPressed(e, KeyPressedEnum.Mayusculas)

    End Sub

    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress

        KeyPressed(e, KeyPressedEnum.Mayusculas)

    End Sub

    Private Sub txtNumero_documento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_documento.KeyPress

        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    ''' <summary>
    ''' The lookup combos (kinship, health, sex, document type) all use the Otros mode.
    ''' </summary>
    Private Sub txtParentesco_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_parentesco.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub txtSalud_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_salud.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub txtSexo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_sexo.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub txtTipo_documento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_documento.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub txtAnio_lectivo_GotFocus(sender As Object, e As EventArgs) Handles txtAnio_lectivo.GotFocus

        txtAnio_lectivo.SelectAll()

    End Sub

    ''' <summary>
    ''' The school year box uses the Entero mode, the same as the document number and the birth
    ''' date.
    ''' </summary>
    Private Sub txtAnio_lectivo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAnio_lectivo.KeyPress

        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    Private Sub txtNacimiento_LostFocus(sender As Object, e As EventArgs) Handles txtNacimiento.LostFocus

        ' Computes the age at the last day of the active month, or of the current month when
        ' SJ_ANIO_ACTIVADO holds -32768. DateSerial with day 0 of the following month gives that
        ' last day: year 2024, month 2 gives DateSerial(2024, 3, 0), which is 29 Feb 2024, and
        ' month 12 rolls over to 31 December. Unparseable text leaves txtEdad unchanged.
        If IsDate(txtNacimiento.Text) Then
            Dim ano_inicial As Short
            Dim mes_inicial As Short
            If SJ_ANIO_ACTIVADO <> -32768 Then
                ano_inicial = SJ_ANIO_ACTIVADO
                mes_inicial = SJ_MES_ACTIVADO
            Else
                ano_inicial = CShort(Year(Date.Today))
                mes_inicial = CShort(Month(Date.Today))
            End If
            Dim ultimo_dia As Date = DateSerial(ano_inicial, mes_inicial + 1, 0)
            txtEdad.Text = CStr(CInt(CalculaEdad(CDate(txtNacimiento.Text), ultimo_dia)))
        End If

    End Sub

    ''' <summary>
    ''' The school-certificate combo also uses the Otros mode.
    ''' </summary>
    Private Sub txtTipo_constancia_escolar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_constancia_escolar.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    ''' <summary>
    ''' The family-group combo uses the Entero mode, matching the numeric index it is saved as.
    ''' </summary>
    Private Sub txtGrupo_familiar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtGrupo_familiar.KeyPress

        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub
End Class
