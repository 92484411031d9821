' Builds a declaration listing of UOCRA employees for one MM/YYYY period and exports it as a
' fixed-width ASCII text file. Calculating reads the employees active during the period, runs two
' sums over their payroll concepts for that month, and fills the form-level dataset, which is then
' shown in the grid. Export reads that same dataset, so it is only enabled after a calculation has
' filled it.
Imports System.Data.SqlClient
Imports Melrilia_Logger.Module1
Imports GalteMex.Module1
Imports GalteMex.SJ_Module1
Imports System.Text

Public Class frmSJ_Listados_movimientos_DDJJ_UOCRA
    ''' <summary>
    ''' Shared by the calculate and export handlers; export writes whatever rows the last
    ''' calculation left here.
    ''' </summary>
    Dim ds As New DataSetSJ_Listados_movimientos_ddjj_uocra

    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized

        ' Export stays off until a calculation has produced rows to write.
        Me.ExportarToolStripButton1.Enabled = False
    End Sub

    Private Sub frmSJ_Listados_movimientos_DDJJ_UOCRA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Short.MinValue marks that no period is active; otherwise the field is pre-filled with
        ' MM/YYYY, e.g. month 3 of 2024 gives "03/2024".
        If SJ_ANIO_ACTIVADO <> Short.MinValue Then
            Me.txtPeriodo.Text = SJ_MES_ACTIVADO.ToString("00") & "/" & SJ_ANIO_ACTIVADO.ToString("0000")
        End If
    End Sub

    Private Sub CalculosToolStripButton2_Click(sender As Object, e As EventArgs) Handles CalculosToolStripButton2.Click

        If PeriodoOk(txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            txtPeriodo.Focus()
            Exit Sub
        End If
        Dim dt As New DataTable
        ' An employee qualifies if hired on or before the period's last day and not yet gone by
        ' its first day; a null FECHA_EGRESO is treated as 31/12/2099 so current employees always
        ' pass.
        Using da As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND UOCRA = 1 AND FECHA_INGRESO <= @FECHA_HASTA AND ISNULL(FECHA_EGRESO, CONVERT(date, '20991231')) >= @FECHA_DESDE ORDER BY NOMBRE", CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", DateSerial(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), 1))
            ' Day 0 of the following month is the last day of this one: for 02/2024,
            ' DateSerial(2024, 3, 0) gives 29/02/2024, and for 12/2024, month 13 rolls over to
            ' 31/12/2024.
            da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", DateSerial(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text) + 1, 0))


            da.Fill(dt)
        End Using

        If dt.Rows.Count = 0 Then
            MostrarError("No se encontraron registros.", "LISTADOS > MOVIMIENTOS > DDJJ UOCRA", "Verifique la solapa de datos de UOCRA de los legjos de afiliados en los datos de Personal.")
            Exit Sub
        End If

        ' Cleared before rebuilding so RENGLON numbering starts again at 1.
        ds.DDJJ_UOCRA.Clear()

        For i As Integer = 0 To dt.Rows.Count - 1

            Dim R As DataRow = dt.Rows(i)

            Dim bruto_fcl As Decimal = 0

            Dim bruto_sindical As Decimal = 0

            ' Each employee gets its own connection, shared by both sums below.
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()

                Dim sql As String

                ' FCL gross: only concepts flagged UOCRA_FCL count; every type except DESCUENTO
                ' adds and DESCUENTO subtracts. ISNULL turns an employee with no such concepts
                ' into 0 rather than a null result.
                sql = "
               SELECT 
               ISNULL(SUM(CASE WHEN TIPO <> " & CByte(Enum_TipoConcepto.DESCUENTO) & " THEN MONTO ELSE -MONTO END), 0) 
               FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS 
               WHERE 
               REGISTRO_CUIT = @REGISTRO_CUIT AND 
               ANIO = @ANIO AND 
               MES = @MES AND 
               LEGAJO = @LEGAJO AND 
               EXISTS (
                  SELECT * 
                  FROM SJ_TABLA_CONCEPTOS 
                  WHERE 
                  CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO AND 
                  UOCRA_FCL = 1)
               "

                Using cm As New SqlClient.SqlCommand(sql, cn)
                    cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cm.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                    cm.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                    cm.Parameters.AddWithValue("@LEGAJO", R("LEGAJO").ToString)

                    bruto_fcl = cm.ExecuteScalar
                End Using

                ' Union gross covers all concepts: REMUNERATIVO and NO_REMUNERATIVO add, DESCUENTO
                ' subtracts, any other type adds nothing.
                sql = "
               SELECT ISNULL(SUM(CASE WHEN TIPO = " & CByte(Enum_TipoConcepto.REMUNERATIVO) & " OR TIPO = " & CByte(Enum_TipoConcepto.NO_REMUNERATIVO) & " THEN MONTO WHEN TIPO = " & CByte(Enum_TipoConcepto.DESCUENTO) & " THEN -MONTO ELSE 0 END), 0) 
               FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS 
               WHERE 
               REGISTRO_CUIT = @REGISTRO_CUIT AND 
               ANIO = @ANIO AND 
               MES = @MES AND LEGAJO = @LEGAJO
               "

                Using cm As New SqlClient.SqlCommand(sql, cn)
                    cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cm.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                    cm.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                    cm.Parameters.AddWithValue("@LEGAJO", R("LEGAJO").ToString)

                    bruto_sindical = cm.ExecuteScalar

                End Using

            End Using

            Dim r2 As DataSetSJ_Listados_movimientos_ddjj_uocra.DDJJ_UOCRARow = ds.DDJJ_UOCRA.NewDDJJ_UOCRARow

            ' Count is read before the row is added, so the first row gets 1, the second 2, and so
            ' on.
            r2.RENGLON = ds.DDJJ_UOCRA.Count + 1
            r2.LEGAJO = R("LEGAJO")
            r2.NOMBRE = R("NOMBRE").ToString
            r2.CUIL = R("CUIL").ToString
            r2.UOCRA_AFILIADO = R("UOCRA_AFILIADO").ToString
            r2.BRUTO_SINDICAL = bruto_sindical
            r2.BRUTO_FCL = bruto_fcl
            r2.FECHA_INGRESO = R("FECHA_INGRESO")
            ' An exit date is copied only when present, so active employees keep the column empty.
            If Not IsDBNull(R("FECHA_EGRESO")) Then r2.FECHA_EGRESO = R("FECHA_EGRESO")
            r2.CP = R("CP").ToString
            r2.UOCRA_CONVENIO = R("UOCRA_CONVENIO")
            r2.UOCRA_CATEGORIA = R("UOCRA_CATEGORIA")
            r2.UOCRA_ADMIN_PUBLICA = R.Item("UOCRA_ADMIN_PUBLICA")

            ds.DDJJ_UOCRA.AddDDJJ_UOCRARow(r2)
        Next


        Dim bs As New BindingSource
        bs.DataSource = ds.DDJJ_UOCRA
        ' The grid shows rows sorted by name through the binding source; the underlying table
        ' keeps the query's order.
        bs.Sort = "NOMBRE"

        dg.AutoGenerateColumns = False
        dg.DataSource = bs

        ExportarToolStripButton1.Enabled = True

        MostrarInformacion("Proceso concluído. Haga click en Exportar para generar el archivo TXT.", "LISTADOS > MOVIMIENTOS > DDJJ UOCRA")

    End Sub

    Private Sub ExportarToolStripButton1_Click(sender As Object, e As EventArgs) Handles ExportarToolStripButton1.Click
        Dim sfd As New SaveFileDialog
        sfd.Filter = "Archivo de texto | *.TXT"

        ' The suggested file name uses the globally activated period, not the text typed into
        ' txtPeriodo.
        sfd.FileName = "UOCRA_" & SJ_ANIO_ACTIVADO.ToString("0000") & SJ_MES_ACTIVADO.ToString("00")

        If sfd.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            Dim strFile As String = sfd.FileName
            ' False overwrites any existing file instead of appending.
            Dim SW As New IO.StreamWriter(strFile, False, Encoding.ASCII)

            For i As Integer = 0 To ds.DDJJ_UOCRA.Count - 1

                With ds.DDJJ_UOCRA(i)

                    SW.Write(.CUIL)
                    SW.Write(.UOCRA_AFILIADO)
                    ' The amount, formatted with two decimals, is left-padded with zeros and cut
                    ' to its rightmost 18 characters, so a longer value loses its leading digits.
                    SW.Write(Strings.Right("000000000000000000" & SinSeparadorDecimal(Format(.BRUTO_SINDICAL, "0.00")), 18))
                    SW.Write(Strings.Right("000000000000000000" & SinSeparadorDecimal(Format(.BRUTO_FCL, "0.00")), 18))
                    SW.Write(Format(.FECHA_INGRESO, "ddMMyyyy"))
                    ' Postal code is forced to 4 characters: "123" becomes "0123", and "12345"
                    ' keeps only "2345".
                    SW.Write(Strings.Right("0000" & .CP, 4))
                    SW.Write(Format(.UOCRA_CONVENIO, "00"))
                    SW.Write(Format(.UOCRA_CATEGORIA, "00"))
                    ' Each record is one line of fixed-width fields with no separators, ending
                    ' with S or N for public administration.
                    SW.WriteLine(IIf(.UOCRA_ADMIN_PUBLICA, "S", "N").ToString)

                End With

            Next
            SW.Close()

            MostrarInformacion("El archivo fue grabado.", "LISTADOS > MOVIMIENTOS > DDJJ UOCRA")
        End If
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub frmSJ_Listados_movimientos_DDJJ_UOCRA_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape goes through the same handler as the exit button.
            SalirToolStripButton_Click(sender, e)
        End If
    End Sub
End Class
