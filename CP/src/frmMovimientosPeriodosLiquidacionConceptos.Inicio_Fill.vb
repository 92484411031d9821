' Loads the concept rows of one liquidation period into tabbed grids, one tab per concept table
' (activo, cantidad, importe, incluir). Each Fill method clears its DataTable and queries its
' table filtered by REGISTRO_CUIT and by the year, month and liquidation number taken from
' txtPeriodo. It then binds the rows through a BindingSource, writes the row count into the tab
' caption and calls the matching totals routine. The Load handler fills txtPeriodo from the active
' period when a year is activated, and hides audit columns for users outside the SUPERVISORES
' group. The Fill methods need txtPeriodo to hold a period whose parts convert with CInt,
' otherwise the conversion fails before any query runs.
Imports System.Data.SqlClient
Imports GalteMex
Imports GalteMex.Module1
Imports GalteMex.SJ_Module1

Partial Public Class frmMovimientosPeriodosLiquidacionConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each tab has its own BindingSource between its DataTable and its grid, so any sort is
    ''' applied on the source and the grid shows that sorted view.
    ''' </summary>
    Private bsActivo As New BindingSource
    Private bsImporte As New BindingSource
    Private bsPorcentaje As New BindingSource
    Private bsPrecio As New BindingSource
    Private bsCantidad As New BindingSource
    Private bsMonto As New BindingSource
    Private bsIncluir As New BindingSource
    Private bsValido As New BindingSource


    ''' <summary>
    ''' The tables are created once and reused, and each Fill clears rows rather than replacing the
    ''' table, so the BindingSource keeps pointing at the same object across reloads.
    ''' </summary>
    Private dtActivo As New DataTable
    Private dtImporte As New DataTable
    Private dtPorcentaje As New DataTable
    Private dtPrecio As New DataTable
    Private dtCantidad As New DataTable
    Private dtMonto As New DataTable
    Private dtIncluir As New DataTable
    Private dtValido As New DataTable

    Private periodo_mostrado As String = ""

    Public Sub New()

        ' Llamada al diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.WindowState() = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' The position reset and maximize are done again here, after the constructor, so the form
    ''' opens at the screen origin maximized.
    ''' </summary>
    Private Sub frmPersonalConceptosFijos_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState() = FormWindowState.Maximized

        ' A period is written into txtPeriodo only when a year is activated (non-zero), otherwise
        ' the textbox keeps whatever text it already had.
        If Not SJ_ANIO_ACTIVADO = 0 Then
            txtPeriodo.Text = SJ_PERIODO_LIQUIDACION_ACTIVO()

            ' Supervisors see every column, while other users get the creation and modification
            ' date columns hidden, and on the activo and valido tabs the user column too. Columns
            ' are looked up by name, so a name the grid lacks returns nothing and the assignment
            ' fails.
            If Not oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") Then
                ' TAB ACTIVO
                dgActivo.Columns("dgcf_alta_activo").Visible = False
                dgActivo.Columns("dgcf_modi_activo").Visible = False
                dgActivo.Columns("dgcUsuario_activo").Visible = False

                ' TAB IMPORTE
                dgImporte.Columns("dgcf_alta_importe").Visible = False
                dgImporte.Columns("dgcf_alta_importe").Visible = False
                dgImporte.Columns("dgcf_modi_importe").Visible = False

                ' TAB PORCENTAJE
                dgPorcentaje.Columns("dgcf_alta_porcentaje").Visible = False
                dgPorcentaje.Columns("dgcf_alta_porcentaje").Visible = False
                dgPorcentaje.Columns("dgcf_modi_porcentaje").Visible = False

                ' TAB PRECIO
                dgPrecio.Columns("dgcf_alta_precio").Visible = False
                dgPrecio.Columns("dgcf_alta_precio").Visible = False
                dgPrecio.Columns("dgcf_modi_precio").Visible = False

                ' TAB CANTIDAD
                dgCantidad.Columns("dgcf_alta_cantidad").Visible = False
                dgCantidad.Columns("dgcf_alta_cantidad").Visible = False
                dgCantidad.Columns("dgcf_modi_cantidad").Visible = False

                ' TAB MONTO
                dgMonto.Columns("dgcf_alta_monto").Visible = False
                dgMonto.Columns("dgcf_alta_monto").Visible = False
                dgMonto.Columns("dgcf_modi_monto").Visible = False

                ' TAB INCLUIR
                dgIncluir.Columns("dgcf_alta_incluir").Visible = False
                dgIncluir.Columns("dgcf_alta_incluir").Visible = False
                dgIncluir.Columns("dgcf_modi_inlcuir").Visible = False

                ' TAB VALIDO
                dgValido.Columns("dgcf_alta_valido").Visible = False
                dgValido.Columns("dgcf_modi_valido").Visible = False
                dgValido.Columns("dgcUsuario_valido").Visible = False
            End If
        End If

    End Sub

    Private Sub FillActivo()
        dgActivo.AutoGenerateColumns = False

        ' SqlDataAdapter.Fill appends to the table, so without this clear a second call for the
        ' same period would show every row twice.
        dtActivo.Rows.Clear()
        ' A connection is opened and disposed on each call, and none is held between Fill calls.
        Using connection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            connection.Open()
            Using adapter As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_CONCEPTOS_ACTIVO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION ORDER BY CODIGO", connection)
                adapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' Year, month and liquidation number are parsed out of the single txtPeriodo
                ' string by the Get helpers and passed as integer parameters, so changing
                ' txtPeriodo changes which period every Fill method loads.
                adapter.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                adapter.SelectCommand.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                adapter.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", CInt(GetLiquidacionPeriodo(txtPeriodo.Text)))
                adapter.Fill(dtActivo)
                bsActivo.DataSource = dtActivo
                ' Sorting the BindingSource by CODIGO keeps the grid view ordered even after rows
                ' are edited or added, beyond the initial ORDER BY of the query.
                bsActivo.Sort = "CODIGO"
                dgActivo.DataSource = bsActivo
            End Using
        End Using

        ' The caption shows the loaded count, for example 12 rows gives "Activo (12)", while an
        ' empty result drops the parentheses and leaves "Activo".
        If dtActivo.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageActivo").Text = "Activo (" & dtActivo.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageActivo").Text = "Activo"
        End If

        ' Totals are computed only after the grid is rebound, so they reflect the rows just loaded
        ' for the current period.
        MuestraTotalesActivo()
    End Sub

    ''' <summary>
    ''' Same load, bind and caption pattern as FillActivo, applied to the cantidad table and
    ''' TabPageCantidad.
    ''' </summary>
    Private Sub FillCantidad()
        dgCantidad.AutoGenerateColumns = False

        dtCantidad.Rows.Clear()
        Using connection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            connection.Open()
            Using adapter As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_CONCEPTOS_CANTIDAD WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION ORDER BY CODIGO", connection)
                adapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                adapter.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                adapter.SelectCommand.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                adapter.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", CInt(GetLiquidacionPeriodo(txtPeriodo.Text)))
                adapter.Fill(dtCantidad)
                bsCantidad.DataSource = dtCantidad
                bsCantidad.Sort = "CODIGO"
                dgCantidad.DataSource = bsCantidad
            End Using
        End Using

        If dtCantidad.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageCantidad").Text = "Cantidad"
        End If

        ' Runs on every call, including when no rows were found, so the totals for cantidad are
        ' refreshed even for an empty period.
        MuestraTotalesCantidad()
    End Sub

    ''' <summary>
    ''' Same pattern again for the importe table, with bsImporte also sorted by CODIGO.
    ''' </summary>
    Private Sub FillImporte()
        dgImporte.AutoGenerateColumns = False

        dtImporte.Rows.Clear()
        Using connection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            connection.Open()
            Using adapter As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_CONCEPTOS_IMPORTE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION ORDER BY CODIGO", connection)
                adapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                adapter.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                adapter.SelectCommand.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                adapter.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", CInt(GetLiquidacionPeriodo(txtPeriodo.Text)))
                adapter.Fill(dtImporte)
                bsImporte.DataSource = dtImporte
                bsImporte.Sort = "CODIGO"
                dgImporte.DataSource = bsImporte
            End Using
        End Using

        If dtImporte.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageImporte").Text = "Importe"
        End If

        ' Refreshes the importe totals after the caption, once dtImporte holds the new period's
        ' rows.
        MuestraTotalesImporte()
    End Sub

    ''' <summary>
    ''' Follows the same pattern for the incluir table, except that bsIncluir gets no Sort, so rows
    ''' stay in the query's CODIGO order until a user sorts a column.
    ''' </summary>
    Private Sub FillIncluir()
        dgIncluir.AutoGenerateColumns = False

        dtIncluir.Rows.Clear()
        Using connection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            connection.Open()
            Using adapter As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_CONCEPTOS_INCLUIR WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION ORDER BY CODIGO", connection)
                adapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                adapter.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                adapter.SelectCommand.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                adapter.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", CInt(GetLiquidacionPeriodo(txtPeriodo.Text)))
                adapter.Fill(dtIncluir)
                bsIncluir.DataSource = dtIncluir
                dgIncluir.DataSource = bsIncluir
            End Using
        End Using

        ' Caption rule as in the other tabs: a count in parentheses when rows exist, the bare tab
        ' name when the result is empty.
        If dtIncluir.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageIncluir").Text = "Incluir"
        End If

        ' Recomputes the incluir totals last, after the grid and the caption have both been
        ' updated.
        MuestraTotalesIncluir()
    End Sub

End Class
