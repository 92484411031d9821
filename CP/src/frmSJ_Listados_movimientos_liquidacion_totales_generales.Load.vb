' Sets up the form when it loads: it places the window at the screen's top-left and maximizes it.
' When SJ_ANIO_ACTIVADO is set, it fills the period box and then calls CargarLV.
Imports CP.GalteMex
Imports CP.Fenix_Facturacion_Electronica
Imports CP.ElvoRio
Imports CrystalDecisions.CrystalReports.Engine
Imports CP.Melrilia_Seguridad_SQL_Server
Imports System.Management
Imports CP.Fenix_Mensajes_Pantalla
Imports CP.Melrilia_Driver_HARDKey
Imports CrystalDecisions.Shared
Imports CP.Melrilia_CP_Codigo_estatico_para_liquidacion
Imports CP.Melrilia_Encripta_Lib
Imports CP.Melrilia_Logger
Imports CP.Melrilia_CP_Codigo_estatico_para_reporte
Partial Public Class frmSJ_Listados_movimientos_liquidacion_totales_generales
    Inherits System.Windows.Forms.Form

    Private Sub frmListadosMovimientosLiquidacionListadosPorConceptosAgrupadoPlanilla_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Agregado 2019-01-31
        Me.Top = 0
        Me.Left = 0
        WindowState = FormWindowState.Maximized

        If SJ_ANIO_ACTIVADO <> Nothing Then
            ' The liquidation number is zero-padded to two digits, so 3 appears as "03" after the
            ' hyphen.
            txtPeriodo.Text = SJ_PERIODO_ACTIVO() & "-" & Format(SJ_LIQUIDACION_ACTIVADO, "00")
            ' Skipped entirely when SJ_ANIO_ACTIVADO is unset.
            CargarLV()
        End If
    End Sub

End Class
