' Declares the designer-managed half of a Windows Forms form. The controls are a status strip with
' text labels and a progress bar, toolbar buttons, drop-down menu items, a separate strip with
' cancel and exit buttons, and a data grid. The grid has text and check-box columns. Dispose
' releases the designer's component container before handing cleanup to the base form. Three
' private fields complete the class: a login ticket of type FE.ClassLoginTicket and two dates
' forming a range, none of which is assigned here.
#Region "Imports"
Imports System.ComponentModel
Imports System

Imports FE.clsCPBase
Imports FE.ClassLoginTicket

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLI_Herramientas_compras_importar_libre_iva_afip
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block guarantees the base form is disposed even if releasing the component
        ' container throws.
        Try
            ' The container is released only on an explicit Dispose(True) call, not during
            ' finalization. It is also skipped when no container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing the same flag through lets Form run its own cleanup, including disposing its
            ' child controls on an explicit dispose.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is declared WithEvents, so handlers bound with Handles clauses move to
    ''' any new instance assigned to the field.
    ''' </summary>
    Friend WithEvents StatusStrip2 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' A ToolStripProgressBar living inside the status strip, updated through its Value, Minimum
    ''' and Maximum like any progress bar.
    ''' </summary>
    Friend WithEvents PVToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ProcesoToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComoToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RegistrosToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents EstablecerCódigoDeConceptoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GrabarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DescargarPadronToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstablecerCódigoDeJurisdicciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This is a separate ToolStrip from the one holding the import and save buttons, so its cancel
    ''' and exit buttons can be shown or enabled independently.
    ''' </summary>
    Friend WithEvents CancelarToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents CancelarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GrabarPersonasInexistentesEnPadronDesdeLaFacturaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportarLibroIvaToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImportarMisComprobantesToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The grid's first columns are a text column and a check-box column. A check-box cell holds a
    ''' Boolean-style value rather than text.
    ''' </summary>
    Friend WithEvents dgcRenglon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcX_ERROR As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column27 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A second check-box column sits among the text columns. Code reading these cells must expect
    ''' checked-state values, not strings.
    ''' </summary>
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "Declaraciones"
    ''' <summary>
    ''' Declared with Dim at class level, so the field is Private and starts as Nothing until
    ''' assigned.
    ''' </summary>
    Dim oLoginTiket As FE.ClassLoginTicket

    ''' <summary>
    ''' Both range bounds start at DateTime.MinValue until set. A comparison against them before
    ''' assignment would accept nearly any date as after the start.
    ''' </summary>
    Dim FECHA_DESDE As DateTime
    Dim FECHA_HASTA As DateTime

#End Region

End Class
