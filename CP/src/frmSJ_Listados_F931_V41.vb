' Builds the SICOSS 931 employee listing for the active month and CUIT. On construction it caches
' the employer type and the maximum remuneration bounds. On load it binds five typed tables to
' their grids through BindingSources. PROCESO uses SQL Server to collect the legajos employed in
' the period and those with payslips for the month. It then merges both sorted lists so each
' legajo reaches AgregarREGISTROS931 once, flagged True when it has a payslip but was not employed
' in the period. One open connection serves every query, and progress and cancellation are checked
' between legajos.
Imports System.Data.SqlClient
Imports Melrilia
Imports GalteMex
Imports System.IO.Compression
Imports Fenix
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmSJ_Listados_F931_V41
    Inherits System.Windows.Forms.Form

    Friend WithEvents dgExportados As System.Windows.Forms.DataGridView
    Friend WithEvents dgErrores As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn164 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn10 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn165 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn11 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn12 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn166 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dgLog As System.Windows.Forms.DataGridView
    Friend WithEvents Column62 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column63 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column61 As System.Windows.Forms.DataGridViewTextBoxColumn

#Region " VARIABLES "
    ''' <summary>
    ''' Reset to False at the start of PROCESO and checked before each AgregarREGISTROS931 call;
    ''' when set, PROCESO returns and keeps the rows already added.
    ''' </summary>
    Private cancelado As Boolean = False

    Private SICOSS_REMUNERACION_MINIMO(9) As Decimal
    ''' <summary>
    ''' Filled for indexes 1 to 9 by the constructor; element 0 is not set there.
    ''' </summary>
    Private SICOSS_REMUNERACION_MAXIMO(9) As Decimal

    Private TIPO_EMPLEADOR As Byte
#End Region

#Region " REGISTROS "

    ''' <summary>
    ''' Each result table is shown through its own BindingSource, so the sort set in Load orders the
    ''' grid without reordering the table itself.
    ''' </summary>
    Dim dtPadron As New DataSetLISTADOS_SICOSS.REGISTROS931DataTable
    Dim bsPadron As New BindingSource

    Dim dtExportado As New DataSetLISTADOS_SICOSS.REGISTROS931DataTable
    Dim bsExportados As New BindingSource

    Dim dtOmitidos As New DataSetLISTADOS_SICOSS.REGISTROS931DataTable
    Dim bsOmitidos As New BindingSource

    Dim dtErrores As New DataSetLISTADOS_SICOSS.REGISTROS931DataTable
    Dim bsErrores As New BindingSource

    Dim dtLog As New DataSetLISTADOS_SICOSS.LOGDataTable
    Dim bsLog As New BindingSource

#End Region

#Region " TOTALES DE CONTROL, ES MI FORMA DE DETERMINAR QUE EL 931 ANDUBO BEIN "

    Dim total_remunerativos As Decimal = 0
    Dim total_descuento As Decimal = 0

    Dim total_sac As Decimal = 0
    Dim total_no_remunerativos As Decimal = 0

    Dim total_redondeo As Decimal = 0

    Dim total_no_imponible_indemnizaciones As Decimal = 0

    Dim total_tipo_sicoss_otros_no_imponibles As Decimal = 0

    Dim total_remuneracion_esperada9 As Decimal = 0
    Dim total_remuneracion9_en_datatable_errores As Decimal = 0

#End Region

    Dim renglon As Integer = 0

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Both values are read once from shared objects for the active REGISTRO_CUIT, so the form
        ' works with the values current when it was created.
        TIPO_EMPLEADOR = oTABLA_CUIT.SJ_SICOSS_TIPO_EMPLEADOR(REGISTRO_CUIT)
        For i As Integer = 1 To 9
            SICOSS_REMUNERACION_MAXIMO(i) = oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i)
        Next i

    End Sub

    Private Sub frmListadosMovimientosMensualesExportaraSICOSS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Top = 0
        Left = 0
        WindowState = FormWindowState.Maximized

        ' AutoGenerateColumns is turned off so each grid keeps its designer columns. The padron,
        ' omitted and error grids sort by NOMBRE, the exported grid sorts by RENGLON, and the log
        ' keeps insertion order.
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

        bsLog.DataSource = dtLog
        dgLog.AutoGenerateColumns = False
        dgLog.DataSource = bsLog

    End Sub

    Private Sub PROCESO()

        cancelado = False
        ' fechahasta uses day 0 of the next month, which DateSerial turns into the last day of the
        ' active month: month 4 gives the 30th, and month 12 rolls over into the following year.
        Dim fechadesde As Date = DateSerial(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, 1)
        Dim fechahasta As Date = DateSerial(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO + 1, 0)

        Dim legajos_en_tabla_legajos As New List(Of Integer)

        Dim legajos_con_liquidacion_del_periodo As New List(Of Integer)

        'ROMPER ACA EL PROCESO PARA SU JUSTITIFICACION
        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            CN.Open()

            '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
            '    OBTENER LOS QUE ESTAN EN TABLA_LEGAJOS
            '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
            Dim DT As New DataTable
            ' ORDER BY LEGAJO is what makes the merge below work: both lists are filled while
            ' walking these rows in this order, so both come out ascending.
            Using DA As New SqlDataAdapter( _
            "SELECT LEGAJO " & _
            "FROM SJ_TABLA_LEGAJOS " & _
            "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
            "ORDER BY LEGAJO", CN)
                DA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                DA.Fill(DT)
            End Using

            Dim sql931 As String

            For Each R As DataRow In DT.Rows

                Dim legajo As Integer = R(0)

                ' The roll list holds only legajos employed in the period: an egreso before the
                ' month leaves the legajo out.
                Using CMD As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND FECHA_INGRESO <= @FECHA_HASTA AND ISNULL(FECHA_EGRESO, @FECHA_HASTA) >= @FECHA_DESDE", CN)
                    CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    CMD.Parameters.AddWithValue("@LEGAJO", legajo)
                    CMD.Parameters.AddWithValue("@FECHA_DESDE", fechadesde)
                    CMD.Parameters.AddWithValue("@FECHA_HASTA", fechahasta)
                    If CInt(CMD.ExecuteScalar) > 0 Then legajos_en_tabla_legajos.Add(legajo)
                End Using

                ' Counts payslip rows for this legajo in the active ANIO and MES; any count above
                ' zero marks it as liquidated, whatever its employment dates.
                sql931 = "SELECT COUNT(DISTINCT LEGAJO) FROM SJ_LIQUIDACIONES_RECIBOS" & _
                " WHERE REGISTRO_CUIT = @REGISTRO_CUIT" & _
                " AND LEGAJO = @LEGAJO" & _
                " AND ANIO = @ANIO" & _
                " AND MES = @MES"

                Using CMD As New SqlCommand(sql931, CN)
                    CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    CMD.Parameters.AddWithValue("@LEGAJO", legajo)
                    CMD.Parameters.AddWithValue("@ANIO", CInt(SJ_ANIO_ACTIVADO))
                    CMD.Parameters.AddWithValue("@MES", CInt(SJ_MES_ACTIVADO))
                    If CInt(CMD.ExecuteScalar) > 0 Then
                        legajos_con_liquidacion_del_periodo.Add(legajo)
                    End If
                End Using

            Next R

            ToolStripProgressBar.Minimum = 0
            ' The maximum is the sum of both lists and Value is i + j. A legajo in both lists
            ' advances i and j together, so the bar finishes exactly at Maximum.
            ToolStripProgressBar.Maximum = legajos_en_tabla_legajos.Count + legajos_con_liquidacion_del_periodo.Count

            '----------------------------------------------------
            'RECORRER LAS LISTAS HASTA CUMPLIR
            '----------------------------------------------------
            Dim i As Integer = 0
            Dim j As Integer = 0
            ' Sorted merge: a value in both lists is sent once with False, a value only in the
            ' employed list goes with False, and a value only in the payslip list goes with True.
            ' For example, employed {3,5} and paid {5,7} gives 3 False, 5 False and 7 True. The
            ' loop stops as soon as either list is used up.
            Do While i <= legajos_en_tabla_legajos.Count - 1 And j <= legajos_con_liquidacion_del_periodo.Count - 1

                ' Exit Sub from inside the Using block still closes the connection.
                If cancelado Then Exit Sub

                If legajos_en_tabla_legajos(i) = legajos_con_liquidacion_del_periodo(j) _
                Then 'SE RECORRE i Y se recorre j (son iguales)
                    'OPERAR SOBRE ESTE <<<
                    AgregarREGISTROS931(legajos_en_tabla_legajos(i), False)
                    i += 1
                    j += 1
                ElseIf legajos_en_tabla_legajos(i) < legajos_con_liquidacion_del_periodo(j) _
                Then 'SOLO SE RECORRE i
                    'OPERAR SOBRE ESTE <<<
                    AgregarREGISTROS931(legajos_en_tabla_legajos(i), False)
                    i += 1
                Else 'SOLO SE RECORRE J
                    'OPERAR SOBRE ESTE <<<
                    AgregarREGISTROS931(legajos_con_liquidacion_del_periodo(j), True)
                    j += 1
                End If

                ToolStripProgressBar.Value = i + j
                ' DoEvents keeps the form responsive and lets events that set cancelado run
                ' between legajos.
                Application.DoEvents()

            Loop

' Drains the employed legajos left after the payslip list ran out; at most one of this block and
' the next has entries left.
notenga:    If i <= legajos_en_tabla_legajos.Count - 1 Then

                'AGREGAR ESTE CON "false"

                If cancelado Then Exit Sub

                AgregarREGISTROS931(legajos_en_tabla_legajos(i), False)
                i += 1

                ToolStripProgressBar.Value = i + j
                Application.DoEvents()

                GoTo notenga

            End If

' Drains the legajos with payslips left after the employed list ran out; they were not employed in
' the period, so they go with True.
notengo:    If j <= legajos_con_liquidacion_del_periodo.Count - 1 Then

                'AGREGAR ESTE CON "true"

                If cancelado Then Exit Sub

                AgregarREGISTROS931(legajos_con_liquidacion_del_periodo(j), True)
                j += 1

                ToolStripProgressBar.Value = i + j
                Application.DoEvents()

                GoTo notengo

            End If

        End Using

    End Sub

End Class
