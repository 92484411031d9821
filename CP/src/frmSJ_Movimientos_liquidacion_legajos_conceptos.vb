' Declares the controls of a Windows Forms screen: grid columns, labels, a toolbar with its
' buttons, separators and drop-down menu items, and two status-bar labels. It also overrides
' Dispose so that the designer's component container is released before the base form's cleanup.
' The controls are declared WithEvents, so event handlers in other parts of this partial class can
' attach to them with Handles clauses. The six private fields at the end are class-level state
' shared by every part of the class, and they start at zero until assigned.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if releasing the components throws.
        Try
            ' Components are released only on explicit disposal (disposing True) and not on the
            ' finalizer path. The null check covers a form whose container was never created.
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
    ''' Being WithEvents means that assigning a new column object to one of these fields moves any
    ''' Handles-bound handlers to the new object. Friend access lets other code in the same assembly
    ''' reach the column.
    ''' </summary>
    Friend WithEvents dgcMontoComentarios As DataGridViewTextBoxColumn
    Friend WithEvents Column11 As DataGridViewTextBoxColumn
    Friend WithEvents Column12 As DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluirLegajo As DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluirNombre As DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluirIncluir As DataGridViewCheckBoxColumn
    Friend WithEvents dgcIncluirComentarios As DataGridViewTextBoxColumn
    Friend WithEvents Column13 As DataGridViewTextBoxColumn
    Friend WithEvents Column14 As DataGridViewTextBoxColumn
    Friend WithEvents dgcActivoLegajo As DataGridViewTextBoxColumn
    Friend WithEvents dgcActivoNombre As DataGridViewTextBoxColumn
    Friend WithEvents dgcActivoComentarios As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents dgcCodigo As DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents Column17 As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Despite its prefix, txtTitulo is a Label and cannot be edited by the user.
    ''' </summary>
    Friend WithEvents txtTitulo As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents MenuToolStrip As ToolStrip
    Friend WithEvents NuevoToolStripButton As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ModificarToolStripButton As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents BorrarToolStripButton As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents AgregarGrupoToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    ''' <summary>
    ''' The three or four Desde menu items that follow are entries of this drop-down button, not
    ''' stand-alone toolbar buttons.
    ''' </summary>
    Friend WithEvents ToolStripButton3 As ToolStripDropDownButton
    Friend WithEvents DesdeOtroPeríodoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DesdePlanillaExcelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DesdeUnReciboToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ImprimirToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ExportarToolStripButton4 As ToolStripButton
    Friend WithEvents ToolStripSeparator49 As ToolStripSeparator
    Friend WithEvents SalirToolStripButton1 As ToolStripButton
    ''' <summary>
    ''' Status-bar labels whose Text values are set from code rather than by user input.
    ''' </summary>
    Friend WithEvents TotalToolStripStatusLabel As ToolStripStatusLabel
    Friend WithEvents CantidadToolStripStatusLabel As ToolStripStatusLabel
    Friend WithEvents dgcValidoLegajo As DataGridViewTextBoxColumn
    Friend WithEvents dgcValidoNombre As DataGridViewTextBoxColumn
    Friend WithEvents dgcValidoComentarios As DataGridViewTextBoxColumn
    Friend WithEvents Column15 As DataGridViewTextBoxColumn
    Friend WithEvents Column16 As DataGridViewTextBoxColumn
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents DesdeLosRecibosToolStripMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' Decimal keeps exact base-10 values, so amounts held here avoid floating-point rounding.
    ''' </summary>
    Private _ultimo_importe As Decimal

    Private _ultimo_porcentaje As Decimal

    Private _ultimo_precio As Decimal

    Private _ultimo_cantidad As Decimal

    Private _ultimo_monto As Decimal

    ''' <summary>
    ''' Unlike the other remembered values, which are Decimal, this one is an Integer.
    ''' </summary>
    Private _ultimo_incluir As Integer

End Class
