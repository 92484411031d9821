' Holds the designer-side part of a Windows form: its toolbar, tree view, status and label
' controls, its disposal logic and its form-level working state. The working state is a set of
' typed data tables from DataSetSM_Listados_libro_sueldos_digital, most paired with a
' BindingSource, plus a StreamWriter and a flag. All tables are created as field initializers, so
' they exist before the constructor runs. The controls exist only after InitializeComponent runs.
Imports Dwg_Imp_T60.Imp_T60_IP
Imports Dwg_Imp_T60.Imp_T60
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO
Imports Sylania.clsMD5


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSJ_Listados_movimientos_lsd_v41b
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components container
        ' throws.
        Try
            ' The container is disposed only on an explicit Dispose (disposing True), and only if
            ' one was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses attach to these controls' events.
    ''' </summary>
    Friend WithEvents ToolStripProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents txtCantidad_errores As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GrabarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tv As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PeferenciasToolStripButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ExcluirLegajoConErroresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CódigosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImpresoraToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ComoToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtGrupo_descripcion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtGrupo As System.Windows.Forms.ToolStripStatusLabel

    ''' <summary>
    ''' A Byte holds only 0 to 255.
    ''' </summary>
    Dim TIPO_EMPLEADOR As Byte
    Dim IDENTIFICACION_ENVIO As String
    Dim OPCION As String

    ''' <summary>
    ''' Field initializers run before the constructor body, so every table exists before
    ''' InitializeComponent.
    ''' </summary>
    Dim dtLEGAJOS As New DataSetSM_Listados_libro_sueldos_digital.LEGAJOSDataTable
    
    Dim dtPADRON As New DataSetSM_Listados_libro_sueldos_digital.PADRONDataTable
    ''' <summary>
    ''' No DataSource is assigned here, so the binding source is empty until one is set.
    ''' </summary>
    Dim bsPadron As New BindingSource
    
    ''' <summary>
    ''' dtEXPORTAR, dtOMITIDOS and dtERRORES share the PADRONDataTable type with dtPADRON, so all
    ''' four have the same columns.
    ''' </summary>
    Dim dtEXPORTAR As New DataSetSM_Listados_libro_sueldos_digital.PADRONDataTable
    Dim bsExportados As New BindingSource
    
    Dim dtOMITIDOS As New DataSetSM_Listados_libro_sueldos_digital.PADRONDataTable
    Dim bsOmitidos As New BindingSource

    Dim dtERRORES As New DataSetSM_Listados_libro_sueldos_digital.PADRONDataTable
    Dim bsErrores As New BindingSource

    Dim dtRESUMEN As New DataSetSM_Listados_libro_sueldos_digital.RESUMENDataTable
    Dim bsRESUMEN As New BindingSource

    Dim dtOBSERVACIONES As New DataSetSM_Listados_libro_sueldos_digital.OBSERVACIONESDataTable
    Dim bsOBSERVACIONES As New BindingSource

    Dim dtLog As New DataSetSM_Listados_libro_sueldos_digital.LOGDataTable
    Dim bsLog As New BindingSource
    ''' <summary>
    ''' sw starts as Nothing and must be assigned before any write.
    ''' </summary>
    Dim sw As StreamWriter
    ''' <summary>
    ''' error_critico starts as False.
    ''' </summary>
    Dim error_critico As Boolean

    ''' <summary>
    ''' The WithEvents control fields stay Nothing until InitializeComponent creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
