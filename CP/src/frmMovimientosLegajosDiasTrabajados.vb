' Lists, for the active company registry and one period, how many days each employee worked, and
' lets the user add, edit, delete and print those entries. A single DataTable is bound to the grid
' through a BindingSource. It gets its columns once at construction and is refilled each time the
' period box loses focus. Add and edit use a dialog form and write through data-access calls. Each
' then re-queries only the affected row and imports it into the shared table, so the grid updates
' without a full reload. Delete removes the entry from the database and then from the grid.
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports GalteMex.Module1
Imports GalteMex.SJ_Module1
Imports Fenix_Facturacion_Electronica
Imports fbs_code_plain_text.oAyudas

Public Class frmMovimientosLegajosDiasTrabajados

    ''' <summary>
    ''' Shared by every handler: filled for the period, extended by ImportRow after add or edit, and
    ''' shown in the grid through bs.
    ''' </summary>
    Dim dt As New DataTable
    Dim bs As New BindingSource
    ''' <summary>
    ''' Base join with no WHERE clause, so each caller can append its own filter. Joining on both
    ''' REGISTRO_CUIT and LEGAJO matches an employee only within the same registry, which is how
    ''' NOMBRE is supplied for each worked-days row.
    ''' </summary>
    Dim SQL As String = "
   SELECT 
   SJ_TABLA_LEGAJOS.LEGAJO, 
   SJ_TABLA_LEGAJOS.NOMBRE, 
   SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS.CANTIDAD, 
   SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS.COMENTARIOS 
   FROM SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS 
   INNER JOIN SJ_TABLA_LEGAJOS ON 
   SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS.REGISTRO_CUIT AND 
   SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS.LEGAJO"


    Sub New()

        InitializeComponent()

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' "WHERE 1 = 0" returns no rows but still makes Fill create the columns. That way the
            ' NOMBRE sort and the grid bindings have their fields before any period is loaded.
            Using da As New SqlDataAdapter(SQL & " WHERE 1 = 0", cn)
                da.Fill(dt)
                bs.DataSource = dt
                bs.Sort = "NOMBRE"

                ' Only the designer columns (dgcLegajo, dgcCantidad, dgcComentarios, and so on)
                ' are shown; the handlers below read them by those names.
                dg.AutoGenerateColumns = False
                dg.DataSource = bs
            End Using
        End Using

    End Sub


    Private Sub frmMovimientosLegajosDiasTrabajados_agregar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = Windows.Forms.FormWindowState.Maximized
        Me.Top = 0
        Me.Left = 0

        ' Setting Text does not raise LostFocus, so the handler is called directly below to load
        ' the grid as soon as the form opens.
        txtPeriodo.Text = SJ_PERIODO_ACTIVO()

        If PeriodoOk(txtPeriodo.Text) Then
            txtPeriodo_LostFocus(sender, e)
        End If

    End Sub

    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus

        ' Clearing before validating means an invalid period leaves the grid empty instead of
        ' showing the previous period's rows.
        dt.Rows.Clear()

        If Not PeriodoOk(txtPeriodo.Text) Then
            Exit Sub
        End If

        ' Year and month are split out of the period text and used as the query filter together
        ' with the current registry.
        Dim ANIO As Int16 = GetAnioPeriodo(txtPeriodo.Text)
        Dim MES As Int16 = GetMesPeriodo(txtPeriodo.Text)

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            Using da As New SqlDataAdapter(SQL & " WHERE SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS.ANIO = @ANIO AND SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS.MES = @MES", cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", ANIO)
                da.SelectCommand.Parameters.AddWithValue("@MES", MES)
                dt.Rows.Clear()
                ' Filling the existing table keeps its columns and the NOMBRE sort from the
                ' constructor.
                da.Fill(dt)
                bs.DataSource = dt
            End Using
        End Using

    End Sub


    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click

        ' Default instance of the dialog. It is disposed at the end, so the next access creates a
        ' fresh form and the legajo lock set during edit does not carry over.
        With frmMovimientosLegajosDiasTrabajados_agregar_registro
            .PARAMETRO_ANIO = GalteMex.Module1.GetAnioPeriodo(txtPeriodo.Text)
            .PARAMETRO_MES = GalteMex.Module1.GetMesPeriodo(txtPeriodo.Text)

            .ShowDialog()

            If Not .CANCELADO Then

                ' The values are parsed from the dialog text boxes. Long.Parse and Int16.Parse
                ' throw if the text is not numeric.
                GalteMex.oSJ_TABLA_LEGAJOS_DIAS_TRABAJADOS.INSERT(Long.Parse(.txtLegajo.Text), GalteMex.Module1.GetAnioPeriodo(txtPeriodo.Text), GalteMex.Module1.GetMesPeriodo(txtPeriodo.Text), Int16.Parse(.txtCantidad.Text), .txtComentarios.Text)

                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    ' Re-reads just the new row through the join so it arrives with NOMBRE, rather
                    ' than reloading the whole period.
                    Using da As New SqlDataAdapter(SQL & " WHERE SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS.LEGAJO = @LEGAJO AND SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS.MES = @MES AND SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS.ANIO = @ANIO", cn)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
                        da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Long.Parse(.txtLegajo.Text))
                        da.SelectCommand.Parameters.AddWithValue("@MES", GalteMex.Module1.GetMesPeriodo(txtPeriodo.Text))
                        da.SelectCommand.Parameters.AddWithValue("@ANIO", GalteMex.Module1.GetAnioPeriodo(txtPeriodo.Text))
                        Dim dt As New DataTable
                        da.Fill(dt)
                        ' Me.dt is needed because the local dt shadows the field. Rows(0) throws
                        ' if the query finds no matching row. Find returns -1 when the legajo is
                        ' not in the view.
                        Me.dt.ImportRow(dt.Rows(0))
                        bs.Position = bs.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    End Using
                End Using

            End If

            .Dispose()
        End With

    End Sub


    Private Sub ModificarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton1.Click

        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        With frmMovimientosLegajosDiasTrabajados_agregar_registro
            .PARAMETRO_ANIO = GalteMex.Module1.GetAnioPeriodo(txtPeriodo.Text)
            .PARAMETRO_MES = GalteMex.Module1.GetMesPeriodo(txtPeriodo.Text)
            ' The legajo is shown but locked, because it identifies the row being updated; only
            ' the quantity and comments can change.
            .txtLegajo.Text = dg.CurrentRow.Cells("dgcLegajo").Value.ToString
            .txtNombre.Text = GalteMex.oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(Convert.ToInt64(dg.CurrentRow.Cells("dgcLegajo").Value))
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False
            .txtCantidad.Text = dg.CurrentRow.Cells("dgcCantidad").Value.ToString
            .txtComentarios.Text = dg.CurrentRow.Cells("dgcComentarios").Value.ToString
            .ShowDialog()

            If Not .CANCELADO Then

                ' The old grid row is removed here, and the refreshed copy imported below replaces
                ' it, so the edited entry is not listed twice.
                dg.Rows.Remove(dg.CurrentRow)

                GalteMex.oSJ_TABLA_LEGAJOS_DIAS_TRABAJADOS.UPDATE(Long.Parse(.txtLegajo.Text), GalteMex.Module1.GetAnioPeriodo(txtPeriodo.Text), GalteMex.Module1.GetMesPeriodo(txtPeriodo.Text), Int16.Parse(.txtCantidad.Text), .txtComentarios.Text)

                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    Using da As New SqlDataAdapter(SQL & " WHERE SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS.LEGAJO = @LEGAJO AND SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS.MES = @MES AND SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS.ANIO = @ANIO", cn)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
                        da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Long.Parse(.txtLegajo.Text))
                        da.SelectCommand.Parameters.AddWithValue("@MES", GalteMex.Module1.GetMesPeriodo(txtPeriodo.Text))
                        da.SelectCommand.Parameters.AddWithValue("@ANIO", GalteMex.Module1.GetAnioPeriodo(txtPeriodo.Text))
                        Dim dt As New DataTable
                        da.Fill(dt)
                        ' Same single-row re-read as in add. It brings back the updated CANTIDAD
                        ' and COMENTARIOS, and then the selection moves to that legajo.
                        Me.dt.ImportRow(dt.Rows(0))
                        bs.Position = bs.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    End Using
                End Using

            End If

            .Dispose()
        End With

    End Sub

    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click

        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Deletes by legajo plus the year and month in the period box. The grid row goes only
        ' after this call returns, so an exception here leaves the grid unchanged.
        GalteMex.oSJ_TABLA_LEGAJOS_DIAS_TRABAJADOS.DELETE(Convert.ToInt64(dg.CurrentRow.Cells("dgcLegajo").Value), GalteMex.Module1.GetAnioPeriodo(txtPeriodo.Text), GalteMex.Module1.GetMesPeriodo(txtPeriodo.Text))

        dg.Rows.Remove(dg.CurrentRow)

        MessageBox.Show("El registro ha sido borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click

        ' The report needs a valid year and month, so focus goes back to the period box instead of
        ' opening an empty report.
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If

        Dim cr As New crMovimientosLegajosDiasTrabajados

        ' Points the report's first connection at the application's configured server and database
        ' before Refresh and VerifyDatabase. That way it reads the same data the grid shows.
        cr.DataSourceConnections(0).SetConnection(GalteMex.Module1.SERVIDOR_INSTANCIA_SQLSERVER, GalteMex.Module1.NOMBRE_BASE_DATOS, GalteMex.Module1.INTEGRATED_SECURITY)
        cr.DataSourceConnections(0).SetLogon(GalteMex.Module1.LOGIN_NAME_SQLSERVER, GalteMex.Module1.PASSWORD_SQLSERVER)
        cr.Refresh()
        cr.VerifyDatabase()

        ' The registry, year and month passed here are the same filter values the grid uses. The
        ' company name is looked up from the registry.
        cr.SetParameterValue("REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
        cr.SetParameterValue("NOMBRE_EMPRESA", GalteMex.oTABLA_CUIT.SELECT_NOMBRE(GalteMex.Module1.REGISTRO_CUIT))
        cr.SetParameterValue("ANIO", GalteMex.Module1.GetAnioPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("MES", GalteMex.Module1.GetMesPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        ' Shown modeless, so this screen stays usable while the report is open.
        frmReportesViewer.crv.ReportSource = cr
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - Activos"
        frmReportesViewer.Show()

    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub frmMovimientosLegajosDiasTrabajados_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape goes through the exit button handler, so both ways of leaving close the form.
        If e.KeyCode = Keys.Escape Then
            SalirToolStripButton_Click(sender, e)
        End If
    End Sub

    Private Sub ComoToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComoToolStripButton1.Click
        ' Opens the help text for this screen by file name.
        ComoTrabaja("frmMovimientosLegajosDiasTrabajados.txt")
    End Sub
End Class
