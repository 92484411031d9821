' Fills the lookup lists of a personnel-record editing form when it is created. A single SQL
' Server connection feeds a chain of queries, and each query fills a DataTable that is bound to a
' combo box, some directly and some through a BindingSource that sorts them. The groups list box
' is filled item by item. The area, group and function queries filter by the REGISTRO_CUIT value
' imported from Module1, so it must already hold the current company when the form is constructed.
' After loading, fixed payment choices are added, the dejos tab is detached and the UOCRA fields
' get starting values.
Imports System.Data.SqlClient
Imports GalteMex.Module1
Partial Public Class frmSJ_Personal_legajos_grabar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts as True, and this constructor leaves it unchanged.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Public Sub New()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()
        ' Disabled from the start, so the user cannot type a SICOSS situation code directly.
        txtSICOSS_Codigo_situacion.Enabled = False

        ' One connection, opened once, serves every adapter below. If any Fill throws, Using still
        ' closes the connection, and the exception leaves New, so the form is never built.
        Using ConexionSQLServer As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            ConexionSQLServer.Open()

            Using DA_TIPOS_DOCUMENTO As New SqlDataAdapter("SELECT * FROM SJ_TIPOS_DOCUMENTO", ConexionSQLServer)
                Dim TABLA_TIPOS_DOCUMENTO As New DataTable
                DA_TIPOS_DOCUMENTO.Fill(TABLA_TIPOS_DOCUMENTO)
                txtTipo_documento.DataSource = TABLA_TIPOS_DOCUMENTO
                txtTipo_documento.DisplayMember = "DESCRIPCION"
                txtTipo_documento.ValueMember = "TIPO"
                ' Binding a DataSource auto-selects the first row; setting -1 afterwards makes the
                ' combo start empty. The same step follows every binding below.
                txtTipo_documento.SelectedIndex = -1
            End Using

            Using DA_TIPOS_SEXO As New SqlDataAdapter("SELECT * FROM SJ_TIPOS_SEXO", ConexionSQLServer)
                Dim TABLA_TIPOS_SEXO As New DataTable
                DA_TIPOS_SEXO.Fill(TABLA_TIPOS_SEXO)
                txtTipo_sexo.DataSource = TABLA_TIPOS_SEXO
                txtTipo_sexo.DisplayMember = "DESCRIPCION"
                txtTipo_sexo.ValueMember = "TIPO"
                txtTipo_sexo.SelectedIndex = -1
            End Using

            Using DA_TIPOS_REVISTA As New SqlDataAdapter("SELECT * FROM SJ_TABLA_SITUACIONES_REVISTA", ConexionSQLServer)
                Dim TABLA_TIPOS_REVISTA As New DataTable
                DA_TIPOS_REVISTA.Fill(TABLA_TIPOS_REVISTA)
                txtCodigo_situacion.DataSource = TABLA_TIPOS_REVISTA
                txtCodigo_situacion.DisplayMember = "DESCRIPCION"
                ' This table keys on CODIGO while the other lists key on TIPO, so ValueMember
                ' differs per table.
                txtCodigo_situacion.ValueMember = "CODIGO"
                txtCodigo_situacion.SelectedIndex = -1
            End Using

            Using DA_TIPOS_PROVINCIA As New SqlDataAdapter("SELECT * FROM TIPOS_PROVINCIA", ConexionSQLServer)
                Dim TABLA_TIPOS_PROVINCIA As New DataTable
                DA_TIPOS_PROVINCIA.Fill(TABLA_TIPOS_PROVINCIA)
                ' The query has no ORDER BY, so a BindingSource is used to sort the provinces by
                ' NOMBRE on the client before binding.
                Dim BS_TIPOS_PROVINCIA As New BindingSource

                BS_TIPOS_PROVINCIA.DataSource = TABLA_TIPOS_PROVINCIA
                BS_TIPOS_PROVINCIA.Sort = "NOMBRE"

                txCodigo_provincia.DataSource = BS_TIPOS_PROVINCIA
                txCodigo_provincia.DisplayMember = "NOMBRE"
                txCodigo_provincia.ValueMember = "CODIGO"
                txCodigo_provincia.SelectedIndex = -1
            End Using

            ' Ordering is done in SQL here, so the table is bound directly without a
            ' BindingSource.
            Using DA_TIPOS_CONDICION As New SqlDataAdapter("SELECT * FROM SJ_TIPOS_CONDICION ORDER BY TIPO", ConexionSQLServer)
                Dim TABLA_TIPOS_CONDICION As New DataTable
                DA_TIPOS_CONDICION.Fill(TABLA_TIPOS_CONDICION)
                txtTipo_condicion.DataSource = TABLA_TIPOS_CONDICION
                txtTipo_condicion.DisplayMember = "DESCRIPCION"
                txtTipo_condicion.ValueMember = "TIPO"
                txtTipo_condicion.SelectedIndex = -1
            End Using

            Using DA_TIPOS_ESTADO_CIVIL As New SqlDataAdapter("SELECT * FROM SJ_TIPOS_ESTADO_CIVIL", ConexionSQLServer)
                Dim TABLA_TIPOS_ESTADO_CIVIL As New DataTable
                DA_TIPOS_ESTADO_CIVIL.Fill(TABLA_TIPOS_ESTADO_CIVIL)

                Dim BS_TIPOS_ESTADO_CIVIL As New BindingSource

                BS_TIPOS_ESTADO_CIVIL.DataSource = TABLA_TIPOS_ESTADO_CIVIL
                BS_TIPOS_ESTADO_CIVIL.Sort = "DESCRIPCION"

                txtTipo_estado_civil.DataSource = BS_TIPOS_ESTADO_CIVIL
                txtTipo_estado_civil.ValueMember = "TIPO"
                txtTipo_estado_civil.DisplayMember = "DESCRIPCION"
                txtTipo_estado_civil.SelectedIndex = -1
            End Using

            '=====================================================================================================
            '== Areas
            '=====================================================================================================
            Using DA_TIPOS_AREA As New SqlDataAdapter("SELECT " &
                                                     "  CODIGO, " &
                                                     "  RIGHT('00' + LTRIM(STR(CODIGO)), 2) + ' - ' + DESCRIPCION AS DESCRIPCION " &
                                                     "FROM SJ_TABLA_AREAS " &
                                                     "WHERE REGISTRO_CUIT = @REGISTRO_CUIT", ConexionSQLServer)
                ' The query pads the code to two digits, so CODIGO 7 shows as "07 - " plus the
                ' description. RIGHT keeps only the last two characters, so a code of 123 would
                ' show as "23".
                DA_TIPOS_AREA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                Dim TABLA_TIPOS_AREA As New DataTable
                DA_TIPOS_AREA.Fill(TABLA_TIPOS_AREA)

                Dim BS_TIPOS_AREA As New BindingSource

                BS_TIPOS_AREA.DataSource = TABLA_TIPOS_AREA
                ' Sorting is on the numeric CODIGO column, not the formatted text, so 10 follows
                ' 9.
                BS_TIPOS_AREA.Sort = "CODIGO"

                txtCodigo_area.DisplayMember = "DESCRIPCION"
                txtCodigo_area.ValueMember = "CODIGO"
                txtCodigo_area.DataSource = BS_TIPOS_AREA
                txtCodigo_area.SelectedIndex = -1
            End Using

            '' Grupos de legajos  
            Using DA_GRUPOS_LEGAJOS As New SqlDataAdapter("SELECT * FROM SJ_TABLA_GRUPOS_LIQUIDACION WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND DESCRIPCION <> 'TODOS' ORDER BY DESCRIPCION", ConexionSQLServer)
                DA_GRUPOS_LEGAJOS.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                Dim TABLA_GRUPOS_LEGAJOS As New DataTable
                DA_GRUPOS_LEGAJOS.Fill(TABLA_GRUPOS_LEGAJOS)
                For FILA = 0 To TABLA_GRUPOS_LEGAJOS.Rows.Count - 1
                    ' Only the description text is added, with no code attached, so a selection in
                    ' this list box is identified by its description alone.
                    lbxGrupos_legajos.Items.Add(TABLA_GRUPOS_LEGAJOS.Rows(FILA).Item("DESCRIPCION"))
                Next
            End Using

            ' GROUP BY returns each distinct FUNCION already stored for this company, so the combo
            ' offers only functions that some record already uses.
            Using DA_FUNCION_LEGAJOS As New SqlDataAdapter("SELECT FUNCION FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT GROUP BY FUNCION", ConexionSQLServer)
                DA_FUNCION_LEGAJOS.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                Dim TABLA_FUNCION_LEGAJOS As New DataTable
                Dim BS_FUNCION_LEGAJOS As New BindingSource

                DA_FUNCION_LEGAJOS.Fill(TABLA_FUNCION_LEGAJOS)
                BS_FUNCION_LEGAJOS.DataSource = TABLA_FUNCION_LEGAJOS
                BS_FUNCION_LEGAJOS.Sort = "FUNCION"

                txtFuncion.DisplayMember = "FUNCION"
                txtFuncion.ValueMember = "FUNCION"
                txtFuncion.DataSource = BS_FUNCION_LEGAJOS
                txtFuncion.SelectedIndex = -1
            End Using

            ' LTRIM(STR(TIPO)) turns the number into text without padding, so TIPO 3 shows as "3 -
            ' " plus the description.
            Using SDA_TIPOS_PORCENTAJE_DEJOS As New SqlDataAdapter("SELECT TIPO, LTRIM(STR(TIPO)) + ' - ' + DESCRIPCION AS DESCRIPCION FROM SJ_TIPOS_PORCENTAJE_DEJOS", ConexionSQLServer)
                Dim TABLA_TIPOS_PORCENTAJE_DEJOS As New DataTable
                Dim BS_TIPOS_PORCENTAJE_DEJOS As New BindingSource

                SDA_TIPOS_PORCENTAJE_DEJOS.Fill(TABLA_TIPOS_PORCENTAJE_DEJOS)
                BS_TIPOS_PORCENTAJE_DEJOS.DataSource = TABLA_TIPOS_PORCENTAJE_DEJOS
                ' Sorting on numeric TIPO keeps 10 after 9, which sorting the display text would
                ' not.
                BS_TIPOS_PORCENTAJE_DEJOS.Sort = "TIPO"

                txtDejos_tipo_porcentaje.DisplayMember = "DESCRIPCION"
                txtDejos_tipo_porcentaje.ValueMember = "TIPO"
                txtDejos_tipo_porcentaje.DataSource = BS_TIPOS_PORCENTAJE_DEJOS
                txtDejos_tipo_porcentaje.SelectedIndex = -1
            End Using
        End Using

        ' The blank entry at index 0 is selected by default and stands for no payment form. The
        ' code of each other option exists only as the leading digit of its text.
        txtSICOSS_Forma_pago.Items.Add("")
        txtSICOSS_Forma_pago.Items.Add("1 - Efectivo")
        txtSICOSS_Forma_pago.Items.Add("2 - Cheque")
        txtSICOSS_Forma_pago.Items.Add("3 - Acreditación en cuenta")
        txtSICOSS_Forma_pago.SelectedIndex = 0

        ' elimina los dejos
        TabPageDejos.Parent = Nothing

        ' valores iniciales para el item UOCRA
        chkUOCRA.Checked = False
        ' The dejos tab was detached from its tab control just above, so it is not shown even
        ' though its percentage combo is still filled. These UOCRA defaults match the unchecked
        ' UOCRA checkbox: "N" for affiliate and "0" for agreement and category.
        txtUOCRA_Afiliado.Text = "N"
        txtUOCRA_Convenio.Text = "0"
        chkUOCRA_Admin_publica_pcial.Checked = False
        txtUOCRA_Categoria.Text = "0"

    End Sub

End Class
