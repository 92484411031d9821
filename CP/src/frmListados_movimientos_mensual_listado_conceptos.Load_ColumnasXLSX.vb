' Builds the column layout used for spreadsheet export and prepares the form when it opens. The
' constructor appends nine rows to dtColumnasXLSX, each holding a source field, a heading, an
' alignment and a number format. The load handler only sets the window's position and size and may
' preset txtPeriodo.
Imports CP.DataSetListados
Imports System.Data.SqlClient
Imports Sylania_Facturacion_Electronica
Imports CP.Melrilia_Listados
Imports CP.Melrilia_CP_Seguridad_SQL_Server
Imports GalteMex
Partial Public Class frmListados_movimientos_mensual_listado_conceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One row per exported column, appended in the constructor in order from LEGAJO to MONTO.
    ''' </summary>
    Dim dtColumnasXLSX As New DataSetListadosExportarExcel.EXCELDataTable   '26/12/2019
    Dim periodo_mostrado As String = ""  '30/11/2020
    Dim codigo_mostrado As String = ""  '30/11/2020
    Private Sub frmListados_movimientos_mensual_listado_conceptos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized
        ' The period box is prefilled only when SJ_ANIO_ACTIVADO is true; otherwise it keeps its
        ' designer value.
        If SJ_ANIO_ACTIVADO Then txtPeriodo.Text = SJ_PERIODO_ACTIVO()

    End Sub
    Public Sub New()
        InitializeComponent()
        ' Each row gets the table's schema from NewEXCELRow and belongs to the table only after
        ' Rows.Add; assigning an item name missing from that schema fails at run time.
        Dim dr As DataSetListadosExportarExcel.EXCELRow
        dr = dtColumnasXLSX.NewEXCELRow
        dr.Item("campo") = "LEGAJO"
        dr.Item("leyenda") = "LEGAJO"
        dr.Item("alineado") = "IZQUIERDA"
        dr.Item("formato") = ""
        dtColumnasXLSX.Rows.Add(dr)
        dr = dtColumnasXLSX.NewEXCELRow
        dr.Item("campo") = "NOMBRE"
        dr.Item("leyenda") = "NOMBRE"
        dr.Item("alineado") = "IZQUIERDA"
        dr.Item("formato") = ""

        dtColumnasXLSX.Rows.Add(dr)
        dr = dtColumnasXLSX.NewEXCELRow
        dr.Item("campo") = "CUIL"
        dr.Item("leyenda") = "CUIL"
        dr.Item("alineado") = "IZQUIERDA"
        dr.Item("formato") = ""
        dtColumnasXLSX.Rows.Add(dr)
        dr = dtColumnasXLSX.NewEXCELRow
        dr.Item("campo") = "DESCRIPCION_CATEGORIA"
        ' Here campo and leyenda differ: the field DESCRIPCION_CATEGORIA is headed CATEGORIA.
        dr.Item("leyenda") = "CATEGORIA"
        dr.Item("alineado") = "IZQUIERDA"
        dr.Item("formato") = ""
        dtColumnasXLSX.Rows.Add(dr)
        dr = dtColumnasXLSX.NewEXCELRow
        dr.Item("campo") = "IMPORTE"
        dr.Item("leyenda") = "IMPORTE"
        dr.Item("alineado") = "DERECHA"
        ' The pattern groups thousands and shows two to eight decimals, so 1234.5 appears as
        ' 1,234.50.
        dr.Item("formato") = "#,###,##0.00######"
        dtColumnasXLSX.Rows.Add(dr)

        dr = dtColumnasXLSX.NewEXCELRow
        dr.Item("campo") = "PORCENTAJE"
        dr.Item("leyenda") = "PORCENTAJE"
        dr.Item("alineado") = "DERECHA"
        dr.Item("formato") = "#,###,##0.00######"
        dtColumnasXLSX.Rows.Add(dr)

        dr = dtColumnasXLSX.NewEXCELRow
        dr.Item("campo") = "PRECIO"
        dr.Item("leyenda") = "PRECIO"
        dr.Item("alineado") = "DERECHA"
        dr.Item("formato") = "#,###,##0.00######"
        dtColumnasXLSX.Rows.Add(dr)

        dr = dtColumnasXLSX.NewEXCELRow
        dr.Item("campo") = "CANTIDAD"
        dr.Item("leyenda") = "CANTIDAD"
        dr.Item("alineado") = "DERECHA"
        dr.Item("formato") = "#,###,##0.00######"
        dtColumnasXLSX.Rows.Add(dr)

        dr = dtColumnasXLSX.NewEXCELRow
        dr.Item("campo") = "MONTO"
        dr.Item("leyenda") = "MONTO"
        dr.Item("alineado") = "DERECHA"
        dr.Item("formato") = "#,###,##0.00######"
        dtColumnasXLSX.Rows.Add(dr)


    End Sub

End Class
