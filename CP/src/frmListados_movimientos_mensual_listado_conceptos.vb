' Declares the controls of a Windows Forms form and its Dispose override, as the designer half of
' a partial class. A tab control holds list views on separate tab pages, each list view followed
' by its column headers. A toolbar of buttons, a status strip, a save-file dialog, an image list,
' two labels and a search button sit alongside. Dispose releases the component container first and
' then hands off to the base form.
Imports CP.DataCP
Imports CP.General
Imports CrystalDecisions.CrystalReports.Engine

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmListados_movimientos_mensual_listado_conceptos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any method of this class with a matching Handles clause receive the events
    ''' of the control stored here. Assigning a new control to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents SaveDlg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Tab control whose pages group the selection lists declared below; tab page names suggest
    ''' areas, categories, situation, liquidation and planillas.
    ''' </summary>
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents TabPage As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPageArea As System.Windows.Forms.TabPage
    Friend WithEvents lvAreas As System.Windows.Forms.ListView
    Friend WithEvents lvcAreas As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcAreas_codigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcAreas_descripcion As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPageCategoria As System.Windows.Forms.TabPage
    Friend WithEvents lvCategorias As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPageSituacion As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The four headers after this list view give it one more column than the area, category and
    ''' situation lists.
    ''' </summary>
    Friend WithEvents lvSituacion As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPageLiquidacion As System.Windows.Forms.TabPage
    Friend WithEvents lvLiquidacion As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPagePlanilla As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Seven column headers follow, the widest list on the form.
    ''' </summary>
    Friend WithEvents lvPlanillas As System.Windows.Forms.ListView
    Friend WithEvents lvc As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcCodigo_area As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcDescripcion_area As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcCodigo_particion As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcDescripcion_particion As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcPlanilla As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcLiquidacion As System.Windows.Forms.ColumnHeader
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Toolbar whose buttons are separated by the ToolStripSeparator fields declared between them.
    ''' </summary>
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents PantallaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImpresoraToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExcelToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SeleccionarTodoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeseleccionarTodoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MailToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdBuscarConcepto As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base form's cleanup run even when releasing the container throws.
        Try
            ' When disposing is False the call comes from finalization, so the managed container
            ' is left alone. The Nothing check covers a form whose designer added no container
            ' components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in every case and releases the form's own window and controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
