' Declares the control fields of a Windows Forms form: a text box, two labels and five status
' strips, each strip followed by a pair of status labels. Every control field is Friend
' WithEvents, so the class's methods can handle their events with Handles clauses.
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSJ_Legajos_conceptos_fijos_por_concepto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Not WithEvents, so no Handles clause can bind to its events.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip2 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Despite the txt prefix this is a ToolStripStatusLabel, not a TextBox, so it offers Text but
    ''' no TextBox members such as ReadOnly; the same holds for the other txtTotal fields below.
    ''' </summary>
    Friend WithEvents txtTotalImporte As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip3 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtTotalPorcentaje As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip4 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtTotalPrecio As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip5 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtTotalCantidad As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip6 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel7 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtTotalMonto As System.Windows.Forms.ToolStripStatusLabel

End Class
