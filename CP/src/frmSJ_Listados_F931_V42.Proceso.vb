' Drives a payroll listing form that gathers, for the active company, year and month, the legajos
' to declare, and shows the results in five grids. The Load handler wires each typed DataTable to
' its own BindingSource and grid, so rows later added to dtPadron, dtExportado, dtOmitidos,
' dtErrores or dtLog appear without rebinding. PROCESO queries the legajos table and sorts each
' legajo into two lists: employed in the period, and has payslips for the month. It then walks
' both lists in step and hands each legajo to AgregarREGISTROS931. The class-level totals, renglon
' and cancelado keep their values between calls, so cancelado is reset at the start of each run.
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Imports Fenix_Mensajes_Pantalla
Imports DorbeVik.SJ_Modulo_Calculos
Imports GalteMex.Module1
Imports GalteMex.SJ_Module1
Imports GalteMex.SJ_Module2
Imports WelviLor.SJ_Modulo_para_Generar_Reportes
Imports System.Math
Partial Public Class frmSJ_Listados_F931_V42
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The merge loops call DoEvents between records, so UI events can run while this flag is
    ''' checked before each legajo.
    ''' </summary>
    Private cancelado As Boolean = False
    ''' <summary>
    ''' Declared with upper bound 11, so each array holds twelve values, indices 0 to 11.
    ''' </summary>
    Private SICOSS_REMUNERACION_MINIMO(11) As Decimal
    Private SICOSS_REMUNERACION_MAXIMO(11) As Decimal
    Private dtPadron As New DataSetLISTADOS_SICOSS.REGISTROS931DataTable
    Private bsPadron As New BindingSource
    Private dtExportado As New DataSetLISTADOS_SICOSS.REGISTROS931DataTable
    Private bsExportados As New BindingSource
    Private dtOmitidos As New DataSetLISTADOS_SICOSS.REGISTROS931DataTable
    Private bsOmitidos As New BindingSource
    Private dtErrores As New DataSetLISTADOS_SICOSS.REGISTROS931DataTable
    Private bsErrores As New BindingSource
    Private dtLog As New DataSetLISTADOS_SICOSS.LOGDataTable
    Private bsLog As New BindingSource

    ''' <summary>
    ''' These totals and renglon are fields rather than locals, so they keep their values from one
    ''' call to the next.
    ''' </summary>
    Private total_remunerativos As Decimal = 0.00
    Private total_descuento As Decimal = 0.00
    Private total_sac As Decimal = 0.00
    Private total_no_remunerativos As Decimal = 0.00
    Private total_redondeo As Decimal = 0.00
    Private total_no_imponible_indemnizaciones As Decimal = 0.00
    Private total_tipo_sicoss_otros_no_imponibles As Decimal = 0.00
    Private total_remuneracion_esperada9 As Decimal = 0.00
    Private total_remuneracion9_en_datatable_errores As Decimal = 0.00
    Private renglon As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmListadosMovimientosMensualesExportaraSICOSS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        WindowState = FormWindowState.Maximized

        ' Each grid shows only designer-defined columns because AutoGenerateColumns is False.
        ' Sorting lives in the BindingSource, so rows added later are placed by NOMBRE (or RENGLON
        ' for exported rows), not by insertion order.
        bsPadron.DataSource = dtPadron
        bsPadron.Sort = "NOMBRE"
        dgPadron.AutoGenerateColumns = False
        dgPadron.DataSource = bsPadron

        bsExportados.DataSource = dtExportado
        bsExportados.Sort = "RENGLON"
        dgExportados.AutoGenerateColumns = False
        dgExportados.DataSource = bsExportados

        bsOmitidos.DataSource = dtOmitidos
        bsOmitidos.Sort = "NOMBRE"
        dgOmitidos.AutoGenerateColumns = False
        dgOmitidos.DataSource = bsOmitidos

        bsErrores.DataSource = dtErrores
        bsErrores.Sort = "NOMBRE"
        dgErrores.AutoGenerateColumns = False
        dgErrores.DataSource = bsErrores

        ' No Sort is set on the log, so its rows stay in the order they are added.
        bsLog.DataSource = dtLog
        dgLog.AutoGenerateColumns = False
        dgLog.DataSource = bsLog
    End Sub

    ''' <summary>
    ''' Adds one declaration record for each employee number of the active company that has payslips
    ''' in the active year and month or is employed in it (legajos_alta). The two lists are merged,
    ''' and each number is added once, in ascending order. Records added before a cancel stay in place.
    ''' </summary>
    Private Sub PROCESO()
        cancelado = False
        ' Day 0 of the following month is the last day of the active month, so month 4 yields day
        ' 30. For month 12, month 13 rolls into the next year and day 0 steps back to the 31st.
        Dim fecha_desde As Date = DateSerial(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, 1)
        Dim fecha_hasta As Date = DateSerial(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO + 1, 0)
        Dim legajos_alta As New List(Of Integer)
        Dim legajos_liquidados As New List(Of Integer)

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim dtLegajos As New DataTable
            Dim indice_alta, indice_liquidado As Integer

            ' ORDER BY LEGAJO keeps both derived lists ascending, which the merge below relies on.
            Using da As New SqlDataAdapter("SELECT LEGAJO FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT ORDER BY LEGAJO", cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.Fill(dtLegajos)
            End Using

            For Each fila As DataRow In dtLegajos.Rows
                Dim legajo As Integer = CInt(fila(0))
                ' legajos_alta holds only legajos employed in the period: an egreso before the month
                ' leaves the legajo out.
                Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND FECHA_INGRESO <= @FECHA_HASTA AND ISNULL(FECHA_EGRESO, @FECHA_HASTA) >= @FECHA_DESDE", cn)
                    cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                    cmd.Parameters.AddWithValue("@FECHA_DESDE", fecha_desde)
                    cmd.Parameters.AddWithValue("@FECHA_HASTA", fecha_hasta)
                    ' ISNULL treats a missing FECHA_EGRESO as still employed at the end of the
                    ' month.
                    If CInt(cmd.ExecuteScalar()) > 0 Then legajos_alta.Add(legajo)
                End Using
                ' With one fixed legajo, COUNT(DISTINCT LEGAJO) yields only 0 or 1, so the test
                ' just asks whether any payslip exists for the month.
                Dim sql As String = "SELECT COUNT(DISTINCT LEGAJO) FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES"
                Using cmd As New SqlCommand(sql, cn)
                    cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                    cmd.Parameters.AddWithValue("@ANIO", CInt(SJ_ANIO_ACTIVADO))
                    cmd.Parameters.AddWithValue("@MES", CInt(SJ_MES_ACTIVADO))
                    If CInt(cmd.ExecuteScalar()) > 0 Then
                        legajos_liquidados.Add(legajo)
                    End If
                End Using
            Next

            ToolStripProgressBar.Minimum = 0
            ' A legajo found in both lists advances both indices, so after an uncancelled run
            ' Value ends at this Maximum. Example: alta {3,5} and liquidados {5,8} give Maximum 4.
            ' Adding 3 gives Value 1, the shared 5 gives 3, and 8 in the last loop gives 4.
            ToolStripProgressBar.Maximum = legajos_alta.Count + legajos_liquidados.Count
            indice_alta = 0
            indice_liquidado = 0

            ' The smaller head is added and its index advanced; equal heads are added once and
            ' both indices advance.
            While indice_alta <= legajos_alta.Count - 1 And indice_liquidado <= legajos_liquidados.Count - 1
                If cancelado Then
                    Exit While
                End If
                If legajos_alta(indice_alta) = legajos_liquidados(indice_liquidado) Then
                    AgregarREGISTROS931(legajos_alta(indice_alta))
                    indice_alta += 1
                    indice_liquidado += 1
                ElseIf legajos_alta(indice_alta) < legajos_liquidados(indice_liquidado) Then
                    AgregarREGISTROS931(legajos_alta(indice_alta))
                    indice_alta += 1
                Else
                    AgregarREGISTROS931(legajos_liquidados(indice_liquidado))
                    indice_liquidado += 1
                End If
                ToolStripProgressBar.Value = indice_alta + indice_liquidado
                ' DoEvents keeps the form repainting and lets input events run between records.
                Application.DoEvents()
            End While

            ' The first loop ends as soon as either list is exhausted, so at most one of these two
            ' tail loops finds anything left to add.
            While indice_alta <= legajos_alta.Count - 1
                If cancelado Then
                    Exit While
                End If
                AgregarREGISTROS931(legajos_alta(indice_alta))
                indice_alta += 1
                ToolStripProgressBar.Value = indice_alta + indice_liquidado
                Application.DoEvents()
            End While

            While indice_liquidado <= legajos_liquidados.Count - 1
                If cancelado Then
                    ' Exit Sub still leaves through the Using block, so the connection is
                    ' disposed.
                    Exit Sub
                End If
                AgregarREGISTROS931(legajos_liquidados(indice_liquidado))
                indice_liquidado += 1
                ToolStripProgressBar.Value = indice_alta + indice_liquidado
                Application.DoEvents()
            End While
        End Using
    End Sub

End Class
