' Declares a single public string array, shared for the whole program, that any code in the
' project can read or fill.
Imports System.Drawing.Printing
Imports Fenix_Facturacion_Electronica.com.fenix.facturacionElectronica.clases
Imports GalteMex.CPLogicaDatos
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Windows.Forms
Imports MELRILIA_SJ_Codigo_estático_para_liquidación
Imports MELRILIA_SJ_Codigo_estático_para_reporte

Module SJ_Module1
    ''' <summary>
    ''' The bound 12 is an upper index, so the array holds 13 slots, indices 0 through 12.
    ''' </summary>
    Public aTIPOS_MES(12) As String
End Module
