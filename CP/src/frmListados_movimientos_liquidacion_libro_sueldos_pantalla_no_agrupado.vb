' Shows the receipts of one settlement (year, month and number) for the current REGISTRO_CUIT in
' dg1, and the concept lines of the selected receipt in dg2 with totals per category. The caller
' must set PARAMETRO_ANIO, PARAMETRO_MES and PARAMETRO_LIQUIDACION before the form loads. Load
' reads them once to fill dg1. Each later change of the current cell in dg1 reads them again,
' together with that row's dgcLegajo value, to query the concepts, build a sorted table for dg2
' and recompute the six total boxes.
Imports GalteMex

Public Class frmListados_movimientos_liquidacion_libro_sueldos_pantalla_no_agrupado

    ''' <summary>
    ''' Settlement key shared by both queries. Assign it before showing the form, since Load uses it
    ''' straight away.
    ''' </summary>
    Public PARAMETRO_ANIO As Short
    Public PARAMETRO_MES As Short
    Public PARAMETRO_LIQUIDACION As Short

    ''' <summary>
    ''' Fills the receipt grid once, with no error handling, so a failed connection or query raises
    ''' out of the Load event.
    ''' </summary>
    Private Sub frmListadosMovimientosMensualesLibroSueldos_pantalla_noagrupado_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim TABLA As New DataTable
        ' Turning off column generation keeps only the columns already defined on dg1, so the
        ' extra columns from SELECT * stay hidden.
        dg1.AutoGenerateColumns = False
        dg1.DataSource = Nothing
        Using miconexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            miconexion.Open()

            ' Both joined tables are read with *, so the settlement's own DESCRIPCION also gets
            ' the separate name DESCRIPCION_LIQUIDACION. The EXISTS clause drops receipts that
            ' have no concept with TIPO up to 7, which are the same concepts dg2 later shows. Rows
            ' come sorted by NOMBRE.
            Dim SQL As String = "SELECT *, SJ_LIQUIDACIONES.DESCRIPCION " & _
                                "AS DESCRIPCION_LIQUIDACION " & _
                                "FROM SJ_LIQUIDACIONES_RECIBOS " & _
                                "INNER JOIN SJ_LIQUIDACIONES " & _
                                "ON SJ_LIQUIDACIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT " & _
                                "AND SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO " & _
                                "AND SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS.MES " & _
                                "AND SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " & _
                                "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT " & _
                                "AND SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO " & _
                                "AND SJ_LIQUIDACIONES_RECIBOS.MES = @MES " & _
                                "AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION " & _
                                "AND EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT " & _
                                "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO " & _
                                "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES " & _
                                "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " & _
                                "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO " & _
                                "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7) " & _
                                "ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE"

            Using adaptador As New SqlClient.SqlDataAdapter(SQL, miconexion)
                adaptador.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                adaptador.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
                adaptador.SelectCommand.Parameters.AddWithValue("@MES", PARAMETRO_MES)
                adaptador.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", PARAMETRO_LIQUIDACION)
                ' Fill opens nothing new here, because the connection is already open. Binding
                ' happens inside the Using blocks, but the DataTable keeps its rows after the
                ' connection closes.
                adaptador.Fill(TABLA)
                dg1.DataSource = TABLA
            End Using
        End Using
        ' Counts the rows in TABLA, which holds exactly what dg1 displays. With no matching
        ' receipts it reads REGISTROS: 0.
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & TABLA.Rows.Count.ToString
    End Sub

    Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the concept grid and the totals for whichever dg1 row is current. It also runs
    ''' while dg1 is being bound, so it must cope with no current row.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged(sender As Object, e As System.EventArgs) Handles dg1.CurrentCellChanged
        dg2.AutoGenerateColumns = False
        dg2.DataSource = Nothing

        ' The boxes are cleared first so that, when no row is current, they stay blank rather than
        ' showing the previous receipt's figures.
        txtTotal_remunerativo.Text = ""
        txtTotal_sac.Text = ""
        txtTotal_noremunerativo.Text = ""
        txtTotal_asignacionfamiliar.Text = ""
        txtTotal_retencion.Text = ""
        txtTotal_neto.Text = ""

        If Not IsNothing(dg1.CurrentRow) Then
            Dim SQL As String = "SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND TIPO <= 7"

            Dim TABLA As New DataTable

            Me.Cursor = Windows.Forms.Cursors.WaitCursor
            ' Query errors are only shown in a message. TABLA then stays empty, the grid ends up
            ' with no rows and every total shows 0.00.
            Try
                Using miconexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    miconexion.Open()
                    Using adaptador As New SqlClient.SqlDataAdapter(SQL, miconexion)
                        adaptador.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        adaptador.SelectCommand.Parameters.AddWithValue("@LEGAJO", dg1.CurrentRow.Cells("dgcLegajo").Value)
                        adaptador.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
                        adaptador.SelectCommand.Parameters.AddWithValue("@MES", PARAMETRO_MES)
                        adaptador.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", PARAMETRO_LIQUIDACION)
                        adaptador.Fill(TABLA)
                    End Using
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' The cursor is restored after the Try rather than inside it, so it returns to normal
            ' on both success and error.
            Me.Cursor = Windows.Forms.Cursors.Default

            ' Type 2 amounts are kept positive in their own accumulator and subtracted later.
            ' Types 4 and 5 are summed separately but shown together.
            Dim TOTAL_remunerativo As Decimal = 0
            Dim TOTAL_noremunerativo_remunerativo As Decimal = 0
            Dim TOTAL_noremunerativo_noremunerativo As Decimal = 0
            Dim TOTAL_noremunerativo_otros As Decimal = 0
            Dim TOTAL_noremunerativo_sac As Decimal = 0
            Dim TOTAL_asignacionfamiliar As Decimal = 0
            Dim TOTAL_retencion As Decimal = 0

            Dim TABLA_CONCEPTOS As New DataTable

            TABLA_CONCEPTOS.Columns.Add("ORDEN", GetType(Integer))
            TABLA_CONCEPTOS.Columns.Add("CODIGO", GetType(Integer))
            TABLA_CONCEPTOS.Columns.Add("DESCRIPCION", GetType(String))
            TABLA_CONCEPTOS.Columns.Add("CANTIDAD", GetType(Decimal))
            TABLA_CONCEPTOS.Columns.Add("UNITARIO", GetType(Decimal))
            TABLA_CONCEPTOS.Columns.Add("REMUNERATIVO", GetType(Decimal))
            TABLA_CONCEPTOS.Columns.Add("SAC", GetType(Decimal))
            TABLA_CONCEPTOS.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
            TABLA_CONCEPTOS.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
            TABLA_CONCEPTOS.Columns.Add("RETENCION", GetType(Decimal))
            TABLA_CONCEPTOS.Columns.Add("CONTRIBUCION", GetType(Decimal))
            TABLA_CONCEPTOS.Columns.Add("PROVISION_SAC", GetType(Decimal))

            For Each fila As DataRow In TABLA.Rows
                Dim nueva_fila As DataRow = TABLA_CONCEPTOS.NewRow
                nueva_fila("codigo") = fila("codigo")
                nueva_fila("descripcion") = fila("descripcion")
                ' The quantity column holds either the quantity or the percentage, depending on
                ' the row's print flag. The unit price is filled only when print_precio is set and
                ' otherwise stays DBNull.
                If fila("print_cantidad") Then
                    nueva_fila("cantidad") = fila("cantidad")
                Else
                    nueva_fila("cantidad") = fila("porcentaje")
                End If
                If fila("print_precio") Then
                    nueva_fila("unitario") = fila("precio")
                End If
                ' Default sort key is 10000000 times the type plus the code. Types 3 to 7 override
                ' it one block lower, so type 5 with code 15 becomes 40000015, not 50000015. A
                ' type outside 1 to 7 keeps the default key and gets no amount column.
                nueva_fila("orden") = 10000000 * CInt(fila("tipo")) + CLng(fila("codigo"))
                Select Case CUShort(fila("tipo"))
                    Case 1 'haberes remunerativos
                        nueva_fila("remunerativo") = fila("monto")
                        TOTAL_remunerativo += CDec(fila("monto"))
                    ' Discounts are displayed as negative in the remunerative column, so the sum
                    ' of that column matches the remunerative total below.
                    Case 2 'descuentos remunerativos
                        nueva_fila("remunerativo") = -CDec(fila("monto"))
                        TOTAL_noremunerativo_remunerativo += CDec(fila("monto"))
                    Case 3 'sac
                        nueva_fila("orden") = 20000000 + CLng(fila("codigo"))
                        nueva_fila("sac") = fila("monto")
                        TOTAL_noremunerativo_sac += CDec(fila("monto"))
                    Case 4 'noremunerativo
                        nueva_fila("orden") = 30000000 + CLng(fila("codigo"))
                        nueva_fila("no_remunerativo") = fila("monto")
                        TOTAL_noremunerativo_noremunerativo += CDec(fila("monto"))
                    ' Types 4 and 5 share the no_remunerativo display column, and their order
                    ' blocks keep them apart.
                    Case 5 'otros
                        nueva_fila("orden") = 40000000 + CLng(fila("codigo"))
                        nueva_fila("no_remunerativo") = fila("monto")
                        TOTAL_noremunerativo_otros += CDec(fila("monto"))
                    Case 6 'asignacion_familiar
                        nueva_fila("orden") = 50000000 + CLng(fila("codigo"))
                        nueva_fila("asignacion_familiar") = fila("monto")
                        TOTAL_asignacionfamiliar += CDec(fila("monto"))
                    Case 7 'retencion
                        nueva_fila("orden") = 60000000 + CLng(fila("codigo"))
                        nueva_fila("retencion") = fila("monto")
                        TOTAL_retencion += CDec(fila("monto"))
                End Select
                TABLA_CONCEPTOS.Rows.Add(nueva_fila)
            Next

            Dim BINDING_CONCEPTOS As New BindingSource
            BINDING_CONCEPTOS.DataSource = TABLA_CONCEPTOS
            dg2.AutoGenerateColumns = False
            dg2.DataSource = BINDING_CONCEPTOS
            ' The sort is applied after binding, ascending on ORDEN, so dg2 groups rows by
            ' category and then by code, whatever order the query returned.
            BINDING_CONCEPTOS.Sort = "ORDEN"

            ' Net remunerative amount: for example, 1000 in earnings minus 100 in discounts shows
            ' 900.00. The pattern adds group separators and always two decimals, so zero shows
            ' 0.00.
            txtTotal_remunerativo.Text = Format(TOTAL_remunerativo - TOTAL_noremunerativo_remunerativo, "#,###,##0.00")
            txtTotal_sac.Text = Format(TOTAL_noremunerativo_sac, "#,###,##0.00")
            txtTotal_noremunerativo.Text = Format(TOTAL_noremunerativo_noremunerativo + TOTAL_noremunerativo_otros, "#,###,##0.00")
            txtTotal_asignacionfamiliar.Text = Format(TOTAL_asignacionfamiliar, "#,###,##0.00")
            txtTotal_retencion.Text = Format(TOTAL_retencion, "#,###,##0.00")
            ' Net equals remunerative minus discounts, plus SAC, plus no-remunerative, plus other,
            ' plus family allowance, minus retention. For example, 1000 - 100 + 50 + 200 + 0 + 30
            ' - 150 gives 1,030.00.
            txtTotal_neto.Text = Format(TOTAL_remunerativo - TOTAL_noremunerativo_remunerativo + TOTAL_noremunerativo_sac + TOTAL_noremunerativo_noremunerativo + TOTAL_noremunerativo_otros + TOTAL_asignacionfamiliar - TOTAL_retencion, "#,###,##0.00")
        End If
    End Sub

End Class
