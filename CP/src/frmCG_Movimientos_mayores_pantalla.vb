' Builds an account ledger view: the accounts checked in the caller's list view fill dg1, and
' entering a dg1 row loads that account's entries between PARAMETRO_DESDE and PARAMETRO_HASTA into
' dg2. For the chosen account, all earlier entries of the same REGISTRO_CUIT and fiscal year are
' summed into an opening balance, which is added as an undated first row. TOTALIZA then writes a
' running balance into each row and shows the final debit and credit totals. The caller must set
' lv and both dates before the form loads, since Load and every RowEnter read them.
Imports System.Data.SqlClient

Public Class frmCG_Movimientos_mayores_pantalla

    ''' <summary>
    ''' Supplied by the caller; only its checked items are read, and each must have a second column
    ''' holding the text that the account lookup resolves.
    ''' </summary>
    Public lv As ListView

    Public PARAMETRO_DESDE As DateTime
    Public PARAMETRO_HASTA As DateTime

    ''' <summary>
    ''' Replaced with a new table on every dg1 RowEnter; TOTALIZA works on whichever table was
    ''' loaded last.
    ''' </summary>
    Private dtMayor As DataTable
    ''' <summary>
    ''' Feeds dg2 only; each RowEnter points it at the new dtMayor.
    ''' </summary>
    Private bs As New BindingSource

    Private Sub frmMovimientos_mayores_pantalla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim dsMayor As New DataSetCG_Movimientos_mayores

        ' With no items checked, dg1 stays empty and RowEnter never loads a ledger.
        For i As Integer = 0 To lv.CheckedItems.Count - 1

            Dim lvi As ListViewItem = lv.CheckedItems(i)

            Dim tabla_cuentas As DataSetCG_Movimientos_mayores.TABLA_CUENTASRow = dsMayor.TABLA_CUENTAS.NewTABLA_CUENTASRow
            ' The second column's text is resolved to the account record, and that record then
            ' gives the code and description.
            tabla_cuentas.REGISTRO = GalteMex.oCG_TABLA_CUENTAS.REGISTRO(lvi.SubItems(1).Text)
            tabla_cuentas.CODIGO = GalteMex.oCG_TABLA_CUENTAS.SELECT_CODIGO(GalteMex.oCG_TABLA_CUENTAS.REGISTRO(lvi.SubItems(1).Text))
            tabla_cuentas.DESCRIPCION = GalteMex.oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(GalteMex.oCG_TABLA_CUENTAS.REGISTRO(lvi.SubItems(1).Text))
            dsMayor.TABLA_CUENTAS.AddTABLA_CUENTASRow(tabla_cuentas)

        Next

        ' This local BindingSource hides the field of the same name, so dg1 and dg2 are bound to
        ' separate sources.
        Dim bs As New BindingSource
        bs.DataSource = dsMayor.TABLA_CUENTAS
        bs.Sort = "CODIGO"

        dg1.AutoGenerateColumns = False
        dg1.DataSource = bs

    End Sub

    Private Sub frmCG_Movimientos_mayores_pantalla_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

    End Sub

    Private Sub dg1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.RowEnter

        ' A fresh table is needed because Fill would otherwise append rows and the SALDO_ACUMULADO
        ' column would be added twice.
        dtMayor = New DataTable

        Dim REGISTRO_CUENTA As Integer = CInt(dg1.Rows(e.RowIndex).Cells("dgcRegistro").Value)
        'SALDO INICIAL
        Dim saldo_inicial_debe As Decimal = 0
        Dim saldo_inicial_haber As Decimal = 0

        Using cn As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' Sums debit minus credit for every entry dated strictly before PARAMETRO_DESDE, so
            ' the opening balance excludes the first day of the range; ISNULL turns "no entries"
            ' into 0.
            Dim sql_buscar_saldo_inicial As String = "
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
            Using cm As New SqlCommand(sql_buscar_saldo_inicial, cn)

                cm.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@EJERCICIO", GalteMex.CG_Module1.CG_EJERCICIO)
                cm.Parameters.AddWithValue("@FECHA_DESDE", PARAMETRO_DESDE)
                cm.Parameters.AddWithValue("@REGISTRO_CUENTA", REGISTRO_CUENTA)
                Dim dr As SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    ' The net sign picks the side: a net of -150 gives debe 0 and haber 150, while
                    ' a net of exactly 0 leaves both at 0.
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

        'FINAL SALDO INICIAL

        Dim sql As String = "SELECT 
                           CG_ASIENTOS.NUMERO, 
                           CG_ASIENTOS.FECHA, 
                           CG_ASIENTOS.DESCRIPCION, 
                           CG_ASIENTOS_IMPUTACIONES.IMPORTE_DEBE, 
                           CG_ASIENTOS_IMPUTACIONES.IMPORTE_HABER 
                           FROM CG_ASIENTOS_IMPUTACIONES 
                           INNER JOIN CG_ASIENTOS ON CG_ASIENTOS.REGISTRO_CUIT = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT AND CG_ASIENTOS.EJERCICIO = CG_ASIENTOS_IMPUTACIONES.EJERCICIO AND CG_ASIENTOS.REGISTRO = CG_ASIENTOS_IMPUTACIONES.REGISTRO 
                           WHERE 
                           CG_ASIENTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND 
                           CG_ASIENTOS.EJERCICIO = @EJERCICIO AND 
                           CG_ASIENTOS.FECHA >= @FECHA_DESDE AND 
                           CG_ASIENTOS.FECHA <= @FECHA_HASTA AND 
                           CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUENTA = @REGISTRO_CUENTA
                           ORDER BY FECHA, NUMERO"

        ' Both date bounds are inclusive, so together with the opening query every entry of the
        ' fiscal year is counted once.
        Using da As New SqlDataAdapter(sql, GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@EJERCICIO", GalteMex.CG_Module1.CG_EJERCICIO)
            da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", PARAMETRO_DESDE)
            da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", PARAMETRO_HASTA)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUENTA", REGISTRO_CUENTA)
            da.Fill(dtMayor)

            'SALDO ACUMULADO
            dtMayor.Columns.Add("SALDO_ACUMULADO", GetType(System.Decimal))
            'FINAL SALDO ACUMULADO

            'SALDO INICIAL
            Dim dr_saldo_inicial As DataRow

            ' NUMERO 0 with a null FECHA makes this row sort first under "FECHA, NUMERO", since
            ' DBNull sorts before any date in ascending order.
            dr_saldo_inicial = dtMayor.NewRow
            dr_saldo_inicial("NUMERO") = 0
            dr_saldo_inicial("FECHA") = DBNull.Value
            dr_saldo_inicial("DESCRIPCION") = "SALDO INICIAL"
            dr_saldo_inicial("IMPORTE_DEBE") = saldo_inicial_debe
            dr_saldo_inicial("IMPORTE_HABER") = saldo_inicial_haber
            ' Placeholder only; TOTALIZA overwrites it with the opening balance.
            dr_saldo_inicial("SALDO_ACUMULADO") = 0

            dtMayor.Rows.Add(dr_saldo_inicial)
            'FINAL SALDO INICIAL

            bs.DataSource = dtMayor
            ' Sorting by date and then number makes the grid order match the order TOTALIZA uses,
            ' so the running balance reads correctly down the rows.
            bs.Sort = "FECHA, NUMERO"

            dg2.AutoGenerateColumns = False
            dg2.DataSource = bs

            TOTALIZA()

        End Using

    End Sub

    Private Sub TOTALIZA()

        Dim acumulado_final_debe As Decimal = 0
        Dim acumulado_final_haber As Decimal = 0
        ' "1=1" matches every row. The returned rows belong to dtMayor itself, so writing
        ' SALDO_ACUMULADO below updates the bound grid.
        Dim dr_select() As DataRow = dtMayor.Select("1=1", "FECHA, NUMERO")


        For x As Integer = 0 To dr_select.Count - 1

            acumulado_final_debe = acumulado_final_debe + CDec(dr_select(x).Item("IMPORTE_DEBE"))
            acumulado_final_haber = acumulado_final_haber + CDec(dr_select(x).Item("IMPORTE_HABER"))

            ' Running balance after this row. With an opening debe of 100 and a later entry with
            ' haber 30, the two rows show 100 and 70.
            dr_select(x).Item("SALDO_ACUMULADO") = acumulado_final_debe - acumulado_final_haber

        Next

        ' The totals include the opening row. For example, 1234.5 is shown as 1,234.50, using the
        ' culture's separators.
        txtSaldo_final_debe.Text = Format(acumulado_final_debe, "###,###,##0.00")
        txtSaldo_final_haber.Text = Format(acumulado_final_haber, "###,###,##0.00")

    End Sub

End Class
