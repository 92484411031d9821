' Designer part of a Windows Forms form. It disposes the form's component container and holds the
' controls: grid columns, a legajo text box, a name label, a search button and a status label.
' Each control field is declared Friend WithEvents, so Handles clauses can bind to its events.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSJ_Legajos_conceptos_fijos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs even if disposing the components
        ' throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone. components is Nothing when no component was ever added to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dgcCantidadCantidad As DataGridViewTextBoxColumn
    Friend WithEvents dgcCantidadComentarios As DataGridViewTextBoxColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents Column10 As DataGridViewTextBoxColumn
    Friend WithEvents dgcMontoCodigo As DataGridViewTextBoxColumn
    Friend WithEvents dgcMontoDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents dgcMontoMonto As DataGridViewTextBoxColumn
    Friend WithEvents dgcMontoComentarios As DataGridViewTextBoxColumn
    Friend WithEvents Column11 As DataGridViewTextBoxColumn
    Friend WithEvents Column12 As DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluirCodigo As DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluirDescripcion As DataGridViewTextBoxColumn
    ''' <summary>
    ''' This set and the Valido set use checkbox columns, so their cells hold a Boolean instead of
    ''' text.
    ''' </summary>
    Friend WithEvents dgcIncluirIncluir As DataGridViewCheckBoxColumn
    Friend WithEvents dgcIncluirComentarios As DataGridViewTextBoxColumn
    Friend WithEvents Column13 As DataGridViewTextBoxColumn
    Friend WithEvents Column14 As DataGridViewTextBoxColumn
    Friend WithEvents dgcValidoCodigo As DataGridViewTextBoxColumn
    Friend WithEvents dgcValidoDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents dgcValidoValido As DataGridViewCheckBoxColumn
    Friend WithEvents dgcValidoComentarios As DataGridViewTextBoxColumn
    Friend WithEvents Column15 As DataGridViewTextBoxColumn
    Friend WithEvents Column16 As DataGridViewTextBoxColumn
    Friend WithEvents txtLegajo As TextBox
    ''' <summary>
    ''' txtNombre is a Label despite its prefix, so the user cannot edit the name it shows.
    ''' </summary>
    Friend WithEvents txtNombre As Label
    Friend WithEvents cmdBuscarLegajo As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel

End Class
