' Shows, for one legajo and a range of periods, every concept summed across the stored receipts,
' with amounts placed in columns by concept type, plus per-type totals and a net figure; a second
' button sends the same filters to a printable report. On load, both period boxes are filled from
' the active year and month. Typing or picking a legajo fills txtNombre, and an empty txtNombre is
' how both buttons detect an invalid legajo. Mostrar checks permissions and input, clears the
' dataset, and reads the grouped query into CONCEPTOS. The grid shows that table through
' bsCONCEPTOS, sorted by ORDEN.
Imports System.Data.SqlClient
Imports TellaNo
Imports GalteMex
Public Class frmListados_movimientos_legajos_recibos_sumarizados
    ''' <summary>
    ''' Backing table for the grid; MostrarToolStripButton_Click clears and refills it on every run,
    ''' so it only ever holds the latest query.
    ''' </summary>
    Private dsCONCEPTOS As New DataSetSJ_Listados_movimientos_legajos_recibos_sumarizados
    Private bsCONCEPTOS As New BindingSource

#Region "NEW"

    Public Sub New()

        InitializeComponent()

        ' Sorting on ORDEN groups rows by concept type first and by code within a type, because
        ' ORDEN is built as tipo * 1000000 + codigo.
        bsCONCEPTOS.DataSource = dsCONCEPTOS.CONCEPTOS
        bsCONCEPTOS.Sort = "ORDEN"

        ' Only the columns defined in the designer are shown, so a new dataset column needs a grid
        ' column added by hand.
        dg.AutoGenerateColumns = False
        dg.DataSource = bsCONCEPTOS

    End Sub

