' Declares the controls of a Windows form built around four tabs, each holding a list view with
' its own column headers, plus toolbar buttons to select all, select none and export, and a close
' button. The constructor calls InitializeComponent, which creates and lays out these controls, so
' none of the WithEvents fields should be used before it runs. Dispose releases the component
' container first and then hands off to the base form.
Imports CP.DLL.Gestor

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmListados_archivos_personal
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declared with Handles clauses receive these controls' events once
    ''' InitializeComponent assigns them.
    ''' </summary>
    Friend WithEvents lvcAreas_descripcion As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPageCategoria As System.Windows.Forms.TabPage
    Friend WithEvents lvCategorias As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPageSituacion As System.Windows.Forms.TabPage
    Friend WithEvents lvSituacion As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPageConvenio As System.Windows.Forms.TabPage
    Friend WithEvents lvConvenios As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents SeleccionarTodoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabPageGrupoLiquidacion As System.Windows.Forms.TabPage
    Friend WithEvents lvGruposLiquidacion As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SeleccionarNingunoToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportarMelriliaTPToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Created when the form is constructed, before the constructor body runs, so each form
    ''' instance has its own table and the field is never Nothing once the form exists.
    ''' </summary>
    Private dtColumnasXLSX As New DataSetListadosExportarExcel.EXCELDataTable

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when no container-owned components exist. A disposing value
            ' of False means a finalizer call, where other managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form still releases its handle and child controls even
            ' if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
