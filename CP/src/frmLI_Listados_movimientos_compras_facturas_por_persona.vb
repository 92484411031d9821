' A form that summarizes purchase-invoice movements per person from a caller-supplied query. On
' load, it runs one aggregate query for each checked item in lvPorPersona and adds a PERSONAS row
' holding that person's sums. It then appends a TOTAL row and binds the table to dg1. Entering a
' person row in dg1 loads that person's individual records into dg2, while the TOTAL row clears
' dg2. The caller must set PARAMETRO_SQL and lvPorPersona before the form loads, because Load
' reads both.
Imports GalteMex

Public Class frmLI_Listados_movimientos_compras_facturas_por_persona
    ''' <summary>
    ''' A SELECT wrapped as derived table T in both queries, so it must expose TIPO_DOCUMENTO,
    ''' NUMERO_DOCUMENTO, the IMPORTE_ columns, FECHA_CONTABLE, TIPO_COMPROBANTE, NUMERO1 and
    ''' NUMERO2.
    ''' </summary>
    Public PARAMETRO_SQL As String
    ''' <summary>
    ''' Only checked items are read: subitem 1 is the name, subitem 2 the document type and subitem
    ''' 4 the document number.
    ''' </summary>
    Public lvPorPersona As ListView

    Private Sub frmListados_movimientos_compras_facturas_por_persona_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim t As New DataSetListados_movimientos_compras_facturas_por_persona
        Dim o_r4 As DataSetListados_movimientos_compras_facturas_por_persona.PERSONASRow

        For l As Integer = 0 To Me.lvPorPersona.CheckedIndices.Count - 1
            Dim TABLA As New DataTable
            Dim o_r2 As DataRow

            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                ' An aggregate with no GROUP BY returns exactly one row even when nothing matches,
                ' so Rows(0) below always exists; with no match, COUNT is 0 and every SUM is NULL.
                Dim select_sql As String = "SELECT COUNT(*) AS CANTIDAD_REGISTROS, SUM(IMPORTE_GRAVADO) AS SUM_GRAVADO, SUM(IMPORTE_IVA) AS SUM_IVA, SUM(IMPORTE_EXENTO) AS SUM_EXENTO, SUM(IMPORTE_NO_GRAVADO) AS SUM_NO_GRAVADO, SUM(IMPORTE_PERCEPCION_IVA) AS SUM_PERCEPCION_IVA, SUM(IMPORTE_PERCEPCION_IIBB) AS SUM_PERCEPCION_IIBB, SUM(IMPORTE_PERCEPCION_MUNICIPAL) AS SUM_PERCEPCION_MUNICIPAL, SUM(IMPORTE_PERCEPCION_NACIONAL) AS SUM_PERCEPCION_NACIONAL, SUM(IMPORTE_IMPUESTOS_INTERNOS) AS SUM_IMPUESTO_INTERNO, SUM(IMPORTE_PAGO_A_CUENTA_IVA) AS SUM_PAGO_A_CUENTA_IVA, SUM(IMPORTE_OTROS_TRIBUTOS) AS SUM_OTROS_TRIBUTOS, SUM(IMPORTE_TOTAL) AS SUM_TOTAL FROM (" & Me.PARAMETRO_SQL & ") AS T " & _
                        "WHERE TIPO_DOCUMENTO = @TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO"
                Using select_dap As New SqlClient.SqlDataAdapter(select_sql, cn)
                    select_dap.SelectCommand.Parameters.AddWithValue("@TIPO_DOCUMENTO", Me.lvPorPersona.CheckedItems(l).SubItems(2).Text)
                    select_dap.SelectCommand.Parameters.AddWithValue("@NUMERO_DOCUMENTO", Me.lvPorPersona.CheckedItems(l).SubItems(4).Text)
                    select_dap.Fill(TABLA)
                    o_r2 = TABLA.Rows(0)
                End Using
            End Using

            Dim o_r1 As DataSetListados_movimientos_compras_facturas_por_persona.PERSONASRow = t.PERSONAS.NewPERSONASRow
            o_r1.NOMBRE = Me.lvPorPersona.CheckedItems(l).SubItems(1).Text
            ' Byte.Parse throws unless the subitem text is an integer from 0 to 255.
            o_r1.TIPO_DOCUMENTO = Byte.Parse(Me.lvPorPersona.CheckedItems(l).SubItems(2).Text)
            o_r1.DESCRIPCION_TIPO_DOCUMENTO = oLI_TIPOS_DOCUMENTO.SELECT_DESCRIPCION(CShort(Me.lvPorPersona.CheckedItems(l).SubItems(2).Text))
            o_r1.NUMERO_DOCUMENTO = Me.lvPorPersona.CheckedItems(l).SubItems(4).Text
            ' When the count is 0, the sums are DBNull and CDec would fail, so the sum columns
            ' stay DBNull for this person.
            If CInt(o_r2.Item("CANTIDAD_REGISTROS")) > 0 Then
                o_r1.SUM_GRAVADO = CDec(o_r2.Item("sum_gravado"))
                o_r1.SUM_IVA = CDec(o_r2.Item("sum_iva"))
                o_r1.SUM_EXENTO = CDec(o_r2.Item("sum_exento"))
                o_r1.SUM_NO_GRAVADO = CDec(o_r2.Item("sum_no_gravado"))
                o_r1.SUM_PERCEPCION_IVA = CDec(o_r2.Item("sum_percepcion_iva"))
                o_r1.SUM_PERCEPCION_IIBB = CDec(o_r2.Item("sum_percepcion_iibb"))
                o_r1.SUM_PERCEPCION_MUNICIPAL = CDec(o_r2.Item("sum_percepcion_municipal"))
                o_r1.SUM_PERCEPCION_NACIONAL = CDec(o_r2.Item("sum_percepcion_nacional"))
                o_r1.SUM_IMPUESTO_INTERNO = CDec(o_r2.Item("sum_impuesto_interno"))
                o_r1.SUM_PAGO_A_CUENTA_IVA = CDec(o_r2.Item("sum_pago_a_cuenta_iva"))
                o_r1.SUM_OTROS_TRIBUTOS = CDec(o_r2.Item("sum_otros_tributos"))
                o_r1.SUM_TOTAL = CDec(o_r2.Item("sum_total"))
            End If
            t.PERSONAS.AddPERSONASRow(o_r1)
        Next

        o_r4 = t.PERSONAS.NewPERSONASRow
        o_r4.NOMBRE = "TOTAL"
        ' Columns from index 4 onward are treated as amounts and are seeded with zero so the
        ' additions below have a base; columns 0 to 3 are left unset apart from NOMBRE.
        For U_COLUMNA As Integer = 4 To t.PERSONAS.Columns.Count - 1
            o_r4.Item(U_COLUMNA) = CInt(0)
        Next
        ' This runs before o_r4 is added to the table, so the total never counts itself.
        For Each o_r3 As DataSetListados_movimientos_compras_facturas_por_persona.PERSONASRow In t.PERSONAS
            For U_COLUMNA As Integer = 4 To t.PERSONAS.Columns.Count - 1
                ' DBNull cells are skipped. For example, persons with SUM_TOTAL 100 and DBNull
                ' give a TOTAL of 100.
                If Not IsDBNull(o_r3.Item(U_COLUMNA)) Then o_r4.Item(U_COLUMNA) = CDec(o_r4.Item(U_COLUMNA)) + CDec(o_r3.Item(U_COLUMNA))
            Next
        Next
        t.PERSONAS.AddPERSONASRow(o_r4)

        ' Columns come from the designer and bind by property name, not from the table schema.
        Me.dg1.AutoGenerateColumns = False
        Me.dg1.DataSource = t.PERSONAS
        For Each col As DataGridViewColumn In Me.dg1.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        ' The TOTAL row was added last, so the last grid row gets the total colors.
        Me.dg1.Rows(Me.dg1.Rows.Count - 1).DefaultCellStyle.BackColor = CONST_COLOR_BACKCOLOR_TOTAL
        Me.dg1.Rows(Me.dg1.Rows.Count - 1).DefaultCellStyle.ForeColor = CONST_COLOR_FORECOLOR_TOTAL
        Me.dg1.CurrentCell = Me.dg1.Rows(0).Cells(0)
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub dg1_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.RowEnter
        Dim comprobantes As New DataTable

        ' More than one row means at least one person besides TOTAL; otherwise dg2 is bound to an
        ' empty table.
        If Me.dg1.Rows.Count > 1 Then
            ' The last row is TOTAL and has no document to look up, so dg2 is unbound instead of
            ' queried.
            If e.RowIndex < Me.dg1.Rows.Count - 1 Then
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Dim select_sql As String = "SELECT * FROM (" & Me.PARAMETRO_SQL & ") AS T " & _
                                               "WHERE TIPO_DOCUMENTO = @TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO " & _
                                               "ORDER BY FECHA_CONTABLE, TIPO_COMPROBANTE, NUMERO1, NUMERO2"
                    Using select_dap As New SqlClient.SqlDataAdapter(select_sql, cn)
                        ' The key values come from the bound cells of the entered row and are
                        ' passed as text parameters.
                        select_dap.SelectCommand.Parameters.AddWithValue("@TIPO_DOCUMENTO", Me.dg1.Rows(e.RowIndex).Cells("dgc1Tipo_documento").Value.ToString)
                        select_dap.SelectCommand.Parameters.AddWithValue("@NUMERO_DOCUMENTO", Me.dg1.Rows(e.RowIndex).Cells("dgc1Numero_documento").Value.ToString)
                        comprobantes.Rows.Clear()
                        select_dap.Fill(comprobantes)
                        Me.dg2.AutoGenerateColumns = False
                        Me.dg2.DataSource = comprobantes
                    End Using
                End Using
            Else
                comprobantes.Rows.Clear()
                Me.dg2.AutoGenerateColumns = False
                Me.dg2.DataSource = Nothing
            End If
        Else
            comprobantes.Rows.Clear()
            Me.dg2.AutoGenerateColumns = False
            Me.dg2.DataSource = comprobantes
        End If
        ' Shows how many rows dg2 holds after whichever branch ran.
        Me.RegistrosToolStripStatusLabel.Text = "REGISTROS: " & Me.dg2.Rows.Count
    End Sub
End Class
