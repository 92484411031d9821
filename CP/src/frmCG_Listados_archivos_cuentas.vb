' Lists the chart of accounts for the current REGISTRO_CUIT and EJERCICIO, showing it on screen
' and letting the user print it or export it to Excel. On load, one SQL query fills dtCUENTAS and
' binds it sorted by CODIGO. The print button passes connection data and parameters to a Crystal
' report, which runs its own query, and shows it in a shared modal viewer. The Excel button runs
' the same query again, ordered by CODIGO, and writes it cell by cell through COM Interop using
' the column layout in dtEncabezadoXLSX. It then saves the workbook, quits Excel, releases the COM
' objects and opens the saved file.
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices

Imports CrystalDecisions.CrystalReports.Engine

Imports GalteMex

Public Class frmCG_Listados_archivos_cuentas

  ''' <summary>
  ''' Holds the accounts loaded on form load; TotalizaRegistros counts its rows.
  ''' </summary>
  Private dtCUENTAS As New DataTable
  Private bsCUENTAS As New BindingSource
  ''' <summary>
  ''' Column layout for the Excel export: each row maps a result column (CAMPO) to a header text
  ''' (LEYENDA), and row order is the sheet's column order.
  ''' </summary>
  Private dtEncabezadoXLSX As New DataTable

  Public Sub New()

    InitializeComponent()

    ' ********************************************************************************************************
    ' Crea el data table para imprimir el listado
    ' ********************************************************************************************************
    dtEncabezadoXLSX = New DataTable
    ' Rows below write "campo", "leyenda" and so on in lower case; DataTable column lookup falls
    ' back to a case-insensitive match, so they resolve to these columns.
    dtEncabezadoXLSX.Columns.Add("CAMPO", GetType(String))
    dtEncabezadoXLSX.Columns.Add("LEYENDA", GetType(String))
    dtEncabezadoXLSX.Columns.Add("ALINEADO", GetType(String))
    dtEncabezadoXLSX.Columns.Add("TOTALIZA", GetType(Boolean))
    dtEncabezadoXLSX.Columns.Add("FORMATO", GetType(String))

    Dim drEncabezadoXLSX As DataRow

    ' FORMATO is left unset on both rows, so it stays DBNull, ToString gives "" and the export
    ' applies no NumberFormat to these columns.
    drEncabezadoXLSX = dtEncabezadoXLSX.NewRow
    drEncabezadoXLSX("campo") = "CODIGO"
    drEncabezadoXLSX("leyenda") = "CODIGO"
    drEncabezadoXLSX("alineado") = "IZQUIERDA"
    drEncabezadoXLSX("totaliza") = False
    dtEncabezadoXLSX.Rows.Add(drEncabezadoXLSX)

    drEncabezadoXLSX = dtEncabezadoXLSX.NewRow
    drEncabezadoXLSX("campo") = "DESCRIPCION"
    drEncabezadoXLSX("leyenda") = "DESCRIPCION"
    drEncabezadoXLSX("alineado") = "IZQUIERDA"
    drEncabezadoXLSX("totaliza") = False
    dtEncabezadoXLSX.Rows.Add(drEncabezadoXLSX)

  End Sub

  Private Sub frmCG_Listados_archivos_cuentas_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

    Me.WindowState = FormWindowState.Maximized

    Using cnSQL As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

      cnSQL.Open()

      Dim strSQL As String

      ' The LEFT JOINs keep accounts that have no type, value type, parent or adjustment account,
      ' which then get NULL in those columns. The self-joins match parent and adjustment accounts
      ' only within the same CUIT and EJERCICIO.
      strSQL =
      "
      SELECT CG_TABLA_CUENTAS.*,                                  
      CG_TABLA_CUENTAS.CODIGO + CG_TABLA_CUENTAS.DESCRIPCION + CG_TIPOS_CUENTA.DESCRIPCION AS TEXTO_BUSCAR, 
      CG_TIPOS_CUENTA.DESCRIPCION AS DESCRIPCION_TIPO,
      CG_TIPOS_VALOR.DESCRIPCION AS DESCRIPCION_TIPO_VALOR,
      CUENTAS_PADRE.CODIGO AS CODIGO_CUENTA_PADRE,
      CUENTAS_AJUSTE.CODIGO AS CODIGO_CUENTA_AJUSTE
      FROM CG_TABLA_CUENTAS 
      LEFT JOIN CG_TIPOS_CUENTA ON CG_TIPOS_CUENTA.TIPO = CG_TABLA_CUENTAS.TIPO 
      LEFT JOIN CG_TIPOS_VALOR ON CG_TIPOS_VALOR.TIPO = CG_TABLA_CUENTAS.TIPO_VALOR
      LEFT JOIN CG_TABLA_CUENTAS AS CUENTAS_PADRE ON CUENTAS_PADRE.REGISTRO_CUIT = CG_TABLA_CUENTAS.REGISTRO_CUIT AND CUENTAS_PADRE.EJERCICIO = CG_TABLA_CUENTAS.EJERCICIO AND CUENTAS_PADRE.REGISTRO = CG_TABLA_CUENTAS.REGISTRO_CUENTA_SUPERIOR
      LEFT JOIN CG_TABLA_CUENTAS AS CUENTAS_AJUSTE ON CUENTAS_AJUSTE.REGISTRO_CUIT = CG_TABLA_CUENTAS.REGISTRO_CUIT AND CUENTAS_AJUSTE.EJERCICIO = CG_TABLA_CUENTAS.EJERCICIO AND CUENTAS_AJUSTE.REGISTRO = CG_TABLA_CUENTAS.REGISTRO_CUENTA_AJUSTE
       WHERE CG_TABLA_CUENTAS.REGISTRO_CUIT = @REGISTRO_CUIT AND CG_TABLA_CUENTAS.EJERCICIO = @EJERCICIO"


      Using daCUENTAS As New SqlClient.SqlDataAdapter(strSQL, cnSQL)

        daCUENTAS.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        ' CInt throws if CG_EJERCICIO is not numeric, before any data is read.
        daCUENTAS.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CInt(CG_EJERCICIO))

        daCUENTAS.Fill(dtCUENTAS)

        bsCUENTAS.DataSource = dtCUENTAS
        ' Sorting happens in the BindingSource view; dtCUENTAS itself keeps the order in which the
        ' query returned the rows.
        bsCUENTAS.Sort = "CODIGO"

        dg.AutoGenerateColumns = False
        dg.DataSource = bsCUENTAS

        TotalizaRegistros()


      End Using

    End Using

  End Sub

  Private Sub TotalizaRegistros()
    ' Counts every row of the underlying table, not only the rows visible through a filtered
    ' BindingSource view.
    RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dtCUENTAS.Rows.Count.ToString
  End Sub

  Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click

    Me.Close()

  End Sub

  Private Sub ImpresoraToolStripButton_Click(sender As Object, e As EventArgs) Handles ImpresoraToolStripButton.Click

    Dim cr As New crCG_Listados_archivos_cuentas

    ' Points the report's first data source at the application's server and database, so the
    ' report reads live data rather than data from this form.
    cr.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER,
                                                   NOMBRE_BASE_DATOS,
                                                   INTEGRATED_SECURITY)

    cr.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER,
                                            PASSWORD_SQLSERVER)

    cr.VerifyDatabase()

    cr.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
    cr.SetParameterValue("EJERCICIO", CG_EJERCICIO)

    ' Company name and address come from the CUIT table for the same REGISTRO_CUIT used to filter
    ' the accounts.
    cr.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
    cr.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
    cr.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

    frmReportesViewer.crv.ReportSource = cr
    frmReportesViewer.Text = Me.Text
    ' The viewer is shown modally and disposed afterwards, so its next use gets a fresh default
    ' instance; the report is closed only after the viewer returns.
    frmReportesViewer.ShowDialog()
    frmReportesViewer.Dispose()
    cr.Close()
    cr.Dispose()


    Me.Cursor = Cursors.Default

  End Sub

  Private Sub ExcelToolStripButton_Click(sender As Object, e As EventArgs) Handles ExcelToolStripButton.Click
    Dim ArchivoCreado As Boolean = True
    Dim nombre_file_en_pc As String = ""

    nombre_file_en_pc = "LISTADO DE CUENTAS DE COSTO"

    SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
    SaveDlg.DefaultExt = "XLSX"
    SaveDlg.FileName = nombre_file_en_pc
    SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    Dim resultado As DialogResult = SaveDlg.ShowDialog()
    ' Any result other than Cancel proceeds, using the path chosen in the dialog.
    If resultado <> DialogResult.Cancel Then
      nombre_file_en_pc = SaveDlg.FileName

      '------- creamos las variables 
      ProcesandoToolStripStatusLabel.Text = "Procesando..."
      Me.Cursor = Cursors.WaitCursor
      Dim appXL As Excel.Application
      Dim wbXl As Excel.Workbook = Nothing
      Dim shXL As Excel.Worksheet = Nothing

      ' Start Excel And get Application object.
      appXL = New Excel.Application
      Try

      ' Get a new workbook.
      wbXl = appXL.Workbooks.Add
      '---------- agregado
      ' ---- ocultar los mensajes en excel 
      appXL.DisplayAlerts = False

      ' Add table headers going cell by cell.
      shXL = wbXl.Sheets(1)

      shXL.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
      shXL.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT) & " - " & oTABLA_CUIT.SELECT_LOCALIDAD(REGISTRO_CUIT) & " - " & oTIPOS_PROVINCIAS.SELECT_NOMBRE(oTABLA_CUIT.SELECT_CODIGO_PROVINCIA(REGISTRO_CUIT))
      ' The leading apostrophe makes Excel store the CUIT as text, keeping its exact characters
      ' instead of reading it as a number.
      shXL.Cells(3, 1) = "'CUIT: " & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)


      shXL.Cells(5, 1) = "LISTADO DE CUENTA DE COSTO"
      shXL.Range(shXL.Cells(5, 1), shXL.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

      ' Header row of the listing; data rows start at fila + 1, so the first account goes on row
      ' 8.
      Dim fila As Integer = 7

      Dim columna As Integer = 0
      For columna = 0 To dtEncabezadoXLSX.Rows.Count - 1

        shXL.Cells(fila, columna + 1) = dtEncabezadoXLSX.Rows(columna)("leyenda")

      Next columna
      ' ' bordes superior e inferior del header 
      Dim miRange As Excel.Range = shXL.Range(shXL.Cells(fila, 1), shXL.Cells(fila, dtEncabezadoXLSX.Rows.Count))
      miRange.VerticalAlignment = Excel.XlVAlign.xlVAlignTop

      Dim linea1 As Excel.Border
      linea1 = miRange.Borders(Excel.XlBordersIndex.xlEdgeTop)
      linea1.LineStyle = Excel.XlLineStyle.xlContinuous
      linea1.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

      Dim linea2 As Excel.Border
      linea2 = miRange.Borders(Excel.XlBordersIndex.xlEdgeBottom)
      linea2.LineStyle = Excel.XlLineStyle.xlContinuous
      linea2.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
      ' The border and range wrappers are released right away; only the sheet, workbook and
      ' application are released in Finally.
      LiberarObjetoCOM(linea1)
      LiberarObjetoCOM(linea2)
      LiberarObjetoCOM(miRange)

      Dim dt As New DataTable

      Using cnSQL As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

        ' Same query as on load, plus ORDER BY CODIGO, so sheet rows follow account code order.
        Using da As New SqlClient.SqlDataAdapter("
      SELECT CG_TABLA_CUENTAS.*,                                  
      CG_TABLA_CUENTAS.CODIGO + CG_TABLA_CUENTAS.DESCRIPCION + CG_TIPOS_CUENTA.DESCRIPCION AS TEXTO_BUSCAR, 
      CG_TIPOS_CUENTA.DESCRIPCION AS DESCRIPCION_TIPO,
      CG_TIPOS_VALOR.DESCRIPCION AS DESCRIPCION_TIPO_VALOR,
      CUENTAS_PADRE.CODIGO AS CODIGO_CUENTA_PADRE,
      CUENTAS_AJUSTE.CODIGO AS CODIGO_CUENTA_AJUSTE
      FROM CG_TABLA_CUENTAS 
      LEFT JOIN CG_TIPOS_CUENTA ON CG_TIPOS_CUENTA.TIPO = CG_TABLA_CUENTAS.TIPO 
      LEFT JOIN CG_TIPOS_VALOR ON CG_TIPOS_VALOR.TIPO = CG_TABLA_CUENTAS.TIPO_VALOR
      LEFT JOIN CG_TABLA_CUENTAS AS CUENTAS_PADRE ON CUENTAS_PADRE.REGISTRO_CUIT = CG_TABLA_CUENTAS.REGISTRO_CUIT AND CUENTAS_PADRE.EJERCICIO = CG_TABLA_CUENTAS.EJERCICIO AND CUENTAS_PADRE.REGISTRO = CG_TABLA_CUENTAS.REGISTRO_CUENTA_SUPERIOR
      LEFT JOIN CG_TABLA_CUENTAS AS CUENTAS_AJUSTE ON CUENTAS_AJUSTE.REGISTRO_CUIT = CG_TABLA_CUENTAS.REGISTRO_CUIT AND CUENTAS_AJUSTE.EJERCICIO = CG_TABLA_CUENTAS.EJERCICIO AND CUENTAS_AJUSTE.REGISTRO = CG_TABLA_CUENTAS.REGISTRO_CUENTA_AJUSTE
       WHERE CG_TABLA_CUENTAS.REGISTRO_CUIT = @REGISTRO_CUIT AND CG_TABLA_CUENTAS.EJERCICIO = @EJERCICIO ORDER BY CG_TABLA_CUENTAS.CODIGO", cnSQL)

          da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
          da.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CInt(CG_EJERCICIO))

          da.Fill(dt)
        End Using

      End Using

      Dim fila_dato As Integer

      For fila_dato = 0 To dt.Rows.Count - 1

        For columna = 0 To dtEncabezadoXLSX.Rows.Count - 1

          ' The value is taken from the result column named in CAMPO. With 3 accounts, they land
          ' on rows 8, 9 and 10 (fila + 1 + fila_dato).
          shXL.Cells(fila + 1 + fila_dato, columna + 1) = dt.Rows(fila_dato)(dtEncabezadoXLSX.Rows(columna)("campo").ToString)

        Next columna

      Next fila_dato

      For columna = 0 To dtEncabezadoXLSX.Rows.Count - 1
        ' Applies a number format only to layout rows whose FORMATO is non-empty, over data rows
        ' fila + 1 through fila + row count.
        If dtEncabezadoXLSX.Rows(columna)("formato").ToString <> "" Then
          shXL.Range(shXL.Cells(fila + 1, columna + 1), shXL.Cells(fila + dt.Rows.Count, columna + 1)).NumberFormat = dtEncabezadoXLSX.Rows(columna)("formato").ToString
        End If
      Next columna

      '---- cambiar el color y estilo de los bordes 
      ' ' bordes superior e inferior del header 
      With shXL.Range(shXL.Cells(fila + dt.Rows.Count, 1), shXL.Cells(fila + dt.Rows.Count, dtEncabezadoXLSX.Rows.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
        .LineStyle = Excel.XlLineStyle.xlContinuous
        .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
      End With

      '---- hay que autoajustar la fila
      shXL.Range(shXL.Cells(fila, 1), shXL.Cells(fila + dt.Rows.Count + 1, shXL.Columns.Count)).Columns.AutoFit()

      Me.Cursor = Cursors.Default

      Try
        ' A failed save is reported and ArchivoCreado is set to False, so the file is not opened;
        ' the workbook is still closed below.
        wbXl.SaveAs(nombre_file_en_pc)
        ArchivoCreado = True
      Catch ex As Exception
        ArchivoCreado = False
        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try

      wbXl.Close()

      Finally
      ' Runs even if writing the sheet throws, so Excel quits and the sheet, workbook and
      ' application are released in that order.
      appXL.Quit()
      LiberarObjetoCOM(shXL)
      LiberarObjetoCOM(wbXl)
      LiberarObjetoCOM(appXL)

      appXL = Nothing
      End Try

      ' carga el archivo en excel
      If ArchivoCreado = True Then
        ' Opens the saved file through its file association, usually in Excel.
        System.Diagnostics.Process.Start(nombre_file_en_pc)
      End If
      ProcesandoToolStripStatusLabel.Text = ""

    End If
  End Sub

  Private Sub LiberarObjetoCOM(ByVal obj As Object)
    ' Skips Nothing and non-COM objects; ReleaseComObject drops the runtime wrapper's reference so
    ' Excel can shut down after Quit.
    If obj IsNot Nothing AndAlso Marshal.IsComObject(obj) Then
      Marshal.ReleaseComObject(obj)
    End If
  End Sub

  Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
    ' Reuses the cmdSalir handler so both exit controls close the form the same way.
    cmdSalir_Click(sender, e)
  End Sub

End Class
