' Adds two groups of routines to the concept-variables form: one rebuilds the per-employee price
' records of a period from the receipt concepts, and the others open a report in a shared viewer
' window. The import checks permission, period, code and period description, then asks for concept
' types in a modal dialog and for a confirmation. Only then does it open one connection and one
' transaction, and run a delete followed by an insert for each chosen type. After the commit it
' refreshes the grids. Each print routine follows one fixed sequence: check permission, call
' ValidaDatos, connect the report, verify it, set the six parameters and hand it to
' frmReportesViewer.
Imports System.Data.SqlClient
Imports GalteMex
Imports GalteMex.Module1
Imports TellaNo
Partial Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos
    Inherits System.Windows.Forms.Form

#Region "Cargar por recibos"

    ''' <summary>
    ''' Rebuilds SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO for the company and period from
    ''' SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS, one concept type at a time. Every guard before the
    ''' confirmation exits without touching the database.
    ''' </summary>
    Private Sub ImportarDesdeReciboPrecio()

        ' A failed permission check exits here without showing any message of its own.
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub
        ' The period is validated before GetAnioPeriodo, GetMesPeriodo and GetLiquidacionPeriodo
        ' split it further down.
        If PeriodoOk(txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtPeriodo.Focus()
            Exit Sub
        End If

        ' The parsed value is thrown away, so this only checks the numeric form: "12" passes and
        ' "12a" stops here. The later Integer.Parse therefore cannot throw.
        If Not Integer.TryParse(txtCodigo.Text, Nothing) Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        ' Runs only after Integer.TryParse has passed.
        If oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If


        ' This checks the period's description box rather than txtPeriodo itself, yet focus goes
        ' to txtPeriodo so the user corrects the source field.
        If txtDescripcion_periodo.Text = "" Then
            MessageBox.Show("No indicó el período.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If

        '************************************************

        Dim Tipos_concepto As New List(Of Integer)


        ' The dialog is shown modally, so nothing below runs until the user closes it.
        With frmSJ_Periodos_liquidacion_legajos_conceptos_tipos_concepto

            .ShowDialog()

            ' The cancel flag and the checked items are both read before the dialog is disposed,
            ' and the exit waits until after disposal. The dialog is therefore released on both
            ' paths.
            Dim cancelo As Boolean = False
            If .cancelado = False Then
                For Each Item In .ListView1.CheckedItems
                    ' A type number is the row's position plus one. For example, checking the
                    ' first and third rows (Index 0 and 2) yields types 1 and 3, so the dialog's
                    ' row order decides which TIPO values are processed. If no row is checked, the
                    ' list stays empty and the transaction commits without changes.
                    Tipos_concepto.Add(CType(Item, ListViewItem).Index + 1)
                Next
            Else
                cancelo = True
            End If

            .Dispose()

            If cancelo = True Then Exit Sub

        End With

        ' The second button (No) is the default, so pressing Enter cancels the whole import.
        If MessageBox.Show("Este proceso reemplaza todos los registros cargados con anterioridad." & vbNewLine & vbNewLine & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Every command is bound to t, so the deletes and inserts for all types become visible
        ' together at the commit. If an exception escapes before the commit, the connection is
        ' disposed with the transaction still uncommitted, and SqlClient rolls it back.
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim t As SqlTransaction = cn.BeginTransaction
            ' Inside this block, .txtPeriodo refers to this form's own period box.
            With Me
                ' Delete runs before insert for each type. Reversing the order would make the
                ' delete also remove the rows that were just copied in.
                For Each tipo In Tipos_concepto
                    ' The delete is scoped by company, year, month, settlement number and the
                    ' concept's TIPO in SJ_TABLA_CONCEPTOS, not by txtCodigo. All codes of the
                    ' chosen type for that period are replaced, which is what the confirmation
                    ' message warns about.
                    Using cms As New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND EXISTS (SELECT * FROM SJ_TABLA_CONCEPTOS WHERE CODIGO =  SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.CODIGO AND TIPO = @TIPO)", t.Connection, t)
                        cms.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        ' The same period text is split into year, month and settlement number
                        ' again for each command. The delete and the insert therefore use
                        ' identical keys.
                        cms.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(.txtPeriodo.Text))
                        cms.Parameters.AddWithValue("@MES", GetMesPeriodo(.txtPeriodo.Text))
                        cms.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(.txtPeriodo.Text))
                        cms.Parameters.AddWithValue("@TIPO", tipo)
                        cms.ExecuteNonQuery()
                    End Using
                    ' The insert filters on the TIPO column of the receipt table itself, while the
                    ' delete uses the concept table's TIPO. It copies the key, code, description
                    ' and price, and stamps every row with the fixed comment, today's date and the
                    ' current user.
                    Dim SQL As String = "INSERT INTO SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, PRECIO, COMENTARIOS, F_ALTA, USUARIO) SELECT REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, PRECIO, 'Importado desde recibo', @F_ALTA, @USUARIO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND TIPO = @TIPO"
                    Using cms As New SqlCommand(SQL, t.Connection, t)
                        ' The date goes in as an eight-digit year, month, day string, not as a
                        ' date value.
                        cms.Parameters.AddWithValue("@F_ALTA", Format(Date.Today, "yyyyMMdd"))
                        cms.Parameters.AddWithValue("@USUARIO", USUARIO)
                        cms.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        cms.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(.txtPeriodo.Text))
                        cms.Parameters.AddWithValue("@MES", GetMesPeriodo(.txtPeriodo.Text))
                        cms.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(.txtPeriodo.Text))
                        cms.Parameters.AddWithValue("@TIPO", tipo)
                        cms.ExecuteNonQuery()
                    End Using
                Next
            End With
            ' A single commit covers every type, so a failure on a later type also discards the
            ' earlier ones.
            t.Commit()
        End Using

        ' The grids reload only after the Using block has closed the connection, so they show the
        ' committed rows.
        Call FillDataGrids()

    End Sub

#End Region

#Region "Imprimir grilla"

    ''' <summary>
    ''' This is the first of eight print routines that differ only in report class and window
    ''' caption. Changing the parameter names here means changing them in all eight routines.
    ''' </summary>
    Private Sub ImprimirActivo()

        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub
        ' ValidaDatos gates the report in the same way the permission check does.
        If ValidaDatos() = False Then Exit Sub

        Dim cr As New crSJ_Periodos_liquidacion_legajos_conceptos_activo
        ' Data source 0 is pointed at the configured server and database and given the locally
        ' configured SQL login. The report is then refreshed and verified before any parameter is
        ' set.
        cr.DataSourceConnections(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        cr.DataSourceConnections(0).SetLogon(oConfiguracionLocal.LOGIN_NAME_SQLSERVER, oConfiguracionLocal.PASSWORD_SQLSERVER)
        cr.Refresh()
        cr.VerifyDatabase()
        ' The company name shown on the report is looked up from REGISTRO_CUIT at print time.
        cr.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        cr.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        cr.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        ' CODIGO is passed as the raw text of the box, not as a parsed integer.
        cr.SetParameterValue("CODIGO", txtCodigo.Text)

        ' Show is non-modal, so this method returns while the viewer stays open with this report
        ' as its source.
        With frmReportesViewer
            .crv.ReportSource = cr
            .Text = Me.Text & " - Activos"
            .Show()
        End With

    End Sub

    ''' <summary>
    ''' Builds the quantity report and uses the same connection, parameter and viewer sequence as
    ''' ImprimirActivo.
    ''' </summary>
    Private Sub ImprimirCantidad()

        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub
        If ValidaDatos() = False Then Exit Sub

        Dim cr As New crSJ_Periodos_liquidacion_legajos_conceptos_cantidad
        cr.DataSourceConnections(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        cr.DataSourceConnections(0).SetLogon(oConfiguracionLocal.LOGIN_NAME_SQLSERVER, oConfiguracionLocal.PASSWORD_SQLSERVER)
        cr.Refresh()
        cr.VerifyDatabase()
        cr.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        cr.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        cr.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("CODIGO", txtCodigo.Text)

        With frmReportesViewer
            .crv.ReportSource = cr
            ' The caption suffix is the only thing that tells the viewer window which report it
            ' holds.
            .Text = Me.Text & " - Cantidad"
            .Show()
        End With

    End Sub

    ''' <summary>
    ''' Builds the amount report in the same way. Its caption uses the suffix "Vigencia", which all
    ''' the remaining routines share.
    ''' </summary>
    Private Sub ImprimirImporte()

        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub
        If ValidaDatos() = False Then Exit Sub

        Dim cr As New crSJ_Periodos_liquidacion_legajos_conceptos_importe
        cr.DataSourceConnections(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        cr.DataSourceConnections(0).SetLogon(oConfiguracionLocal.LOGIN_NAME_SQLSERVER, oConfiguracionLocal.PASSWORD_SQLSERVER)
        cr.Refresh()
        cr.VerifyDatabase()
        cr.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        cr.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        cr.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("CODIGO", txtCodigo.Text)

        With frmReportesViewer
            .crv.ReportSource = cr
            .Text = Me.Text & " - Vigencia"
            .Show()
        End With

    End Sub

    ''' <summary>
    ''' Builds the include report in the same way, including the same six parameters.
    ''' </summary>
    Private Sub ImprimirIncluir()

        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub
        If ValidaDatos() = False Then Exit Sub

        Dim cr As New crSJ_Periodos_liquidacion_legajos_conceptos_incluir
        cr.DataSourceConnections(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        cr.DataSourceConnections(0).SetLogon(oConfiguracionLocal.LOGIN_NAME_SQLSERVER, oConfiguracionLocal.PASSWORD_SQLSERVER)
        cr.Refresh()
        cr.VerifyDatabase()
        cr.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        cr.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        cr.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("CODIGO", txtCodigo.Text)

        With frmReportesViewer
            .crv.ReportSource = cr
            .Text = Me.Text & " - Vigencia"
            .Show()
        End With

    End Sub

    ''' <summary>
    ''' Builds the monto report with the shared connection and parameter sequence.
    ''' </summary>
    Private Sub ImprimirMonto()

        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub
        If ValidaDatos() = False Then Exit Sub

        Dim cr As New crSJ_Periodos_liquidacion_legajos_conceptos_monto
        cr.DataSourceConnections(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        cr.DataSourceConnections(0).SetLogon(oConfiguracionLocal.LOGIN_NAME_SQLSERVER, oConfiguracionLocal.PASSWORD_SQLSERVER)
        cr.Refresh()
        cr.VerifyDatabase()
        cr.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        cr.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        cr.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("CODIGO", txtCodigo.Text)

        With frmReportesViewer
            .crv.ReportSource = cr
            .Text = Me.Text & " - Vigencia"
            .Show()
        End With

    End Sub

    ''' <summary>
    ''' Builds the percentage report with the shared connection and parameter sequence.
    ''' </summary>
    Private Sub ImprimirPorcentaje()

        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub
        If ValidaDatos() = False Then Exit Sub

        Dim cr As New crSJ_Periodos_liquidacion_legajos_conceptos_porcentaje
        cr.DataSourceConnections(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        cr.DataSourceConnections(0).SetLogon(oConfiguracionLocal.LOGIN_NAME_SQLSERVER, oConfiguracionLocal.PASSWORD_SQLSERVER)
        cr.Refresh()
        cr.VerifyDatabase()
        cr.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        cr.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        cr.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("CODIGO", txtCodigo.Text)

        With frmReportesViewer
            .crv.ReportSource = cr
            .Text = Me.Text & " - Vigencia"
            .Show()
        End With

    End Sub

    ''' <summary>
    ''' Builds the price report, whose data source is the same price table that
    ''' ImportarDesdeReciboPrecio fills.
    ''' </summary>
    Private Sub ImprimirPrecio()

        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub
        If ValidaDatos() = False Then Exit Sub

        Dim cr As New crSJ_Periodos_liquidacion_legajos_conceptos_precio
        cr.DataSourceConnections(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        cr.DataSourceConnections(0).SetLogon(oConfiguracionLocal.LOGIN_NAME_SQLSERVER, oConfiguracionLocal.PASSWORD_SQLSERVER)
        cr.Refresh()
        cr.VerifyDatabase()
        cr.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        cr.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        cr.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("CODIGO", txtCodigo.Text)

        With frmReportesViewer
            .crv.ReportSource = cr
            .Text = Me.Text & " - Vigencia"
            .Show()
        End With

    End Sub

    ''' <summary>
    ''' Builds the valid report and opens it in the shared viewer like the others.
    ''' </summary>
    Private Sub ImprimirValido()

        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub
        If ValidaDatos() = False Then Exit Sub

        Dim cr As New crSJ_Periodos_liquidacion_legajos_conceptos_valido
        cr.DataSourceConnections(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        cr.DataSourceConnections(0).SetLogon(oConfiguracionLocal.LOGIN_NAME_SQLSERVER, oConfiguracionLocal.PASSWORD_SQLSERVER)
        cr.Refresh()
        cr.VerifyDatabase()
        cr.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        cr.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        cr.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("CODIGO", txtCodigo.Text)

        With frmReportesViewer
            .crv.ReportSource = cr
            .Text = Me.Text & " - Vigencia"
            .Show()
        End With

    End Sub

#End Region

End Class
