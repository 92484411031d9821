Imports System.Data.SqlClient
Imports Fenix_Mensajes_Pantalla.Pantalla
Imports GalteMex

Imports DorbeVik.Codigo_estatico_para_liquidacion
Imports WelviLor.Codigo_estatico_para_reporte
Imports System.Management
Imports System.Runtime.CompilerServices




Imports Fenix_Facturacion_Electronica.ClsFenixFacturac
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Melrilia_CP_Seguridad_SQL_Server.Clase_conexion

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLI_Movimientos_ventas_facturacion_grabar
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even when disposing the components throws,
        ' so the window handle is still released.
        Try
            ' components stays Nothing when the designer added no components. When disposing is
            ' False the call comes from the finalizer, and managed objects must not be touched
            ' then.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This must run last and on every path. Skipping it leaves the native window and the
            ' base class resources undisposed.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Public PARAMETRO_REGISTRO As Integer

    ''' <summary>
    ''' Short is 0 until assigned, and 0 is indistinguishable from an assigned zero.
    ''' </summary>
    Dim CODIGO_COMPROBANTE_AFIP As Short 'solo para AFIP
    ''' <summary>
    ''' A Date field starts as 1/1/0001 (DateTime.MinValue), not as an empty value, so an unset date
    ''' passes any Is Nothing check.
    ''' </summary>
    Dim FECHA As Date 'solo para AFIP
    ''' <summary>
    ''' Decimal is base-10, so money amounts keep exact cents. It starts at 0.
    ''' </summary>
    Dim DESCUENTO As Decimal 'solo para AFIP

End Class