#End Region

    Private Sub frmListadosRecibosSumarizados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0

        ' Short.MinValue means no active year is set; the period boxes are then left empty and the
        ' user must type them.
        If SJ_ANIO_ACTIVADO <> Short.MinValue Then
            txtDesde.Text = GetPeriodoMMYYYY(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO)
            txtHasta.Text = GetPeriodoMMYYYY(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO)
        End If

    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub txtLegajo1_GotFocus(sender As Object, e As EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    Private Sub txtLegajo1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLegajo1_LostFocus(sender As Object, e As EventArgs) Handles txtLegajo.LostFocus

        ' Clearing first means a non-numeric legajo, or one SELECT_NOMBRE does not resolve, leaves
        ' the name empty, which both buttons reject as "Legajo incorrecto".
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) Then
            txtNombre.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(CLng(txtLegajo.Text))

        End If

    End Sub

    Private Sub cmdBuscarLegajo_Click(sender As Object, e As EventArgs) Handles cmdBuscarLegajo.Click
        ' A result of 0 is treated as no selection, and the current legajo is left untouched.
        Dim datos_codigo As Long = oSJ_BuscarLegajo.Buscar(True, True)

        If datos_codigo <> 0 Then
            txtLegajo.Text = datos_codigo.ToString
            ' Focusing the box and then tabbing out raises LostFocus, which fills txtNombre for
            ' the chosen legajo.
            txtLegajo.Focus()
            SendTab()
        End If
    End Sub

    Private Sub txtPeriodo1_GotFocus(sender As Object, e As EventArgs) Handles txtDesde.GotFocus
        txtDesde.SelectAll()
    End Sub

    Private Sub txtPeriodo1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDesde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPeriodo2_GotFocus(sender As Object, e As EventArgs) Handles txtHasta.GotFocus
        txtHasta.SelectAll()
    End Sub

    Private Sub txtPeriodo2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtHasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub MostrarToolStripButton_Click(sender As Object, e As EventArgs) Handles MostrarToolStripButton.Click
        ' The permission check runs before any validation, so a denied user gets no period or
        ' legajo messages.
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "LEGAJO - RECIBO SUMARIZADO") = False Then
            Exit Sub
        End If

        If Not PeriodoOk(txtDesde.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDesde.Focus()
            Exit Sub
        End If

        If Not PeriodoOk(txtHasta.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtHasta.Focus()
            Exit Sub
        End If

        ' Relies on txtNombre having been filled by txtLegajo1_LostFocus; a legajo typed without
        ' leaving the box is rejected.
        If txtNombre.Text = "" Then
            MessageBox.Show("Legajo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        ' Without this Clear, each click would add the new rows beside the old ones.
        dsCONCEPTOS.CONCEPTOS.Clear()

        Dim total_remunerativos As Decimal = 0
        Dim total_aportes_legajo As Decimal = 0
        Dim total_sac As Decimal = 0
        Dim total_no_remunerativos As Decimal = 0
        Dim total_no_remunerativos_sindicales As Decimal = 0
        Dim total_asignaciones_familiares As Decimal = 0
        Dim total_retenciones As Decimal = 0
        Dim total_contribuciones As Decimal = 0
        Dim total_provision_sac As Decimal = 0
        Dim total_otros As Decimal = 0

        ' The period filter builds 'YYYY/MM' text from ANIO and MES, with the month zero-padded
        ' (year 2023, month 5 gives '2023/05'), and compares it as text, so the parameters must
        ' use that same shape for the range to hold. Grouping by code, description and type yields
        ' one row per concept.
        Dim sSQL = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)),2) >= @PERIODO_DESDE AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)),2) <= @PERIODO_HASTA GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_CONCEPTOS.TIPO"

        Using oConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConexion.Open()

            Using oComando As New SqlCommand(sSQL, oConexion)
                oComando.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                oComando.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
                oComando.Parameters.AddWithValue("@PERIODO_DESDE", GetPeriodoYYYYMM(txtDesde.Text))
                oComando.Parameters.AddWithValue("@PERIODO_HASTA", GetPeriodoYYYYMM(txtHasta.Text))

                Dim oDataReader As SqlDataReader = oComando.ExecuteReader()


                Do While oDataReader.Read()
                    Dim row = dsCONCEPTOS.CONCEPTOS.NewCONCEPTOSRow
                    ' Example: tipo 2 with codigo 150 gives ORDEN 2000150. The ordering by type
                    ' holds only while codes stay below 1000000.
                    row.ORDEN = CUShort(oDataReader.Item("tipo")) * 1000000 + CLng(oDataReader.Item("codigo"))
                    row.CODIGO = oDataReader.Item("CODIGO")
                    row.DESCRIPCION = oDataReader.Item("DESCRIPCION").ToString

                    ' A NULL quantity sum leaves CANTIDAD unset on the row instead of failing the
                    ' assignment.
                    If IsDBNull(oDataReader.Item("suma_cantidad")) = False Then
                        row.CANTIDAD = oDataReader.Item("SUMA_CANTIDAD")
                    End If

                    ' Each type fills exactly one amount column and one running total. Types 10
                    ' and 11 share OTROS. Any other type value still adds a row, but with no
                    ' amount column set and nothing added to a total.
                    Select Case CUShort(oDataReader.Item("tipo"))
                        Case 1
                            row.REMUNERATIVOS = oDataReader.Item("SUMA_MONTO")
                            total_remunerativos += CDec(oDataReader.Item("SUMA_MONTO"))

                        Case 2
                            ' Type 2 appears negated in the REMUNERATIVOS column (a sum of 500
                            ' shows as -500). Its total is kept positive and subtracted when the
                            ' totals are formatted.
                            row.REMUNERATIVOS = (-CDec(oDataReader.Item("SUMA_MONTO")))
                            total_aportes_legajo += CDec(oDataReader.Item("SUMA_MONTO"))

                        Case 3
                            row.SAC = oDataReader.Item("SUMA_MONTO")
                            total_sac += CDec(oDataReader.Item("SUMA_MONTO"))

                        Case 4
                            row.NO_REMUNERATIVOS = oDataReader.Item("SUMA_MONTO")
                            total_no_remunerativos += CDec(oDataReader.Item("SUMA_MONTO"))

                        Case 5
                            row.NO_REMUNERATIVOS = oDataReader.Item("SUMA_MONTO")
                            total_no_remunerativos_sindicales += CDec(oDataReader.Item("SUMA_MONTO"))

                        Case 6
                            row.ASIGNACIONES_FAMILIARES = oDataReader.Item("SUMA_MONTO")
                            total_asignaciones_familiares += CDec(oDataReader.Item("SUMA_MONTO"))

                        Case 7
                            row.RETENCIONES = oDataReader.Item("SUMA_MONTO")
                            total_retenciones += CDec(oDataReader.Item("SUMA_MONTO"))

                        Case 8
                            row.CONTRIBUCIONES = oDataReader.Item("SUMA_MONTO")
                            total_contribuciones += CDec(oDataReader.Item("SUMA_MONTO"))

                        Case 9
                            row.PROVISION_SAC = oDataReader.Item("SUMA_MONTO")
                            total_provision_sac += CDec(oDataReader.Item("SUMA_MONTO"))

                        Case 10
                            row.OTROS = oDataReader.Item("SUMA_MONTO")
                            total_otros += CDec(oDataReader.Item("SUMA_MONTO"))


                        Case 11
                            row.OTROS = oDataReader.Item("SUMA_MONTO")
                            total_otros += CDec(oDataReader.Item("SUMA_MONTO"))

                    End Select

                    dsCONCEPTOS.CONCEPTOS.AddCONCEPTOSRow(row)

                Loop
                oDataReader.Close()

            End Using

        End Using

        ' Shows remunerative amounts net of the type 2 amounts, matching the signed grid column.
        txtRemunerativos.Text = Format((total_remunerativos - total_aportes_legajo), "#,###,##0.00")
        txtSac.Text = Format((total_sac), "#,###,##0.00")
        txtNoremunerativos.Text = Format((total_no_remunerativos + total_no_remunerativos_sindicales), "#,###,##0.00")
        txtAsignacionesfamiliares.Text = Format((total_asignaciones_familiares), "#,###,##0.00")
        txtRetenciones.Text = Format((total_retenciones), "#,###,##0.00")
        txtContribuciones.Text = Format((total_contribuciones), "#,###,##0.00")
        txtProvision_sac.Text = Format((total_provision_sac), "#,###,##0.00")
        txtOtros.Text = Format((total_otros), "#,###,##0.00")

        ' The net adds types 1, 3, 4, 5 and 6, then subtracts types 2 and 7. Contributions, SAC
        ' provision and others are left out. Example: 1000 - 110 + 0 + 50 + 0 + 20 - 30 = 930.
        txtNeto.Text = Format(total_remunerativos - total_aportes_legajo + total_sac + total_no_remunerativos + total_no_remunerativos_sindicales + total_asignaciones_familiares - total_retenciones, "#,###,##0.00")

        ' Counts the rows currently shown in the grid after the refill.
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count.ToString

    End Sub

    ''' <summary>
    ''' Repeats the same permission and input checks as Mostrar. The report then queries the
    ''' database itself, so it does not depend on Mostrar having been run first.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(sender As Object, e As EventArgs) Handles ImpresoraToolStripButton.Click

        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "LEGAJO - RECIBO SUMARIZADO") = False Then
            Exit Sub
        End If

        If Not PeriodoOk(txtDesde.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDesde.Focus()
            Exit Sub
        End If

        If Not PeriodoOk(txtHasta.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtHasta.Focus()
            Exit Sub
        End If

        If txtNombre.Text = "" Then
            MessageBox.Show("Legajo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        Dim oReporte As New crListados_movimientos_legajos_recibos_sumarizados

        ' The report's first data connection is pointed at the configured server and database with
        ' the stored login, instead of whatever the report file holds.
        oReporte.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        oReporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)

        oReporte.Refresh()
        oReporte.VerifyDatabase()

        ' Company name, address and CUIT are looked up from REGISTRO_CUIT on each print.
        oReporte.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        oReporte.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        oReporte.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        oReporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        ' The periods go to the report exactly as typed, whereas the grid query converts them with
        ' GetPeriodoYYYYMM.
        oReporte.SetParameterValue("PERIODO_DESDE", txtDesde.Text)
        oReporte.SetParameterValue("PERIODO_HASTA", txtHasta.Text)
        oReporte.SetParameterValue("LEGAJO", txtLegajo.Text)
        ' The shared viewer form receives this report and takes the form's title before it is
        ' shown.
        frmReportesViewer.crv.ReportSource = oReporte
        frmReportesViewer.Text = Me.Text

        frmReportesViewer.Show()

    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub
End Class
