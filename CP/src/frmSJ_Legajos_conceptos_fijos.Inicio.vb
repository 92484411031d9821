' Shows and reloads the fixed concepts of one legajo, split into eight categories, each with its
' own table, grid and tab. The constructor gives each category a DataTable with a fixed layout and
' a BindingSource that feeds the grid, before any data is loaded. The Fill methods clear a table
' and re-query SQL Server using the REGISTRO_CUIT module value and the legajo typed in txtLegajo.
' They then write the row count into the tab caption. On Load, a numeric legajo already in the box
' triggers the same path as leaving that box, and Escape is routed to the exit button handler.
Imports System.Data.SqlClient
Imports GalteMex.Module1
Partial Public Class frmSJ_Legajos_conceptos_fijos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each BindingSource sits between its DataTable and its grid, so the sort by CODIGO is kept
    ''' here rather than in the grid; each pair is wired once in the constructor.
    ''' </summary>
    Dim bsVigencia As New BindingSource
    Dim bsImporte As New BindingSource
    Dim bsPorcentaje As New BindingSource
    Dim bsPrecio As New BindingSource
    Dim bsCantidad As New BindingSource
    Dim bsMonto As New BindingSource
    Dim bsIncluir As New BindingSource
    Dim bsValido As New BindingSource

    ''' <summary>
    ''' Each table holds only the rows of the current legajo for one category. The Fill methods
    ''' clear and reload the same instances the grids are bound to, so these tables must be reused
    ''' and never replaced.
    ''' </summary>
    Dim dtVigencia As New DataTable
    Dim dtImporte As New DataTable
    Dim dtPorcentaje As New DataTable
    Dim dtPrecio As New DataTable
    Dim dtCantidad As New DataTable
    Dim dtMonto As New DataTable
    Dim dtIncluir As New DataTable
    Dim dtValido As New DataTable

    ''' <summary>
    ''' Escape behaves like the exit button because it calls that button's handler directly, passing
    ''' the key event args as its EventArgs.
    ''' </summary>
    Private Sub frmSJ_Legajos_conceptos_fijos_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            SalirToolStripButton1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' All table layouts are built before any grid is bound, because setting a BindingSource Sort
    ''' names a column that must already exist in its table.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        Me.WindowState = FormWindowState.Maximized

        ' ESTRUCTURA DE LAS TABLAS

        ' VIGENCIA
        dtVigencia.Columns.Add("CODIGO", GetType(Integer))
        dtVigencia.Columns.Add("DESCRIPCION", GetType(String))
        dtVigencia.Columns.Add("DESDE", GetType(String))
        dtVigencia.Columns.Add("HASTA", GetType(String))
        dtVigencia.Columns.Add("MENSAJE", GetType(String))
        dtVigencia.Columns.Add("COMENTARIOS", GetType(String))
        dtVigencia.Columns.Add("F_ALTA", GetType(Date))
        dtVigencia.Columns.Add("F_MODI", GetType(Date))
        dtVigencia.Columns.Add("USUARIO", GetType(String))
        ' The primary key on CODIGO keeps one row per concept. When Fill meets a CODIGO already in
        ' the table, it updates that row instead of adding a second one.
        dtVigencia.PrimaryKey = {dtVigencia.Columns("CODIGO")}

        ' IMPORTE
        dtImporte.Columns.Add("CODIGO", GetType(Integer))
        dtImporte.Columns.Add("DESCRIPCION", GetType(String))
        ' The category tables share one layout apart from their value column, which is Decimal for
        ' importe, porcentaje, precio, cantidad and monto, and Boolean for incluir and valido.
        dtImporte.Columns.Add("IMPORTE", GetType(Decimal))
        dtImporte.Columns.Add("COMENTARIOS", GetType(String))
        dtImporte.Columns.Add("F_ALTA", GetType(Date))
        dtImporte.Columns.Add("F_MODI", GetType(Date))
        dtImporte.Columns.Add("USUARIO", GetType(String))
        dtImporte.PrimaryKey = {dtImporte.Columns("CODIGO")}

        ' PORCENTAJE
        dtPorcentaje.Columns.Add("CODIGO", GetType(Integer))
        dtPorcentaje.Columns.Add("DESCRIPCION", GetType(String))
        dtPorcentaje.Columns.Add("PORCENTAJE", GetType(Decimal))
        dtPorcentaje.Columns.Add("COMENTARIOS", GetType(String))
        dtPorcentaje.Columns.Add("F_ALTA", GetType(Date))
        dtPorcentaje.Columns.Add("F_MODI", GetType(Date))
        dtPorcentaje.Columns.Add("USUARIO", GetType(String))
        dtPorcentaje.PrimaryKey = {dtPorcentaje.Columns("CODIGO")}

        ' PRECIO
        dtPrecio.Columns.Add("CODIGO", GetType(Integer))
        dtPrecio.Columns.Add("DESCRIPCION", GetType(String))
        dtPrecio.Columns.Add("PRECIO", GetType(Decimal))
        dtPrecio.Columns.Add("COMENTARIOS", GetType(String))
        dtPrecio.Columns.Add("F_ALTA", GetType(Date))
        dtPrecio.Columns.Add("F_MODI", GetType(Date))
        dtPrecio.Columns.Add("USUARIO", GetType(String))
        dtPrecio.PrimaryKey = {dtPrecio.Columns("CODIGO")}

        ' CANTIDAD
        dtCantidad.Columns.Add("CODIGO", GetType(Integer))
        dtCantidad.Columns.Add("DESCRIPCION", GetType(String))
        dtCantidad.Columns.Add("CANTIDAD", GetType(Decimal))
        dtCantidad.Columns.Add("COMENTARIOS", GetType(String))
        dtCantidad.Columns.Add("F_ALTA", GetType(Date))
        dtCantidad.Columns.Add("F_MODI", GetType(Date))
        dtCantidad.Columns.Add("USUARIO", GetType(String))
        dtCantidad.PrimaryKey = {dtCantidad.Columns("CODIGO")}

        ' MONTO
        dtMonto.Columns.Add("CODIGO", GetType(Integer))
        dtMonto.Columns.Add("DESCRIPCION", GetType(String))
        dtMonto.Columns.Add("MONTO", GetType(Decimal))
        dtMonto.Columns.Add("COMENTARIOS", GetType(String))
        dtMonto.Columns.Add("F_ALTA", GetType(Date))
        dtMonto.Columns.Add("F_MODI", GetType(Date))
        dtMonto.Columns.Add("USUARIO", GetType(String))
        dtMonto.PrimaryKey = {dtMonto.Columns("CODIGO")}

        ' INCLUIR
        dtIncluir.Columns.Add("CODIGO", GetType(Integer))
        dtIncluir.Columns.Add("DESCRIPCION", GetType(String))
        dtIncluir.Columns.Add("INCLUIR", GetType(Boolean))
        dtIncluir.Columns.Add("COMENTARIOS", GetType(String))
        dtIncluir.Columns.Add("F_ALTA", GetType(Date))
        dtIncluir.Columns.Add("F_MODI", GetType(Date))
        dtIncluir.Columns.Add("USUARIO", GetType(String))
        dtIncluir.PrimaryKey = {dtIncluir.Columns("CODIGO")}

        ' VALIDO
        dtValido.Columns.Add("CODIGO", GetType(Integer))
        dtValido.Columns.Add("DESCRIPCION", GetType(String))
        dtValido.Columns.Add("VALIDO", GetType(Boolean))
        dtValido.Columns.Add("COMENTARIOS", GetType(String))
        dtValido.Columns.Add("F_ALTA", GetType(Date))
        dtValido.Columns.Add("F_MODI", GetType(Date))
        dtValido.Columns.Add("USUARIO", GetType(String))
        dtValido.PrimaryKey = {dtValido.Columns("CODIGO")}

        ' DATAGRID VIGENCIA
        bsVigencia.DataSource = dtVigencia
        bsVigencia.Sort = "CODIGO"
        ' With automatic columns off, the grid shows only the columns defined on it, so extra
        ' columns the query adds to the table stay hidden unless a grid column is bound to them.
        dgVigencia.AutoGenerateColumns = False
        dgVigencia.DataSource = bsVigencia

        ' DATAGRID IMPORTE
        bsImporte.DataSource = dtImporte
        bsImporte.Sort = "CODIGO"
        dgImporte.AutoGenerateColumns = False
        dgImporte.DataSource = bsImporte

        ' DATAGRID PORCENTAJE
        bsPorcentaje.DataSource = dtPorcentaje
        bsPorcentaje.Sort = "CODIGO"
        dgPorcentaje.AutoGenerateColumns = False
        dgPorcentaje.DataSource = bsPorcentaje

        ' DATAGRID PRECIO
        bsPrecio.DataSource = dtPrecio
        bsPrecio.Sort = "CODIGO"
        dgPrecio.AutoGenerateColumns = False
        dgPrecio.DataSource = bsPrecio

        ' DATAGRID CANTIDAD
        bsCantidad.DataSource = dtCantidad
        bsCantidad.Sort = "CODIGO"
        dgCantidad.AutoGenerateColumns = False
        dgCantidad.DataSource = bsCantidad

        ' DATAGRID MONTO
        bsMonto.DataSource = dtMonto
        bsMonto.Sort = "CODIGO"
        dgMonto.AutoGenerateColumns = False
        dgMonto.DataSource = bsMonto

        ' DATAGRID INCLUIR
        bsIncluir.DataSource = dtIncluir
        bsIncluir.Sort = "CODIGO"
        dgIncluir.AutoGenerateColumns = False
        dgIncluir.DataSource = bsIncluir

        ' DATAGRID VALIDO
        bsValido.DataSource = dtValido
        bsValido.Sort = "CODIGO"
        dgValido.AutoGenerateColumns = False
        dgValido.DataSource = bsValido

    End Sub

    Private Sub frmPersonalConceptosFijos_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        ' aux only receives the parse result. An empty or non-numeric legajo such as "12a" loads
        ' nothing, while "1234" passes and reloads through the handler used when the legajo box
        ' loses focus.
        Dim aux As Long

        If Long.TryParse(txtLegajo.Text, aux) = True Then
            txtLegajo_LostFocus(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Callers must set txtLegajo.Text before calling, since this method reads it as the legajo
    ''' filter for the vigencia query.
    ''' </summary>
    Private Sub FillVigencia()

        ' Fill adds to whatever the table already holds, so without this clear the rows of a
        ' previously shown legajo would remain beside the new ones.
        dtVigencia.Rows.Clear()

        ' A new connection is opened and disposed on each reload, using the connection string from
        ' the shared module.
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' The joins only add descriptive text. Because they are LEFT JOINs, a concept row
            ' still loads when its concept, legajo, category, area or situation has no match, and
            ' those text columns are left null. Columns not declared in the constructor, such as
            ' NOMBRE or DESCRIPCION_AREA, are added to the table by Fill under the adapter's
            ' default schema handling.
            Using da As New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.LEGAJO = @LEGAJO ORDER BY SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.CODIGO", cn)
                ' REGISTRO_CUIT comes from the imported module, so every tab is limited to rows
                ' for that shared value as well as the legajo.
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' The legajo is sent as the raw text box string, not a parsed number, so SQL
                ' Server does any conversion to the column's type.
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
                da.Fill(dtVigencia)
            End Using

        End Using

        ' The caption shows the loaded count, so three rows give "Vigencia (3)". An empty result
        ' restores plain "Vigencia" so a count left from the previous legajo does not linger.
        If dtVigencia.Rows.Count > 0 Then
            tc.TabPages("TabPageVigencia").Text = "Vigencia (" & dtVigencia.Rows.Count & ")"
        Else
            tc.TabPages("TabPageVigencia").Text = "Vigencia"
        End If

    End Sub

    ''' <summary>
    ''' Follows the same steps as FillVigencia but targets the importe table, its DataTable and its
    ''' tab page.
    ''' </summary>
    Private Sub FillImporte()

        ' Clearing here also matters because the grid stays bound to this same table across
        ' reloads.
        dtImporte.Rows.Clear()

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using da As New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.LEGAJO = @LEGAJO ORDER BY SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.CODIGO", cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' As with vigencia, the legajo is read from the text box at call time, so reloads
                ' follow whatever the box currently holds.
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
                da.Fill(dtImporte)
            End Using

        End Using

        ' One importe row gives "Importe (1)", and no rows give plain "Importe".
        If dtImporte.Rows.Count > 0 Then
            tc.TabPages("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"
        Else
            tc.TabPages("TabPageImporte").Text = "Importe"
        End If

    End Sub

End Class
