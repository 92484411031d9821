' Loads, for one legajo, the rows of each kind of fixed concept (porcentaje, precio, cantidad,
' monto, incluir, valido) into its own DataTable, and can reset them all. Each Fill method takes
' the same path: it clears its table, runs one parameterized SELECT filtered by the form's
' REGISTRO_CUIT and the legajo typed in txtLegajo, fills the table, then writes the row count into
' the caption of the matching tab of tc. The Fill methods touch only their own table and tab, so
' they can run in any order. Limpiar empties every table and restores every caption.
Imports System.Data.SqlClient
Imports GalteMex

Partial Public Class frmSJ_Legajos_conceptos_fijos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the porcentaje fixed concepts of the current legajo into dtPorcentaje and shows how
    ''' many there are on its tab.
    ''' </summary>
    Private Sub FillPorcentaje()
        ' Fill adds rows to whatever the table already holds, so clearing first keeps the rows of
        ' a previously shown legajo out. If the query then throws, the table stays empty and the
        ' caption keeps its old count.
        dtPorcentaje.Rows.Clear()

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' Opening the connection here means the Using block closes it, even when Fill throws.
            cn.Open()

            ' Every join is LEFT so a concept row still appears when its concept code, legajo,
            ' category, area or situation has no match. In that case NOMBRE and the joined
            ' description columns come back as DBNull. Areas are matched on both REGISTRO_CUIT and
            ' area code, while categories and situations are matched on code alone. Rows come
            ' ordered by concept code.
            Using da As New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.LEGAJO = @LEGAJO ORDER BY SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.CODIGO", cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' The legajo is read from the textbox when this runs, so txtLegajo must already
                ' hold the wanted legajo before the call.
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
                da.Fill(dtPorcentaje)
            End Using
        End Using

        If dtPorcentaje.Rows.Count > 0 Then
            ' With three rows, for example, the caption reads "Porcentaje (3)". The tab is looked
            ' up by its name, so renaming the tab page means changing this key as well.
            tc.TabPages("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count & ")"
        Else
            ' With no rows the count is dropped rather than shown as "(0)", which gives the same
            ' caption Limpiar sets.
            tc.TabPages("TabPagePorcentaje").Text = "Porcentaje"
        End If
    End Sub

    ''' <summary>
    ''' Same load for the precio table, filling dtPrecio and the Precio tab caption.
    ''' </summary>
    Private Sub FillPrecio()
        dtPrecio.Rows.Clear()

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' Same joins, filter and ordering as the porcentaje query, only against the PRECIO
            ' table. A change to the join list has to be repeated in all six queries to keep their
            ' extra columns alike.
            Using da As New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.LEGAJO = @LEGAJO ORDER BY SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.CODIGO", cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
                da.Fill(dtPrecio)
            End Using
        End Using

        If dtPrecio.Rows.Count > 0 Then
            ' Two rows, for example, give "Precio (2)".
            tc.TabPages("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count & ")"
        Else
            tc.TabPages("TabPagePrecio").Text = "Precio"
        End If
    End Sub

    ''' <summary>
    ''' Same load for the cantidad table, into dtCantidad.
    ''' </summary>
    Private Sub FillCantidad()
        dtCantidad.Rows.Clear()

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' The select list takes every column of the CANTIDAD table plus NOMBRE and four joined
            ' descriptions. The columns of dtCantidad therefore follow the table's own schema.
            Using da As New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.LEGAJO = @LEGAJO ORDER BY SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.CODIGO", cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
                da.Fill(dtCantidad)
            End Using
        End Using

        ' The count is read after both Using blocks end; the filled rows stay in dtCantidad after
        ' the connection is closed.
        If dtCantidad.Rows.Count > 0 Then
            tc.TabPages("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"
        Else
            tc.TabPages("TabPageCantidad").Text = "Cantidad"
        End If
    End Sub

    ''' <summary>
    ''' Same load for the monto table, into dtMonto.
    ''' </summary>
    Private Sub FillMonto()
        dtMonto.Rows.Clear()

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' REGISTRO_CUIT and the legajo text travel as parameters rather than being pasted into
            ' the SQL string, so their content cannot change the statement.
            Using da As New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.LEGAJO = @LEGAJO ORDER BY SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.CODIGO", cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
                da.Fill(dtMonto)
            End Using
        End Using

        If dtMonto.Rows.Count > 0 Then
            ' A single row gives "Monto (1)".
            tc.TabPages("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"
        Else
            tc.TabPages("TabPageMonto").Text = "Monto"
        End If
    End Sub

    ''' <summary>
    ''' Same load for the incluir table, into dtIncluir.
    ''' </summary>
    Private Sub FillIncluir()
        dtIncluir.Rows.Clear()

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' Only rows of the incluir table whose REGISTRO_CUIT and LEGAJO both equal the
            ' parameters are returned. The joins add columns but never drop rows.
            Using da As New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.LEGAJO = @LEGAJO ORDER BY SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.CODIGO", cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
                da.Fill(dtIncluir)
            End Using
        End Using

        If dtIncluir.Rows.Count > 0 Then
            ' Same captioning rule as the other tabs: the count in parentheses only when at least
            ' one row was found.
            tc.TabPages("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"
        Else
            tc.TabPages("TabPageIncluir").Text = "Incluir"
        End If
    End Sub

    ''' <summary>
    ''' Same load for the valido table, into dtValido, following the same clear, query, fill and
    ''' caption steps as the other five.
    ''' </summary>
    Private Sub FillValido()
        dtValido.Rows.Clear()

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using da As New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.LEGAJO = @LEGAJO ORDER BY SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.CODIGO", cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
                ' Fill creates the columns on its first use if dtValido has none yet, and adds the
                ' rows to the cleared table.
                da.Fill(dtValido)
            End Using
        End Using

        If dtValido.Rows.Count > 0 Then
            ' Three rows would give "Valido (3)".
            tc.TabPages("TabPageValido").Text = "Valido (" & dtValido.Rows.Count & ")"
        Else
            tc.TabPages("TabPageValido").Text = "Valido"
        End If
    End Sub

    ''' <summary>
    ''' Resets the form so that no legajo is shown. It empties all eight tables and gives every tab
    ''' its bare caption, so afterwards the grids and tab captions match a legajo with no rows.
    ''' </summary>
    Private Sub Limpiar()
        ' Clearing removes only the rows; the columns a previous Fill created stay in place for
        ' the next load.
        dtVigencia.Rows.Clear()
        dtImporte.Rows.Clear()
        dtPorcentaje.Rows.Clear()
        dtPrecio.Rows.Clear()
        dtCantidad.Rows.Clear()
        dtMonto.Rows.Clear()
        dtIncluir.Rows.Clear()
        dtValido.Rows.Clear()

        ' Captions go back without counts, the same text each Fill method sets when it finds no
        ' rows. Vigencia and Importe are reset the same way as the six loaded here.
        tc.TabPages("TabPageVigencia").Text = "Vigencia"
        tc.TabPages("TabPageImporte").Text = "Importe"
        tc.TabPages("TabPagePorcentaje").Text = "Porcentaje"
        tc.TabPages("TabPagePrecio").Text = "Precio"
        tc.TabPages("TabPageCantidad").Text = "Cantidad"
        tc.TabPages("TabPageMonto").Text = "Monto"
        tc.TabPages("TabPageIncluir").Text = "Incluir"
        tc.TabPages("TabPageValido").Text = "Valido"
    End Sub

    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub SalirToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

End Class
