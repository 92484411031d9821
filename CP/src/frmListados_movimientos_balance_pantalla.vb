''' <summary>
''' Shows a balance listing in a grid with a totals row added at the end. On load it copies the
''' caller's dataset, sums the level-0 rows of that copy into a new TOTALES row, and binds the copy
''' through a sorted, filtered BindingSource. The three public fields must be set before the form
''' loads, because the load handler reads all of them. Pressing Escape closes the form.
''' </summary>
Public Class frmListados_movimientos_balance_pantalla
    Public PARAMETRO_INCLUIR_CUENTAS_SIN_MOVIMIENTOS As Boolean
    Public PARAMETRO_NIVEL As Byte
    Public PARAMETRO_DATASET_BALANCE As DataSetCG_Listados_movimientos_balance
    Private Sub frmListados_movimientos_costos_bidimensional_pantalla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ds As DataSetCG_Listados_movimientos_balance
        Dim IMPORTE_DEBE_TOTAL As Decimal = 0
        Dim IMPORTE_HABER_TOTAL As Decimal = 0
        Dim SALDO_DEUDOR_TOTAL As Decimal = 0
        Dim SALDO_ACREEDOR_TOTAL As Decimal = 0
        Dim ACTIVO_TOTAL As Decimal = 0
        Dim PASIVO_TOTAL As Decimal = 0
        Dim INGRESO_TOTAL As Decimal = 0
        Dim EGRESO_TOTAL As Decimal = 0
        Dim PATRIMONIO_TOTAL As Decimal = 0
        Dim RS As DataSetCG_Listados_movimientos_balance.BALANCERow
        Dim BS As BindingSource

        'Graba los totales 
        ds = PARAMETRO_DATASET_BALANCE.Copy
        ' Working on a copy leaves the caller's dataset without the totals row. Only NIVEL = 0
        ' rows are summed; if there are none, every total stays 0 and the row is still added.
        For Each RB As DataSetCG_Listados_movimientos_balance.BALANCERow In ds.BALANCE.Select("NIVEL = 0")
            IMPORTE_DEBE_TOTAL += RB.IMPORTE_DEBE
            IMPORTE_HABER_TOTAL += RB.IMPORTE_HABER
            SALDO_DEUDOR_TOTAL += RB.SALDO_DEUDOR
            SALDO_ACREEDOR_TOTAL += RB.SALDO_ACREEDOR
            ACTIVO_TOTAL += RB.ACTIVO
            PASIVO_TOTAL += RB.PASIVO
            INGRESO_TOTAL += RB.INGRESO
            EGRESO_TOTAL += RB.EGRESO
            PATRIMONIO_TOTAL += RB.PATRIMONIO
        Next
        RS = ds.BALANCE.NewBALANCERow
        RS.CODIGO = ""
        RS.DESCRIPCION = "TOTALES"
        RS.IMPORTE_DEBE = IMPORTE_DEBE_TOTAL
        RS.IMPORTE_HABER = IMPORTE_HABER_TOTAL
        RS.SALDO_DEUDOR = SALDO_DEUDOR_TOTAL
        RS.SALDO_ACREEDOR = SALDO_ACREEDOR_TOTAL
        RS.ACTIVO = ACTIVO_TOTAL
        RS.PASIVO = PASIVO_TOTAL
        RS.INGRESO = INGRESO_TOTAL
        RS.EGRESO = EGRESO_TOTAL
        RS.PATRIMONIO = PATRIMONIO_TOTAL
        ' A nonzero count keeps the totals row visible when the filter below drops accounts with
        ' zero entries.
        RS.CANTIDAD_ASIENTOS = 1
        ' This key sorts after typical account keys, so the totals row ends up last, where the
        ' grid styling below expects it.
        RS.CLAVE_SORT = "ZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZ"
        ds.BALANCE.AddBALANCERow(RS)

        BS = New BindingSource()
        BS.DataSource = ds.BALANCE
        BS.Sort = "CLAVE_SORT"
        ' For example, PARAMETRO_NIVEL = 2 with empty accounts excluded gives "NIVEL <= 2 AND
        ' CANTIDAD_ASIENTOS <> 0".
        BS.Filter = "NIVEL <= " & PARAMETRO_NIVEL
        If PARAMETRO_INCLUIR_CUENTAS_SIN_MOVIMIENTOS = False Then
            BS.Filter = BS.Filter & " AND CANTIDAD_ASIENTOS <> 0"
        End If

        dg1.AutoGenerateColumns = False
        dg1.DataSource = BS
        ' The last visible row is assumed to be the totals row because of the sort key.
        If dg1.Rows.Count > 0 Then
            dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.BackColor = GalteMex.Module1.CONST_COLOR_BACKCOLOR_TOTAL
            dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.ForeColor = GalteMex.Module1.CONST_COLOR_FORECOLOR_TOTAL
        End If

    End Sub

    Private Sub frmListados_movimientos_balance_pantalla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
