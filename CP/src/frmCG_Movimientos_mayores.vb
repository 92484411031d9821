' Lets the user pick imputable ledger accounts and a date range, then shows their ledgers on
' screen or builds them into a Crystal report. On load the account list is filled with every item
' checked, and the date boxes take the fiscal year's bounds; the date pickers only copy a chosen
' date into those boxes. Both output buttons validate the two dates first. The print path runs two
' queries for each checked account, an opening balance before the start date and the movements
' inside the range, and gathers everything in one typed MAYOR table with a running balance per
' account before handing it to the report.
Imports GalteMex.CG_Module1
Imports GalteMex.Module1
Imports Melrilia_Logger.Module1
Imports System.Data.SqlClient
Imports GalteMex
Imports Sylania_Mensajes_Pantalla.Module1
Imports CrystalDecisions.CrystalReports.Engine
Imports CP.frmReportesViewer

''' <summary>
''' The ListView lv is the shared state: its checked items decide which accounts are output, and its
''' SubItems(1) must hold the account code that the print step turns back into an account record.
''' </summary>
Public Class frmCG_Movimientos_mayores


    ''' <summary>
    ''' Opens maximized; the data setup waits for the Load event.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        Me.WindowState = FormWindowState.Maximized

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    ''' <summary>
    ''' Fills the account list and seeds the date range; it runs before the user can press any
    ''' button, so lv is populated before either output path reads it.
    ''' </summary>
    Private Sub frmCG_Movimientos_mayores_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim strSQL As String
        strSQL = "
      SELECT * 
      FROM CG_TABLA_CUENTAS 
      WHERE 
      REGISTRO_CUIT = @REGISTRO_CUIT AND 
      EJERCICIO = @EJERCICIO AND 
      IMPUTABLE = 1 
      ORDER BY CODIGO"

        ' The query is limited to the current company and fiscal year and to imputable accounts,
        ' so only accounts that can carry entries are offered.
        Using da As New SqlDataAdapter(strSQL, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)

            Dim dt As New DataTable
            da.Fill(dt)

            For renglon As Integer = 0 To dt.Rows.Count - 1
                ' The first column stays empty and carries the check box, the code goes to
                ' SubItems(1) and the description to SubItems(2); the print step depends on this
                ' order.
                Dim lvi As ListViewItem = lv.Items.Add("")
                lvi.SubItems.Add(dt.Rows(renglon)("CODIGO").ToString())
                lvi.SubItems.Add(dt.Rows(renglon)("DESCRIPCION").ToString())
                lvi.Checked = True
            Next
        End Using

        ' Dates are written as dd/MM/yyyy, the same format the pickers write, and are later read
        ' back with DateTime.TryParse.
        txtFecha_desde.Text = Format(oCG_EJERCICIOS.SELECT_FECHA_DESDE(), "dd/MM/yyyy")
        txtFecha_hasta.Text = Format(oCG_EJERCICIOS.SELECT_FECHA_HASTA(), "dd/MM/yyyy")

    End Sub

    ''' <summary>
    ''' Shows the ledger in a separate modal form instead of a report.
    ''' </summary>
    Private Sub PantallaToolStripButton_Click(sender As Object, e As EventArgs) Handles PantallaToolStripButton.Click
        Dim fecha_desde As DateTime
        If Not DateTime.TryParse(txtFecha_desde.Text, fecha_desde) Then
            MostrarError("Fecha inválida.", "MOVIMIENTOS > MAYORES > Pantalla", "", Nothing)
            txtFecha_desde.Focus()
            Exit Sub
        End If

        Dim fecha_hasta As DateTime
        If Not DateTime.TryParse(txtFecha_hasta.Text, fecha_hasta) Then
            MostrarError("Fecha inválida.", "MOVIMIENTOS > MAYORES > Pantalla", "", Nothing)
            txtFecha_hasta.Focus()
            Exit Sub
        End If

        ' The screen form receives the same ListView object, so it sees the current check state;
        ' it is disposed after closing, so the next click gets a fresh default instance.
        With frmCG_Movimientos_mayores_pantalla
            .lv = Me.lv
            .PARAMETRO_DESDE = DateTime.Parse(txtFecha_desde.Text)
            .PARAMETRO_HASTA = DateTime.Parse(txtFecha_hasta.Text)
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub TodoToolStripButton1_Click(sender As Object, e As EventArgs) Handles TodoToolStripButton1.Click
        For Each i As ListViewItem In lv.Items
            i.Checked = True
        Next i
    End Sub

    Private Sub NingunoToolStripButton1_Click(sender As Object, e As EventArgs) Handles NingunoToolStripButton1.Click
        For Each i As ListViewItem In lv.Items
            i.Checked = False
        Next i
    End Sub

    ''' <summary>
    ''' Only CloseUp is handled, so closing the picker's drop-down overwrites whatever was typed in
    ''' the box.
    ''' </summary>
    Private Sub dtpHasta_CloseUp(sender As Object, e As EventArgs) Handles dtpHasta.CloseUp
        txtFecha_hasta.Text = Format(dtpHasta.Value, "dd/MM/yyyy")
    End Sub

    Private Sub dtpDesde_CloseUp(sender As Object, e As EventArgs) Handles dtpDesde.CloseUp
        txtFecha_desde.Text = Format(dtpDesde.Value, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' Builds one report holding every checked account: for each, an opening-balance row followed
    ''' by its movements, each row carrying a cumulative balance.
    ''' </summary>
    Private Sub ImprimirToolStripButton1_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripButton1.Click
        Dim fecha_desde As DateTime
        If Not DateTime.TryParse(txtFecha_desde.Text, fecha_desde) Then
            MostrarError("Fecha inválida.", "MOVIMIENTOS > MAYORES > Pantalla", "", Nothing)
            txtFecha_desde.Focus()
            Exit Sub
        End If

        Dim fecha_hasta As DateTime
        If Not DateTime.TryParse(txtFecha_hasta.Text, fecha_hasta) Then
            MostrarError("Fecha inválida.", "MOVIMIENTOS > MAYORES > Pantalla", "", Nothing)
            txtFecha_hasta.Focus()
            Exit Sub
        End If

        Dim ds As New DataSetCG_Movimientos_mayores
        ' Accounts are processed in list order, one connection and one adapter per account.
        For i As Integer = 0 To lv.CheckedItems.Count - 1
            ' The code in SubItems(1) is turned back into the account's record key, which is what
            ' the imputation rows store.
            Dim registro_cuenta As Integer = oCG_TABLA_CUENTAS.REGISTRO(lv.CheckedItems(i).SubItems(1).Text)
            Dim saldo_inicial_debe As Decimal
            saldo_inicial_debe = 0
            Dim saldo_inicial_haber As Decimal
            saldo_inicial_haber = 0
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Dim strSQL As String
                ' Opening balance is the net debit minus credit of every entry in this fiscal year
                ' dated before the start date; ISNULL turns an account with no such entries into
                ' 0.
                strSQL = "
                                       SELECT 
                                       ISNULL(SUM(IMPORTE_DEBE - IMPORTE_HABER), 0) AS SALDO_INICIAL 
                                       FROM CG_ASIENTOS_IMPUTACIONES 
                                       INNER JOIN CG_ASIENTOS ON CG_ASIENTOS.REGISTRO_CUIT = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT AND CG_ASIENTOS.EJERCICIO = CG_ASIENTOS_IMPUTACIONES.EJERCICIO AND CG_ASIENTOS.REGISTRO = CG_ASIENTOS_IMPUTACIONES.REGISTRO 
                                       WHERE 
                                       CG_ASIENTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND 
                                       CG_ASIENTOS.EJERCICIO = @EJERCICIO AND 
                                       CG_ASIENTOS.FECHA < @FECHA_DESDE AND 
                                       CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUENTA = @REGISTRO_CUENTA
                                       "
                Using cm As New SqlClient.SqlCommand(strSQL, cn)
                    cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cm.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                    cm.Parameters.AddWithValue("@FECHA_DESDE", fecha_desde)
                    cm.Parameters.AddWithValue("@REGISTRO_CUENTA", registro_cuenta)
                    Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                    If dr.Read Then
                        ' A positive net goes to the debit column; zero or a negative net goes to
                        ' credit as a positive amount. For example a net of -150 gives debe 0 and
                        ' haber 150, and a net of 0 leaves both at 0.
                        If CDec(dr.Item("SALDO_INICIAL")) > 0 Then
                            saldo_inicial_debe = CDec(dr.Item("SALDO_INICIAL"))
                        Else
                            saldo_inicial_haber = -CDec(dr.Item("SALDO_INICIAL"))
                        End If
                    Else
                        saldo_inicial_debe = 0
                        saldo_inicial_haber = 0
                    End If
                End Using
            End Using
            'Buscamos los movimientos
            Dim strSQL1 As String
            ' Movements include both boundary dates, take the account code through the join, and
            ' are ordered by date and entry number.
            strSQL1 = "SELECT 
                           CG_ASIENTOS.NUMERO, 
                           CG_ASIENTOS.FECHA, 
                           CG_ASIENTOS.DESCRIPCION, 
                           CG_ASIENTOS_IMPUTACIONES.RENGLON, 
                           CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUENTA, 
                           CG_TABLA_CUENTAS.CODIGO AS CODIGO_CUENTA, 
                           CG_ASIENTOS_IMPUTACIONES.IMPORTE_DEBE, 
                           CG_ASIENTOS_IMPUTACIONES.IMPORTE_HABER, 
                           CG_ASIENTOS_IMPUTACIONES.DESCRIPCION AS DESCRIPCION_PARTIDA 
                           FROM CG_ASIENTOS_IMPUTACIONES 
                           INNER JOIN CG_ASIENTOS ON CG_ASIENTOS.REGISTRO_CUIT = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT AND CG_ASIENTOS.EJERCICIO = CG_ASIENTOS_IMPUTACIONES.EJERCICIO AND CG_ASIENTOS.REGISTRO = CG_ASIENTOS_IMPUTACIONES.REGISTRO 
                           LEFT JOIN CG_TABLA_CUENTAS ON CG_TABLA_CUENTAS.REGISTRO_CUIT = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT AND CG_TABLA_CUENTAS.EJERCICIO = CG_ASIENTOS_IMPUTACIONES.EJERCICIO AND CG_TABLA_CUENTAS.REGISTRO = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUENTA 
                           WHERE 
                           CG_ASIENTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND 
                           CG_ASIENTOS.EJERCICIO = @EJERCICIO AND 
                           CG_ASIENTOS.FECHA >= @FECHA_DESDE AND 
                           CG_ASIENTOS.FECHA <= @FECHA_HASTA AND 
                           CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUENTA = @REGISTRO_CUENTA
                           ORDER BY CG_ASIENTOS.FECHA, CG_ASIENTOS.NUMERO"

            Using da As New SqlDataAdapter(strSQL1, CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", fecha_desde)
                da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", fecha_hasta)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUENTA", registro_cuenta)
                ' Fill appends, so MAYOR keeps the rows of every account processed so far in this
                ' click.
                da.Fill(ds.MAYOR)

                'Insertamos la primera fila para el saldo inicial
                Dim dr1 As DataSetCG_Movimientos_mayores.MAYORRow
                ' The opening row uses NUMERO 0 and the start date, so sorting by FECHA, NUMERO
                ' puts it before any movement dated the same day that has a positive number.
                dr1 = ds.MAYOR.NewMAYORRow
                dr1.REGISTRO_CUENTA = registro_cuenta
                dr1.NUMERO = 0
                dr1.FECHA = DateTime.Parse(txtFecha_desde.Text)
                dr1.RENGLON = 0
                dr1.CODIGO_CUENTA = oCG_TABLA_CUENTAS.SELECT_CODIGO(registro_cuenta)
                dr1.DESCRIPCION_CUENTA = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(registro_cuenta)
                dr1.DESCRIPCION = "SALDO INICIAL"
                dr1.IMPORTE_DEBE = saldo_inicial_debe
                dr1.IMPORTE_HABER = saldo_inicial_haber
                ' SALDO is only a placeholder here; the loop below overwrites it.
                dr1.SALDO = 0
                ds.MAYOR.AddMAYORRow(dr1)
                'Actualizamos el saldo acumulado
                Dim total_debe As Decimal
                total_debe = 0
                Dim total_haber As Decimal
                total_haber = 0
                ' The filter keeps the running balance to this account, since MAYOR also holds
                ' earlier accounts; Select returns the table's own rows, so writing SALDO updates
                ' MAYOR itself.
                Dim rows() As DataRow = ds.MAYOR.Select("REGISTRO_CUENTA = " & registro_cuenta, "FECHA, NUMERO")
                For j As Integer = 0 To rows.Count - 1
                    total_debe = total_debe + CDec(rows(j).Item("IMPORTE_DEBE"))
                    total_haber = total_haber + CDec(rows(j).Item("IMPORTE_HABER"))
                    ' Running balance is cumulative debe minus haber: an opening debe of 100, then
                    ' a movement debe 50, then one with haber 30 give SALDO 100, 150 and 120.
                    rows(j).Item("SALDO") = total_debe - total_haber
                Next j
            End Using
        Next i

        Dim rpt As New rpCG_Listados_movimientos_mayores
        ' The report reads the MAYOR table; its header parameters come from the date boxes and the
        ' current company's record.
        rpt.Database.Tables("MAYOR").SetDataSource(ds.MAYOR)
        rpt.VerifyDatabase()
        rpt.SetParameterValue("FECHA_DESDE", DateTime.Parse(txtFecha_desde.Text))
        rpt.SetParameterValue("FECHA_HASTA", DateTime.Parse(txtFecha_hasta.Text))
        rpt.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        rpt.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rpt.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        rpt.SetParameterValue("ACTIVIDAD_EMPRESA", oTABLA_CUIT.SELECT_ACTIVIDAD(REGISTRO_CUIT))

        ' The viewer is modal; once it closes, the viewer and the report are released.
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.crv.ReportSource = rpt
        frmReportesViewer.ShowDialog()
        frmReportesViewer.Dispose()
        rpt.Close()
        rpt.Dispose()

        ' Puts the cursor back to default after the report is done.
        Me.Cursor = Cursors.Default


    End Sub


    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape closes the form, the same as the exit button.
    ''' </summary>
    Private Sub frmCG_Movimientos_mayores_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

End Class
