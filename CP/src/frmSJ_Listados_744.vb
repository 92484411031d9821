' Builds a withholding listing for one mm/yyyy period and exports it as a fixed-width ASCII text
' file. Processing sums each employee's concepts with TIPO_GANANCIAS 90 to 99 per settlement. It
' then looks up the receipt and the employee record and adds one row to dtSicore for each sum that
' is nonzero to the cent. The grid shows that table through bsSicore. Totaliza recomputes the
' totals and enables export from dtSicore, both after processing and after rows are removed.
' Export writes dtSicore as it stands, and changing the period after processing clears the table
' so earlier rows cannot be exported under the new period.
Imports System.Data.SqlClient
Imports System.Math
Imports System.IO
Imports GalteMex.Module1
Imports GalteMex.SJ_Module1
Imports Melrilia_Logger.Module1

Public Class frmSJ_Listados_744
    ''' <summary>
    ''' Count of rows added by the last processing run, reset when that run starts.
    ''' </summary>
    Dim cuenta_registros As Integer = 0
    ''' <summary>
    ''' Error text gathered during processing, one line per problem, shown by the errors button.
    ''' </summary>
    Dim mensaje_errores As New System.Text.StringBuilder
    Dim cuenta_errores As Integer = 0
    Dim colRetenciones As Collection
    ''' <summary>
    ''' Period text of the last processing run; txtPeriodo_LostFocus compares against it to discard
    ''' results when the period changes.
    ''' </summary>
    Dim periodo_procesado As String = ""

    ''' <summary>
    ''' Holds the rows that the grid shows and that the export writes; Totaliza and the remove
    ''' button read it as well.
    ''' </summary>
    Dim dtSicore As DataSetSJ_Listados_movimientos_sicore.SICOREDataTable
    Dim bsSicore As BindingSource

    ''' <summary>
    ''' The table and binding are built after InitializeComponent because dg exists only after that
    ''' call; from then on the code changes only dtSicore rows and the grid follows.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Inicialización ESTRUCTURAL del dataset y el BindingSource
        dtSicore = New DataSetSJ_Listados_movimientos_sicore.SICOREDataTable
        bsSicore = New BindingSource
        ' El dataset va SIEMPRE a la fuente del BindingSource
        bsSicore.DataSource = dtSicore
        ' Al DGV deshabilito la autogeneración de columnas porque
        ' estoy especificando expresamente como quiero columnas y
        ' orden de columnas
        dg.AutoGenerateColumns = False
        ' Y al DGV se lo enchufo a la fuente del BindingSource
        dg.DataSource = bsSicore
    End Sub


    ''' <summary>
    ''' Maximizes the form and preloads the active period, so processing can start without typing
    ''' one.
    ''' </summary>
    Private Sub frmListadosDeclaracionesJuradasSICORE1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Top = 0
        Left = 0
        Me.WindowState = FormWindowState.Maximized

        txtPeriodo.Text = SJ_PERIODO_ACTIVO()
    End Sub

    ''' <summary>
    ''' Selecting the whole text on focus lets a new period be typed over the old one.
    ''' </summary>
    Private Sub txtPeriodo_GotFocus(sender As Object, e As EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Leaving the field with a period other than the last processed one empties the table and
    ''' disables export and errors, so a file named after one period cannot hold another period's
    ''' rows.
    ''' </summary>
    Private Sub txtPeriodo_LostFocus(sender As Object, e As EventArgs) Handles txtPeriodo.LostFocus
        If txtPeriodo.Text <> periodo_procesado Then
            dtSicore.Rows.Clear()
            ExportarToolStripButton.Enabled = False
            ErroresToolStripButton.Enabled = False
        End If
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates the period, resets counters, totals and error text, then reads the grouped sums.
    ''' For each sum that is nonzero to the cent, it reads the receipt and the employee and adds one
    ''' row coded 7 for positive or 8 for negative. Afterwards it reports errors, recomputes totals
    ''' and records the processed period.
    ''' </summary>
    Private Sub ProcesarToolStripButton_Click(sender As Object, e As EventArgs) Handles ProcesarToolStripButton.Click
        'FINALMENTE TENGO GRABADO EL MONTO RETENIDO EN
        'SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS EN EL CAMPO MONTO

        If Not PeriodoOk(txtPeriodo.Text) Then
            MostrarError("Período inválido.", "LISTADOS > F.744 > Procesar", "", Nothing)
            txtPeriodo.Focus()
            Exit Sub
        End If

        ' Clearing first makes a second run replace the rows instead of appending to them.
        dtSicore.Rows.Clear()
        Dim total_impuesto_retenido As Decimal = 0
        Dim total_impuesto_devuelto As Decimal = 0
        cuenta_registros = 0
        cuenta_errores = 0
        mensaje_errores.Clear()
        colRetenciones = New Collection
        txtRetenciones.Text = Format(0, "0.00")
        txtDevoluciones.Text = Format(0, "0.00")
        txtSaldo.Text = Format(0, "0.00")

        ' Sequential number stored in GRID_RENGLON; it counts only rows that are actually added.
        Dim renglon As Integer = 0

        Using CONEXION As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CONEXION.Open()
            ' Returns one row per LIQUIDACION and LEGAJO with MONTO summed over TIPO_GANANCIAS 90
            ' to 99. Year and month are read from the period text (mm/yyyy).
            Using RECIBOS_GANANCIAS As New SqlCommand("SELECT LIQUIDACION, LEGAJO, SUM(MONTO) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT" _
                                                    & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) _
                                                    & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) _
                                                    & " AND (TIPO_GANANCIAS >= 90 AND TIPO_GANANCIAS <= 99) GROUP BY LIQUIDACION, LEGAJO", CONEXION)
                RECIBOS_GANANCIAS.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' This reader stays open while the receipt and employee commands run on the same
                ' connection, which SqlClient allows only when the connection enables multiple
                ' active result sets.
                Dim READER_GANANCIAS As SqlDataReader = RECIBOS_GANANCIAS.ExecuteReader
                Do While READER_GANANCIAS.Read

                    ' Skips sums that truncate to zero cents: 0.004 gives Fix(0.4)=0 and is
                    ' skipped, -0.009 gives Fix(-0.9)=0 and is skipped too, while 0.01 gives 1/100
                    ' and is kept.
                    If Fix(CDec(READER_GANANCIAS("suma_monto")) * 100) / 100 = 0 Then Continue Do

                    Using LIQUIDACIONES_RECIBOS As New SqlCommand("SELECT * FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT" _
                                                                  & " AND ANIO = @ANIO" _
                                                                  & " AND MES = @MES" _
                                                                  & " AND LIQUIDACION = @LIQUIDACION" _
                                                                  & " AND LEGAJO = @LEGAJO" _
                                                                  , CONEXION)
                        LIQUIDACIONES_RECIBOS.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        LIQUIDACIONES_RECIBOS.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                        LIQUIDACIONES_RECIBOS.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                        LIQUIDACIONES_RECIBOS.Parameters.AddWithValue("@LIQUIDACION", READER_GANANCIAS("liquidacion"))
                        LIQUIDACIONES_RECIBOS.Parameters.AddWithValue("@LEGAJO", READER_GANANCIAS("legajo"))
                        Dim READER_LIQUIDACIONES_RECIBOS As SqlDataReader = LIQUIDACIONES_RECIBOS.ExecuteReader

                        Dim grabar As Boolean = True

                        ' Only the first receipt row is read, and its columns are used later, so a
                        ' matching receipt must exist for every group.
                        READER_LIQUIDACIONES_RECIBOS.Read()

                        Dim grid_legajo As Long
                        Dim grid_nombre As String
                        Dim tipo_cuil As String
                        Dim cuil As String

                        Dim retencion As Decimal = 0
                        Dim devolucion As Decimal = 0

                        Dim fecha As Date

                        Using LEGAJOS As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT" _
                                                      & " AND LEGAJO = @LEGAJO", CONEXION)
                            LEGAJOS.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            LEGAJOS.Parameters.AddWithValue("@LEGAJO", READER_LIQUIDACIONES_RECIBOS("legajo"))
                            Dim READER_LEGAJOS As SqlDataReader = LEGAJOS.ExecuteReader
                            ' Only the first employee row is read; its legajo, nombre and cuil
                            ' columns must be present.
                            READER_LEGAJOS.Read()

                            grid_legajo = CLng(READER_LEGAJOS("legajo"))
                            grid_nombre = READER_LEGAJOS("nombre").ToString

                            ' SJ_TABLA_LEGAJOS keeps no TIPO_CUIL: the legajo's number is its CUIL.
                            tipo_cuil = "CUIL"
                            ' Pads or cuts the CUIL to exactly 20 characters, the width the export
                            ' writes for NUMERO_DOCUMENTO; an 11-character value gets 9 trailing
                            ' spaces.
                            cuil = Microsoft.VisualBasic.Left(READER_LEGAJOS("cuil").ToString & Space(20), 20)

                            READER_LEGAJOS.Close()
                        End Using

                        ' Day 0 of the following month is the last day of the period's month:
                        ' month 02 of a leap year yields the 29th, and month 12 rolls to day 0 of
                        ' month 13, the 31st of December.
                        fecha = DateSerial(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text) + 1, 0)

                        'ANALIZAR SI GRABO O NO EL LEGAJO

                        '14/07/2017 Si el legajo no tiene establecido el Tipo de CUIT/CUIL
                        'genero el error y no calculo nada
                        If tipo_cuil <> "CUIL" And tipo_cuil <> "CUIT" Then
                            grabar = False
                            mensaje_errores.AppendLine("El tipo de CUIL/CUIT no ha sido establecido en el Legajo " & grid_legajo.ToString & " - " & grid_nombre)
                            cuenta_errores = cuenta_errores + 1
                        End If

                        If grabar Then
                            Dim grid_tipo_retencion As Short
                            ' A positive sum is a withholding with code 7, stored in retencion.
                            ' Otherwise it is a refund with code 8, and devolucion holds its
                            ' absolute value, so only one of the two is nonzero. For example,
                            ' -150.00 gives code 8 and devolucion 150.00.
                            If CDec(READER_GANANCIAS("suma_monto")) > 0 Then
                                grid_tipo_retencion = 7
                                retencion = CDec(READER_GANANCIAS("suma_monto"))
                            Else
                                grid_tipo_retencion = 8
                                devolucion = CDec(READER_GANANCIAS("suma_monto")) * -1
                            End If

                            Dim drSicore As DataSetSJ_Listados_movimientos_sicore.SICORERow = dtSicore.NewSICORERow
                            renglon = renglon + 1
                            drSicore.GRID_RENGLON = renglon
                            drSicore.GRID_LEGAJO = grid_legajo
                            drSicore.GRID_NOMBRE = grid_nombre
                            ' The grid columns show the same amount as a positive figure labelled
                            ' RETENCION or DEVOLUCION.
                            If CDec(READER_GANANCIAS("suma_monto")) >= 0 Then
                                drSicore.GRID_TIPO_RETENCION = "RETENCION"
                                drSicore.GRID_IMPORTE_RETENCION = CDec(READER_GANANCIAS("suma_monto"))
                            Else
                                drSicore.GRID_TIPO_RETENCION = "DEVOLUCION"
                                drSicore.GRID_IMPORTE_RETENCION = -CDec(READER_GANANCIAS("suma_monto"))
                            End If
                            drSicore.GRID_FECHA = fecha
                            drSicore.GRID_NUMERO_RECIBO = CLng(READER_LIQUIDACIONES_RECIBOS("numero_recibo"))

                            drSicore.NUMERO_DOCUMENTO = cuil
                            drSicore.FECHA_EMISION_COMPROBANTE = fecha
                            drSicore.CODIGO_COMPROBANTE = grid_tipo_retencion
                            drSicore.NUMERO_COMPROBANTE = CLng(READER_LIQUIDACIONES_RECIBOS("numero_recibo"))
                            ' IMPORTE_COMPROBANTE takes the receipt's net, not the summed
                            ' withholding.
                            drSicore.IMPORTE_COMPROBANTE = CDec(READER_LIQUIDACIONES_RECIBOS("neto"))
                            drSicore.CODIGO_IMPUESTO = CONST_AFIP_CODIGO_IMPUESTO_GANANCIAS
                            drSicore.CODIGO_REGIMEN = 160
                            drSicore.CODIGO_OPERACION = 1
                            ' Refunds go in BASE_CALCULO and withholdings in IMPORTE_RETENCION;
                            ' Totaliza relies on this split by CODIGO_COMPROBANTE.
                            drSicore.BASE_CALCULO = devolucion
                            drSicore.FECHA_EMISION_RETENCION = fecha
                            drSicore.CODIGO_CONDICION = 1
                            drSicore.RETENCION_SUSPENDIDOS = "0"
                            drSicore.IMPORTE_RETENCION = retencion
                            drSicore.PORCENTAJE_EXCLUSION = 0
                            ' Blank fields of fixed width keep every exported line the same
                            ' length: 10 spaces here and 14 for the certificate number.
                            drSicore.FECHA_BOLETIN = Space(10)
                            ' CUIL maps to document type 86 and CUIT to 80, both written as two
                            ' digits on export.
                            If tipo_cuil = "CUIL" Then
                                drSicore.TIPO_DOCUMENTO = 86
                            ElseIf tipo_cuil = "CUIT" Then
                                drSicore.TIPO_DOCUMENTO = 80
                            End If
                            drSicore.NUMERO_DOCUMENTO = cuil
                            drSicore.NUMERO_CERTIFICADO_ORIGINAL = Space(14)
                            dtSicore.Rows.Add(drSicore)

                            cuenta_registros += 1

                            total_impuesto_retenido += retencion
                            total_impuesto_devuelto += devolucion

                        End If

                        READER_LIQUIDACIONES_RECIBOS.Close()
                    End Using

                Loop

            End Using
        End Using

        ' Errors enable the errors button so mensaje_errores can be read; with none it stays
        ' disabled.
        If cuenta_errores > 0 Then
            MessageBox.Show("Se han encontrado " & cuenta_errores.ToString & " errores.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErroresToolStripButton.Enabled = True
        Else
            ErroresToolStripButton.Enabled = False
        End If

        Totaliza()

        ' Recorded at the end of a run that passed period validation, so LostFocus keeps these
        ' rows while the text still matches.
        periodo_procesado = txtPeriodo.Text

    End Sub

    ''' <summary>
    ''' Recomputes totals from dtSicore rather than from the processing sums, so they stay right
    ''' after rows are removed. Code 7 rows add IMPORTE_RETENCION and all others add BASE_CALCULO.
    ''' The balance is withholdings minus refunds, so 500.00 and 120.00 give 380.00. Export is
    ''' enabled only while rows remain.
    ''' </summary>
    Private Sub Totaliza()

        Dim retencion As Decimal = 0
        Dim devolucion As Decimal = 0

        For Each drSicore As DataSetSJ_Listados_movimientos_sicore.SICORERow In dtSicore

            If drSicore.CODIGO_COMPROBANTE = 7 Then
                retencion += drSicore.IMPORTE_RETENCION
            Else
                devolucion += drSicore.BASE_CALCULO
            End If
        Next

        txtRetenciones.Text = Format(retencion, "0.00")
        txtDevoluciones.Text = Format(devolucion, "0.00")
        txtSaldo.Text = Format(retencion - devolucion, "0.00")

        If dtSicore.Rows.Count > 0 Then
            ExportarToolStripButton.Enabled = True
        Else
            ExportarToolStripButton.Enabled = False
        End If

        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dtSicore.Rows.Count.ToString

    End Sub

    ''' <summary>
    ''' Writes each dtSicore row as one fixed-width line in the order below, and the trailing
    ''' numbers give each field's width. Amounts are right-aligned by prefixing spaces and keeping
    ''' the rightmost characters. A 7-character amount in a 16-wide field gets 9 leading spaces, and
    ''' a longer amount loses its leftmost characters.
    ''' </summary>
    Private Sub ExportarToolStripButton_Click(sender As Object, e As EventArgs) Handles ExportarToolStripButton.Click

        SaveFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        SaveFileDialog1.DefaultExt = "TXT"
        ' The file name is SICORE_yyyymm, from the period text (mm/yyyy).
        SaveFileDialog1.FileName = "SICORE_" & Mid(txtPeriodo.Text, 4) & Mid(txtPeriodo.Text, 1, 2)
        If Me.SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            If Me.SaveFileDialog1.FileName <> "" Then
                ' SI EL ARCHIVO EXISTE LO BORRA Y LO VUELVE A CREAR
                Dim arch As New StreamWriter(SaveFileDialog1.FileName, False, System.Text.Encoding.ASCII)

                For Each drSicore As DataSetSJ_Listados_movimientos_sicore.SICORERow In dtSicore
                    arch.Write(Format(drSicore.CODIGO_COMPROBANTE, "00")) '2
                    arch.Write(Format(drSicore.FECHA_EMISION_COMPROBANTE, "dd/MM/yyyy")) '10
                    ' The receipt number is zero-padded to 16 digits.
                    arch.Write(Format(drSicore.NUMERO_COMPROBANTE, New String("0"c, 16))) '16
                    arch.Write(Microsoft.VisualBasic.Right(Space(16) & FormatConPuntoDecimal(drSicore.IMPORTE_COMPROBANTE, "0.00"), 16)) '16
                    arch.Write(Format(drSicore.CODIGO_IMPUESTO, "000")) '3
                    arch.Write(Format(drSicore.CODIGO_REGIMEN, "000")) '3
                    arch.Write(drSicore.CODIGO_OPERACION.ToString) '1
                    arch.Write(Microsoft.VisualBasic.Right(Space(14) & FormatConPuntoDecimal(drSicore.BASE_CALCULO, "0.00"), 14)) '14
                    arch.Write(Format(drSicore.FECHA_EMISION_RETENCION, "dd/MM/yyyy")) '10
                    arch.Write(Format(drSicore.CODIGO_CONDICION, "00")) '2
                    arch.Write(drSicore.RETENCION_SUSPENDIDOS) '1
                    arch.Write(Microsoft.VisualBasic.Right(Space(14) & FormatConPuntoDecimal(drSicore.IMPORTE_RETENCION, "0.00"), 14)) '14
                    arch.Write(Microsoft.VisualBasic.Right(Space(6) & FormatConPuntoDecimal(drSicore.PORCENTAJE_EXCLUSION, "0.00"), 6)) '6
                    arch.Write(drSicore.FECHA_BOLETIN) '10
                    arch.Write(Format(drSicore.TIPO_DOCUMENTO, "00")) '2
                    ' Already exactly 20 characters from the padding done during processing.
                    arch.Write(drSicore.NUMERO_DOCUMENTO) '20
                    arch.Write(drSicore.NUMERO_CERTIFICADO_ORIGINAL) '14
                    arch.WriteLine()
                Next

                arch.Close()

                MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Disposing the default instance after the modal dialog makes My.Forms build a fresh one on
    ''' the next call.
    ''' </summary>
    Private Sub ErroresToolStripButton_Click(sender As Object, e As EventArgs) Handles ErroresToolStripButton.Click
        With My.Forms.frmSJ_Listados_744_errores
            .Text = "Errores"
            .txtComentarios.Text = mensaje_errores.ToString
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Removes the selected grid rows from the declaration, then renumbers and recomputes totals.
    ''' Removing a bound grid row deletes its DataRow, and rows that were added and never accepted
    ''' leave dtSicore entirely. Rows.Count therefore drops, and the renumbering gives 1 to n with
    ''' no gaps.
    ''' </summary>
    Private Sub QuitarToolStripButton1_Click(sender As Object, e As EventArgs) Handles QuitarToolStripButton1.Click

        If dg.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione los registros que desea quitar de la DDJJ.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Any answer but No continues; No is the default button, so pressing Enter cancels.
        If MessageBox.Show("Este procedimiento quita el renglón para no ser declarado." & vbCrLf & vbCrLf _
                           & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then

            With dg
                For Each dgr As DataGridViewRow In .SelectedRows
                    .Rows.Remove(dgr)
                Next
            End With

            ' Rewrites GRID_RENGLON by position, so removing row 2 of 4 turns 1, 3, 4 into 1, 2,
            ' 3.
            For i As Integer = 0 To dtSicore.Rows.Count - 1 Step 1
                dtSicore.Rows(i).Item("grid_renglon") = i + 1
            Next

            Totaliza()

        End If

    End Sub
End Class
