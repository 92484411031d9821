' Shows a dialog for creating or editing a category: code, description, base amount and an
' agreement chosen from a list. The constructor fills the agreement list. Load fills the fields
' from the stored category when PARAMETRO_CODIGO matches one, so the caller must set that field
' before the form is first shown. Grabar never writes to the database. It only validates, clears
' CANCELADO and hides the form, leaving the caller to read the controls.
Imports Melrilia_Logger

Public Class frmSJ_Archivos_categorias_grabar

    '----------------------------------------------------------------------------------
    ' PROPIEDADES
    '----------------------------------------------------------------------------------

    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Zero means a new category. A code that already exists puts the form in edit mode and skips
    ''' the duplicate check when saving.
    ''' </summary>
    Public PARAMETRO_CODIGO As Integer = 0

    '----------------------------------------------------------------------------------
    ' METODOS
    '----------------------------------------------------------------------------------

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' LEER CONVENIOS
        Using con As New SqlClient.SqlConnection(GalteMex.CADENA_CONEXION_SQLSERVER)
            con.Open()
            Using dta As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_TABLA_CONVENIOS", con)
                Dim dtb As New DataTable
                dta.Fill(dtb)
                Dim bso As New BindingSource
                bso.DataSource = dtb
                ' Sorting the binding source by description lists agreements alphabetically, while
                ' ValueMember still returns each agreement's CODIGO.
                bso.Sort = "DESCRIPCION"
                txtCodigo_convenio.DataSource = bso
                txtCodigo_convenio.DisplayMember = "DESCRIPCION"
                txtCodigo_convenio.ValueMember = "CODIGO"
                ' Starts with nothing selected, so SelectedValue stays Nothing until the user
                ' picks an agreement, which Grabar requires.
                txtCodigo_convenio.SelectedIndex = -1
            End Using
        End Using

    End Sub

    Private Sub frmArchivosCategorias_datos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If GalteMex.oSJ_TABLA_CATEGORIAS.EXISTE(PARAMETRO_CODIGO) = True Then
            ' The code is the record's key when editing, so it is locked to keep the edit on the
            ' same row.
            txtCodigo.Enabled = False
            Using conn As New SqlClient.SqlConnection(GalteMex.CADENA_CONEXION_SQLSERVER)
                conn.Open()
                Using comm As New SqlClient.SqlCommand("SELECT * FROM SJ_TABLA_CATEGORIAS WHERE CODIGO = @CODIGO", conn)
                    comm.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.REGISTRO_CUIT)
                    comm.Parameters.AddWithValue("@CODIGO", PARAMETRO_CODIGO)
                    Dim dr As SqlClient.SqlDataReader = comm.ExecuteReader
                    dr.Read()
                    txtCodigo.Text = dr("codigo").ToString
                    txtDescripcion.Text = dr("descripcion").ToString
                    ' Shows two to five decimals: 1234.5 becomes "1234.50" and 12.345678 rounds to
                    ' "12.34568".
                    txtBasico.Text = Format(dr("basico"), "0.00###")
                    ' Selects the combo item whose CODIGO equals the stored agreement code.
                    txtCodigo_convenio.SelectedValue = dr("codigo_convenio")
                    dr.Close()
                End Using
            End Using
        End If

    End Sub

    Private Sub frmArchivosCategorias_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.F12 Then
            ' Pressing F12 runs the same validation and accept path as clicking Grabar.
            cmdGrabar_Click(sender, e)
        End If

    End Sub

    Private Sub txtCodigo_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDescripcion_GotFocus(sender As Object, e As EventArgs) Handles txtDescripcion.GotFocus
        txtDescripcion.SelectAll()
    End Sub

    Private Sub txtDescripcion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        ' Checks run in field order, and the first failure shows its message and moves focus to
        ' that control.
        If Not Integer.TryParse(txtCodigo.Text, Nothing) = True Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
        ElseIf txtDescripcion.Text = "" Then
            MessageBox.Show("Falta la descripción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescripcion.Focus()
        ElseIf Not IsNumeric(txtBasico.Text) = True Then
            MessageBox.Show("Valor incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtBasico.Focus()
        ElseIf txtCodigo_convenio.SelectedValue Is Nothing Then
            MostrarError("Código de convenio inválido.", "Categorías", "", Nothing)
            txtCodigo_convenio.Focus()
        Else
            If PARAMETRO_CODIGO = 0 Then
                ' Only new records are checked for a clashing code, because an edited record's
                ' code is locked and already exists.
                If GalteMex.oSJ_TABLA_CATEGORIAS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
                    MessageBox.Show("Código duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtCodigo.Focus()
                    Exit Sub
                End If
            End If
            ' CANCELADO starts True, so any way of leaving the form other than a successful Grabar
            ' counts as cancelled. Hiding instead of closing keeps the entered values readable by
            ' the caller.
            CANCELADO = False
            Me.Hide()
        End If
    End Sub

    Private Sub txtBasico_GotFocus(sender As Object, e As EventArgs) Handles txtBasico.GotFocus
        txtBasico.SelectAll()
    End Sub

    Private Sub txtBasico_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBasico.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub


    Private Sub txtCodigo_convenio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_convenio.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub


End Class
