' Shows five tables in grids (padron, exported, omitted, errors and log) and walks the employee
' records of the active CUIT that were employed at any point in the active month, calling
' AddRegistro931 once for each distinct CUIL. The Load handler binds each table to its grid
' through its own BindingSource. PROCESO reads the records over one open SQL Server connection,
' updates the progress bar per row and stops early when cancelado is set. The month comes from
' SJ_ANIO_ACTIVADO and SJ_MES_ACTIVADO, and the employer comes from REGISTRO_CUIT.
Imports GalteMex
Imports System.Windows.Forms
Imports System.Data.SqlClient

Partial Public Class frmSJ_Listados_F931_V42_docentes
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
    Friend WithEvents ComoToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Reset to False at the start of each PROCESO run and checked once per record row.
    ''' </summary>
    Dim cancelado As Boolean = False

    ''' <summary>
    ''' Upper bound 11 gives twelve elements, indexes 0 to 11.
    ''' </summary>
    Dim SICOSS_REMUNERACION_MINIMO(11) As Decimal
    Dim SICOSS_REMUNERACION_MAXIMO(11) As Decimal

    ''' <summary>
    ''' The four record tables share the REGISTROS931 schema, so one set of grid column definitions
    ''' fits all of them.
    ''' </summary>
    Dim dtPadron As New DataSetLISTADOS_SICOSS.REGISTROS931DataTable
    Private bsPadron As New BindingSource

    Private dtExportado As New DataSetLISTADOS_SICOSS.REGISTROS931DataTable
    Private bsExportados As New BindingSource

    Dim dtOmitidos As New DataSetLISTADOS_SICOSS.REGISTROS931DataTable
    Dim bsOmitidos As New BindingSource

    Dim dtErrores As New DataSetLISTADOS_SICOSS.REGISTROS931DataTable
    Dim bsErrores As New BindingSource
    Dim dtLog As New DataSetLISTADOS_SICOSS.LOGDataTable
    Dim bsLog As New BindingSource

    Private total_remunerativos As Decimal = 0.0
    Private total_descuento As Decimal = 0.0
    Private total_sac As Decimal = 0.0
    Private total_no_remunerativos As Decimal = 0.0
    Private total_redondeo As Decimal = 0.0
    Private total_no_imponible_indemnizaciones As Decimal = 0.0
    Private total_tipo_sicoss_otros_no_imponibles As Decimal = 0.0
    Private total_remuneracion_esperada9 As Decimal = 0.0
    Private total_remuneracion9_en_datatable_errores As Decimal = 0.0
    Private renglon As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Turning AutoGenerateColumns off before setting DataSource makes each grid keep its designer
    ''' columns instead of adding one column per table field.
    ''' </summary>
    Private Sub frmListadosMovimientosMensualesExportaraSICOSS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized
        '---------------------------------------------------------------------------
        bsPadron.DataSource = dtPadron
        bsPadron.Sort = "NOMBRE"
        dgPadron.AutoGenerateColumns = False
        dgPadron.DataSource = bsPadron

        bsExportados.DataSource = dtExportado
        ' Exported rows are ordered by line number, while the padron, omitted and error grids are
        ' ordered by name.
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
        ' Day 0 of the following month is the last day of the active month; for month 4 this gives
        ' the 30th, and for month 12 the month overflows into the next year, which DateSerial
        ' handles.
        Dim PRIMER_FECHA As Date = DateSerial(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, 1)
        Dim ULTIMA_FECHA As Date = DateSerial(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO + 1, 0)
        '****************************************************************************
        Dim cuils_procesados As New List(Of String)

        Using CONEXION_SQLSERVER As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CONEXION_SQLSERVER.Open()
            Dim dtLEGAJOS As New DataTable
            ' A record counts when it started on or before the month's last day and either has no
            ' exit date (ISNULL substitutes the last day) or left on or after the first day.
            Dim SQL_SELECT_LEGAJOS As String = "
         SELECT 
         LEGAJO, 
         CUIL 
         FROM SJ_TABLA_LEGAJOS 
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND 
         FECHA_INGRESO <= @ULTIMA_FECHA AND 
         ISNULL(FECHA_EGRESO, @ULTIMA_FECHA) >= @PRIMER_FECHA ORDER BY LEGAJO"
            Using DA_SELECT_LEGAJOS As New SqlDataAdapter(SQL_SELECT_LEGAJOS, CONEXION_SQLSERVER)
                DA_SELECT_LEGAJOS.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                DA_SELECT_LEGAJOS.SelectCommand.Parameters.AddWithValue("@PRIMER_FECHA", PRIMER_FECHA)
                DA_SELECT_LEGAJOS.SelectCommand.Parameters.AddWithValue("@ULTIMA_FECHA", ULTIMA_FECHA)
                DA_SELECT_LEGAJOS.Fill(dtLEGAJOS)
            End Using
            ToolStripProgressBar.Minimum = 0
            ' The maximum equals the row count, and CONTADOR advances for every row, skipped
            ' duplicates included, so the bar reaches the maximum on the last row.
            ToolStripProgressBar.Maximum = dtLEGAJOS.Rows.Count
            Dim CONTADOR As Integer = 0
            For Each DR_LEGAJO As DataRow In dtLEGAJOS.Rows

                ' A CUIL appearing under several records is handled only once, and because the
                ' query sorts by LEGAJO, the lowest record number for that CUIL is the one passed
                ' on.
                If cuils_procesados.Contains(DR_LEGAJO("CUIL").ToString) = False Then
                    ' Column 0 is LEGAJO because of the SELECT order, and it is converted to
                    ' Integer implicitly.
                    Dim LEGAJO As Integer = DR_LEGAJO(0)

                    Dim SQL_SELECT_DISTINCT_LEGAJOS As String = "SELECT COUNT(DISTINCT LEGAJO) FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES"
                    Using COMM_SELECT_DISTINCT_LEGAJOS As New SqlCommand(SQL_SELECT_DISTINCT_LEGAJOS, CONEXION_SQLSERVER)
                        COMM_SELECT_DISTINCT_LEGAJOS.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        COMM_SELECT_DISTINCT_LEGAJOS.Parameters.AddWithValue("@LEGAJO", LEGAJO)
                        COMM_SELECT_DISTINCT_LEGAJOS.Parameters.AddWithValue("@ANIO", CInt(SJ_ANIO_ACTIVADO))
                        COMM_SELECT_DISTINCT_LEGAJOS.Parameters.AddWithValue("@MES", CInt(SJ_MES_ACTIVADO))
                        Dim CONTEO_DISTINCT As Integer = COMM_SELECT_DISTINCT_LEGAJOS.ExecuteScalar
                    End Using


                    AddRegistro931(LEGAJO)
                    ' The CUIL is added only after AddRegistro931 returns, so an exception there
                    ' leaves it unmarked.
                    cuils_procesados.Add(DR_LEGAJO("CUIL").ToString)

                End If

                If cancelado = True Then
                    ' Leaving from inside the Using block still disposes the connection, so a
                    ' cancelled run closes it the same way a finished run does.
                    Exit Sub
                End If
                ' Running pending UI events here keeps the form responsive, and any change they
                ' make to cancelado is seen on the next row.
                Application.DoEvents()
                CONTADOR = CONTADOR + 1
                ToolStripProgressBar.Value = CONTADOR
            Next
        End Using
    End Sub

End Class
