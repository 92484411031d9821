' Lets the user pick one person from LI_TABLA_PERSONAS through a searchable grid, and reports the
' choice in CANCELADO and REGISTRO. The constructor fills the IVA condition combo. Load reads all
' persons, with their document type, province and IVA descriptions, into dtClientes, and
' bsClientes feeds that table to the grid. Each change in the four search fields rebuilds a filter
' through Filtro, so the grid narrows in memory without new queries. Accepting (the button, Enter
' in the grid, or F12) copies the current row's dgcRegistro cell into REGISTRO and hides the form.
Imports System.Data.SqlClient
Imports GalteMex
Imports DorbeVik
Public Class frmLI_Buscar_persona

    ''' <summary>
    ''' Starts True so that any exit other than a successful accept reads as cancelled; only
    ''' cmdAceptar_Click with a current row sets it False.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Holds the chosen row's dgcRegistro value and is meaningful only when CANCELADO is False.
    ''' </summary>
    Public REGISTRO As Integer

    ''' <summary>
    ''' Holds the full result of the Load query; filtering acts on bsClientes, so rows are never
    ''' removed from this table.
    ''' </summary>
    Dim dtClientes As New DataTable
    Dim bsClientes As New BindingSource

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Using objConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            objConexion.Open()

            ' 1. Carga los tipos de condicion iva
            Using daTiposCondicionIVA As New SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM LI_TIPOS_CONDICION_IVA", objConexion)
                Dim dtTiposCondicionIVA As New DataTable
                daTiposCondicionIVA.Fill(dtTiposCondicionIVA)
                Dim bsTiposCondicionIVA As New BindingSource
                bsTiposCondicionIVA.DataSource = dtTiposCondicionIVA
                ' Binding normally selects the first item, which would put its description in Text
                ' and start an IVA filter at once; the later SelectedIndex = -1 undoes that.
                txtTipo_condicion_iva.DataSource = bsTiposCondicionIVA
                txtTipo_condicion_iva.ValueMember = "TIPO"
                txtTipo_condicion_iva.DisplayMember = "DESCRIPCION"

                ' Fuerza el orden de los tipos
                bsTiposCondicionIVA.Sort = "TIPO"

                ' Deja el combo sin seleccion
                txtTipo_condicion_iva.SelectedIndex = -1

            End Using

        End Using

    End Sub

    Private Sub frmBuscarClientes_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F12
                Me.cmdAceptar_Click(sender, e)
        End Select
    End Sub

    Private Sub frmBuscarClientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim sSQL As String
        ' The LEFT JOINs keep persons whose document type, province or IVA type has no match.
        ' Their description columns come back NULL, and a NULL never satisfies the LIKE clauses
        ' built in Filtro, so such persons drop out once that field is filtered.
        sSQL = "SELECT LI_TABLA_PERSONAS.*, LI_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO, LI_TIPOS_PROVINCIA.NOMBRE AS NOMBRE_PROVINCIA, LI_TIPOS_CONDICION_IVA.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION_IVA FROM LI_TABLA_PERSONAS LEFT JOIN LI_TIPOS_DOCUMENTO ON LI_TIPOS_DOCUMENTO.TIPO = LI_TABLA_PERSONAS.TIPO_DOCUMENTO LEFT JOIN LI_TIPOS_PROVINCIA ON LI_TIPOS_PROVINCIA.CODIGO = LI_TABLA_PERSONAS.CODIGO_PROVINCIA LEFT JOIN LI_TIPOS_CONDICION_IVA ON LI_TIPOS_CONDICION_IVA.TIPO = LI_TABLA_PERSONAS.TIPO_CONDICION_IVA"

        Using objConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            objConexion.Open()
            Using daClientes As New SqlDataAdapter(sSQL, objConexion)
                daClientes.Fill(dtClientes)

                bsClientes.DataSource = dtClientes
                bsClientes.Sort = "NOMBRE"   ' Fuerza el orden de los clientes

                ' Only the designer's columns appear, so their bindings must use the column names
                ' this query produces, including the aliases.
                dg.AutoGenerateColumns = False
                dg.DataSource = bsClientes

            End Using
        End Using


    End Sub

    Private Sub dg_KeyDown(sender As Object, e As KeyEventArgs) Handles dg.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the grid's own Enter handling from moving to the next row
            ' before the current row is read.
            e.SuppressKeyPress = True
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' With no current row, for example an empty or fully filtered grid, nothing happens and
        ' the form stays open.
        If Not dg.CurrentRow Is Nothing Then
            CANCELADO = False
            REGISTRO = dg.CurrentRow.Cells("dgcRegistro").Value
            ' Hiding rather than closing ends the display while leaving CANCELADO and REGISTRO
            ' readable on this instance.
            Me.Hide()
        End If
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Makes text safe inside a DataView filter string: a quote is doubled, and [, ], * and % are
    ''' wrapped in brackets so they match literally. For example, O'BRIEN 50% becomes O''BRIEN
    ''' 50[%].
    ''' </summary>
    Private Function EscaparFiltro(ByVal texto As String) As String
        ' Escapa comillas y comodines para usar el texto dentro de un LIKE
        Dim resultado As New System.Text.StringBuilder
        For Each c As Char In texto
            Select Case c
                Case "'"c
                    resultado.Append("''")
                Case "["c, "]"c, "*"c, "%"c
                    resultado.Append("[" & c & "]")
                Case Else
                    resultado.Append(c)
            End Select
        Next
        Return resultado.ToString()
    End Function

    Private Sub Filtro()

        ' Crea un query y lo aplica como filtro
        Dim strFiltro As String
        strFiltro = ""

        ' Only this first clause lacks a leading space, so in every case the prefix to strip is
        ' four characters.
        If txtNombre.Text <> "" Then
            strFiltro = "AND NOMBRE LIKE '%" & EscaparFiltro(txtNombre.Text) & "%'"
        End If

        If txtNumero_documento.Text <> "" Then
            strFiltro = strFiltro & " AND NUMERO_DOCUMENTO LIKE '%" & EscaparFiltro(txtNumero_documento.Text) & "%'"
        End If

        If txtProvincia.Text <> "" Then
            strFiltro = strFiltro & " AND NOMBRE_PROVINCIA LIKE '%" & EscaparFiltro(txtProvincia.Text) & "%'"
        End If

        ' Matches against the combo's displayed description, so partial typed text filters too.
        If txtTipo_condicion_iva.Text <> "" Then
            strFiltro = strFiltro & " AND DESCRIPCION_TIPO_CONDICION_IVA LIKE '%" & EscaparFiltro(txtTipo_condicion_iva.Text) & "%'"
        End If

        If strFiltro <> "" Then
            ' Example: name JUAN and province SAN give "AND NOMBRE LIKE '%JUAN%' AND
            ' NOMBRE_PROVINCIA LIKE '%SAN%'", and Substring(4) leaves "NOMBRE LIKE ...". With the
            ' name empty, the string starts " AND NUMERO..." and Substring(4) leaves " NUMERO...".
            bsClientes.Filter = strFiltro.Substring(4)  ' El SUBSTRING le saca el AND que sobra al comienzo
        Else
            bsClientes.Filter = ""
        End If


    End Sub

    Private Sub txtCondicion_iva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_condicion_iva.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNumero_documento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtProvincia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtProvincia.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    ''' <summary>
    ''' Each of the four TextChanged handlers reruns Filtro, so the grid follows every keystroke and
    ''' all non-empty fields combine with AND.
    ''' </summary>
    Private Sub txtCondicion_iva_TextChanged(sender As Object, e As EventArgs) Handles txtTipo_condicion_iva.TextChanged
        Filtro()
    End Sub

    Private Sub txtNombre_TextChanged(sender As Object, e As EventArgs) Handles txtNombre.TextChanged
        Filtro()
    End Sub

    Private Sub txtNumero_documento_TextChanged(sender As Object, e As EventArgs) Handles txtNumero_documento.TextChanged
        Filtro()
    End Sub

    Private Sub txtProvincia_TextChanged(sender As Object, e As EventArgs) Handles txtProvincia.TextChanged
        Filtro()
    End Sub

    Private Sub txtNombre_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNombre.KeyDown
        If e.KeyCode = Keys.Down Then
            e.Handled = True
            ' Down arrow in the name field moves focus forward as Tab would, instead of the text
            ' box handling the key.
            SendKeys.Send("{TAB}")
        End If
    End Sub
End Class
