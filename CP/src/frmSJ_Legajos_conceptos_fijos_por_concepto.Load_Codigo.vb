' This form shows, for one concept code, which employee records are linked to it across eight
' tables: VIGENCIA, IMPORTE, PORCENTAJE, PRECIO, CANTIDAD, MONTO, INCLUIR and VALIDO. On load,
' each table's DataTable receives only its columns, from a query that returns no rows. Each
' DataTable is then bound through its own BindingSource, sorted by NOMBRE, to its own grid. When
' the code box loses focus, all eight tables are emptied, TOTALIZA runs, and the code is checked;
' a known code shows its description and triggers the eight FillGrid calls. NuevoImporte and
' NuevoPorcentaje insert one row through a dialog, re-read it with its joined descriptions, import
' it into the bound table and select it, so Load must have run first.
Imports System.Data.SqlClient
Imports GalteMex
Partial Public Class frmSJ_Legajos_conceptos_fijos_por_concepto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of the eight blocks below follows the same pattern. Because WHERE 1 = 0 matches
    ''' nothing, Fill only creates the columns, including the joined descriptions, with zero rows,
    ''' so later ImportRow calls find columns of the same names.
    ''' </summary>
    Private Sub frmMovimientosConceptosVariables_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' The joins are LEFT JOINs, so a row is kept even when its concept, employee, category,
        ' area or situation has no match; the matching description column is then null. The area
        ' join matches on REGISTRO_CUIT as well as the area code, unlike the category and
        ' situation joins.
        Using oAdapter = New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE 1 = 0", CADENA_CONEXION_SQLSERVER)
            oAdapter.Fill(dtVigencia)
        End Using
        ' The sort lives on the BindingSource's view, not on the DataTable, so rows imported later
        ' show up in name order rather than at the end of the grid.
        bsVigencia.DataSource = dtVigencia
        bsVigencia.Sort = "NOMBRE"

        ' With automatic columns off, the grid shows only the columns defined for it, so the extra
        ' joined fields from the query add no grid columns.
        dgVigencia.AutoGenerateColumns = False
        dgVigencia.DataSource = bsVigencia

        ' The IMPORTE table gets the same empty, schema-only fill; NuevoImporte later imports rows
        ' into dtImporte that come from this same SELECT with a real filter.
        Using oAdapter = New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE 1 = 0", CADENA_CONEXION_SQLSERVER)
            oAdapter.Fill(dtImporte)
        End Using
        bsImporte.DataSource = dtImporte
        bsImporte.Sort = "NOMBRE"

        dgImporte.AutoGenerateColumns = False
        dgImporte.DataSource = bsImporte

        ' The PORCENTAJE table gets the same empty fill; NuevoPorcentaje relies on its columns
        ' matching the filtered query it runs.
        Using oAdapter = New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE 1 = 0", CADENA_CONEXION_SQLSERVER)
            oAdapter.Fill(dtPorcentaje)
        End Using
        bsPorcentaje.DataSource = dtPorcentaje
        bsPorcentaje.Sort = "NOMBRE"

        dgPorcentaje.AutoGenerateColumns = False
        dgPorcentaje.DataSource = bsPorcentaje

        Using oAdapter = New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE 1 = 0", CADENA_CONEXION_SQLSERVER)
            oAdapter.Fill(dtPrecio)
        End Using
        bsPrecio.DataSource = dtPrecio
        bsPrecio.Sort = "NOMBRE"

        dgPrecio.AutoGenerateColumns = False
        dgPrecio.DataSource = bsPrecio

        Using oAdapter = New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE 1 = 0", CADENA_CONEXION_SQLSERVER)
            oAdapter.Fill(dtCantidad)
        End Using
        bsCantidad.DataSource = dtCantidad
        bsCantidad.Sort = "NOMBRE"

        dgCantidad.AutoGenerateColumns = False
        dgCantidad.DataSource = bsCantidad

        Using oAdapter = New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE 1 = 0", CADENA_CONEXION_SQLSERVER)
            oAdapter.Fill(dtMonto)
        End Using
        bsMonto.DataSource = dtMonto
        bsMonto.Sort = "NOMBRE"

        dgMonto.AutoGenerateColumns = False
        dgMonto.DataSource = bsMonto

        Using oAdapter = New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE 1 = 0", CADENA_CONEXION_SQLSERVER)
            oAdapter.Fill(dtIncluir)
        End Using
        bsIncluir.DataSource = dtIncluir
        bsIncluir.Sort = "NOMBRE"

        dgIncluir.AutoGenerateColumns = False
        dgIncluir.DataSource = bsIncluir

        ' The VALIDO table is the last of the eight; all eight are cleared together when the code
        ' box loses focus.
        Using oAdapter = New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE 1 = 0", CADENA_CONEXION_SQLSERVER)
            oAdapter.Fill(dtValido)
        End Using
        bsValido.DataSource = dtValido
        bsValido.Sort = "NOMBRE"

        dgValido.AutoGenerateColumns = False
        dgValido.DataSource = bsValido

    End Sub

    ''' <summary>
    ''' Clearing all eight tables before any check means every early exit leaves the grids empty.
    ''' For example, text "12a" fails TryParse, and a number with no matching concept fails EXISTE;
    ''' in both cases only the description is blanked.
    ''' </summary>
    Private Sub txtCodigo_LostFocus(sender As Object, e As System.EventArgs) Handles txtCodigo.LostFocus

        dtVigencia.Clear()
        dtImporte.Clear()
        dtPorcentaje.Clear()
        dtPrecio.Clear()
        dtCantidad.Clear()
        dtMonto.Clear()
        dtIncluir.Clear()
        dtValido.Clear()

        ' TOTALIZA runs right after the clear, against eight empty tables, before the code is even
        ' parsed.
        TOTALIZA()

        Dim intCodigo As Integer

        ' TryParse with default settings accepts leading and trailing spaces and a sign, so " 15"
        ' parses to 15, while "" or "1.5" fails and exits.
        If Not Integer.TryParse(txtCodigo.Text, intCodigo) Then
            txtDescripcion.Text = ""
            Exit Sub
        Else

            ' EXISTE is checked first, so SELECT_DESCRIPCION is only called for a code that passes
            ' that check.
            If Not oSJ_TABLA_CONCEPTOS.EXISTE(intCodigo) Then
                txtDescripcion.Text = ""
                Exit Sub
            Else
                ' The description is set before the grids are filled. The eight FillGrid calls
                ' match one to one the eight tables cleared above.
                txtDescripcion.Text = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(intCodigo)
                FillGridVigencia()
                FillGridImporte()
                FillGridPorcentaje()
                FillGridPrecio()
                FillGridCantidad()
                FillGridMonto()
                FillGridIncluir()
                FillGridValido()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Integer.Parse(txtCodigo.Text) runs before the dialog opens, so the code box must hold a
    ''' valid integer or an exception is thrown. The code is passed to the dialog, and on
    ''' confirmation one row is written and added to the IMPORTE grid without reloading the table.
    ''' </summary>
    Private Sub NuevoImporte()
        Dim oForm = frmLegajos_conceptos_fijos_por_concepto_importe

        ' The code is set before ShowDialog so the dialog has it while it is open.
        oForm.codigo = Integer.Parse(txtCodigo.Text)
        oForm.ShowDialog()
        ' cancelado is read after the modal dialog has closed. When it is true, nothing is written
        ' and control jumps to closing the form.
        If Not oForm.cancelado Then

            ' The insert runs on its own connection inside a transaction that is committed only if
            ' INSERT returns. If INSERT throws, Commit is skipped, and closing the connection at
            ' End Using rolls the pending transaction back.
            Using SQLConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                SQLConexion.Open()
                Dim SQLTransaccion = SQLConexion.BeginTransaction
                ' Values come from the dialog's text boxes: legajo as Long, importe as Decimal,
                ' and the code again from this form. Decimal.Parse uses the current culture, so
                ' the decimal separator follows the machine settings.
                oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.INSERT(SQLTransaccion, Long.Parse(oForm.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(oForm.txtImporte.Text), oForm.txtComentarios.Text)
                SQLTransaccion.Commit()
            End Using
            ' After the commit, only the new row is re-read, filtered by REGISTRO_CUIT, concept
            ' code and legajo. This gives the grid its joined name, category, area and situation
            ' without refilling dtImporte.
            Using oAdapter = New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.CODIGO = " & Integer.Parse(txtCodigo.Text) & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.LEGAJO = " & Long.Parse(oForm.txtLegajo.Text), CADENA_CONEXION_SQLSERVER)
                Dim dt As New DataTable
                oAdapter.Fill(dt)
                ' ImportRow copies the values by column name into dtImporte. Only the first row of
                ' the result is imported.
                dtImporte.ImportRow(dt.Rows(0))
            End Using

            ' Find searches the sorted view for the legajo and returns its index, so the new row
            ' is selected wherever it sorts. For example, if its name sorts third, Position
            ' becomes 2.
            bsImporte.Position = bsImporte.Find("LEGAJO", Long.Parse(oForm.txtLegajo.Text))

            ' TOTALIZA runs again so it sees dtImporte with the newly imported row.
            TOTALIZA()

            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

        ' Close and Dispose run on both paths, confirmed or cancelled, so the dialog is released
        ' every time this method ends normally.
        oForm.Close()
        oForm.Dispose()
        oForm = Nothing

    End Sub

    ''' <summary>
    ''' Follows the same flow as NuevoImporte for the PORCENTAJE table: dialog, transactional
    ''' insert, re-read of the one row, import, select, TOTALIZA, message.
    ''' </summary>
    Private Sub NuevoPorcentaje()
        Dim oForm = frmLegajos_conceptos_fijos_por_concepto_porcentaje

        oForm.codigo = Integer.Parse(txtCodigo.Text)
        oForm.ShowDialog()
        If Not oForm.cancelado Then
            Dim strSQL As String
            Using SQLConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                SQLConexion.Open()
                Dim SQLTransaccion = SQLConexion.BeginTransaction
                ' The percentage is parsed from the dialog as Decimal under the current culture
                ' and passed to INSERT as entered; no scaling is done here.
                oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.INSERT(SQLTransaccion, Long.Parse(oForm.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(oForm.txtPorcentaje.Text), oForm.txtComentarios.Text)
                SQLTransaccion.Commit()
            End Using
            ' The query is built into strSQL first and uses the same three-column filter as in
            ' NuevoImporte: REGISTRO_CUIT, concept code and legajo.
            strSQL = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.CODIGO = " & Integer.Parse(txtCodigo.Text) & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.LEGAJO = " & Long.Parse(oForm.txtLegajo.Text)
            Using oAdapter = New SqlDataAdapter(strSQL, CADENA_CONEXION_SQLSERVER)
                Dim dt As New DataTable
                oAdapter.Fill(dt)
                ' The first returned row is copied into dtPorcentaje, which shares column names
                ' with this SELECT because Load filled it from the same column list.
                dtPorcentaje.ImportRow(dt.Rows(0))
            End Using

            ' Find returns the row's index in the NOMBRE-sorted view, so the grid moves to the
            ' newly added legajo.
            bsPorcentaje.Position = bsPorcentaje.Find("LEGAJO", Long.Parse(oForm.txtLegajo.Text))

            TOTALIZA()

            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

        ' The dialog is closed and disposed on both paths, cancelled or saved.
        oForm.Close()
        oForm.Dispose()
        oForm = Nothing

    End Sub

End Class
