' Holds the designer-side half of a Windows Forms form: the constructor that builds its controls,
' the Dispose override that releases designer components, the WithEvents control fields, and the
' form-level state. That state is a set of typed data tables from one dataset schema, most paired
' with a BindingSource, plus three scalar settings and a StreamWriter, all of them shared by the
' form's methods.
Imports CP.Errores
Imports System.Data.SqlClient
Imports System.ComponentModel

Imports CP.Seguridad
Imports Sylania.Textos
Imports CP.Datos
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CP.Reportes
Imports CP.ExportarResultados
Imports System.IO
Imports CP.Listados


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmSJ_Listados_movimientos_lsd_docentes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates the designer's controls, so every control field below stays
    ''' Nothing until this call has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Form is still disposed even if disposing the components
        ' throws.
        Try
            ' The components are disposed only on an explicit Dispose(True), not from the
            ' finalizer path, and only when the designer actually created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach event handlers to these controls, and assigning a new
    ''' control to a field moves those handlers onto it.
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

#Region "Atributos"

    Dim TIPO_EMPLEADOR As Byte
    Dim IDENTIFICACION_ENVIO As String
    Dim OPCION As String

    ''' <summary>
    ''' dtLEGAJOS is the only table here with no BindingSource paired with it.
    ''' </summary>
    Dim dtLEGAJOS As New DataSetSM_Listados_libro_sueldos_digital.LEGAJOSDataTable
    Dim dtPADRON As New DataSetSM_Listados_libro_sueldos_digital.PADRONDataTable
    ''' <summary>
    ''' Each BindingSource starts with no DataSource, so a control bound to it shows nothing until
    ''' it is pointed at its table.
    ''' </summary>
    Dim bsPadron As New BindingSource

    ''' <summary>
    ''' dtEXPORTAR, dtOMITIDOS and dtERRORES share dtPADRON's PADRON schema, so rows can be copied
    ''' among these tables column for column.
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
    ''' sw starts as Nothing and must be opened before any write, then closed so its buffered text
    ''' is flushed.
    ''' </summary>
    Dim sw As StreamWriter
#End Region

End Class
