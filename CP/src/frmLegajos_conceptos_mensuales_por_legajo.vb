' Defines a Windows Forms dialog, split across partial class files, whose grid columns come in
' groups for quantity, amount, include, valid and percentage records, each with description,
' value, comments, creation and modification date and user columns. Eight private BindingSource
' and DataTable pairs share suffixes, and the public Long field carries a value in from outside
' code. The constructor builds the designer controls, Dispose releases them, and the KeyDown
' handler maps Escape to the exit button's click handler.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLegajos_conceptos_mensuales_por_legajo
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses on these columns attach as soon as the designer code assigns
    ''' them; the group name in each identifier ties it to its grid.
    ''' </summary>
    Friend WithEvents dgcCantidadDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCantidadCantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCantidadComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcf_alta_cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcf_modi_cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcUsuario_cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPeriodoMonto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcMontoDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcMontoMonto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcMontoComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcf_alta_monto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcf_modi_monto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcUsuario_monto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPeriodoIncluir As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluirDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The include and valid groups use checkbox columns, so their value cell holds a Boolean
    ''' rather than text.
    ''' </summary>
    Friend WithEvents dgcIncluirIncluir As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcIncluirComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcf_alta_incluir As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcf_modi_inlcuir As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcUsuario_incluir As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPeriodoValido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcValidoDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcValidoValido As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcValidoComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcf_alta_validez As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcf_modi_validez As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcUsuario_validez As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPeriodoPorcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPorcentajeDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPorcentajePorcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPorcentajeComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcf_alta_porcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcf_modi_porcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcusuario_porcentaje As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' A Long field with no initializer reads 0 until a caller assigns it, so code reading it
    ''' before assignment sees 0.
    ''' </summary>
    Public PARAMETRO_LEGAJO As Long


#Region "DataBindigSources, DataModels  "
    ''' <summary>
    ''' Each BindingSource is created along with the form, so it is never Nothing, even before any
    ''' grid is bound to it.
    ''' </summary>
    Private bsActivo As New BindingSource
    Private bsImporte As New BindingSource
    Private bsPorcentaje As New BindingSource
    Private bsPrecio As New BindingSource
    Private bsCantidad As New BindingSource
    Private bsMonto As New BindingSource
    Private bsIncluir As New BindingSource
    Private bsValido As New BindingSource


    ''' <summary>
    ''' Every DataTable starts empty, with no columns or rows, until code fills it.
    ''' </summary>
    Private dtActivo As New DataTable
    Private dtImporte As New DataTable
    Private dtPorcentaje As New DataTable
    Private dtPrecio As New DataTable
    Private dtCantidad As New DataTable
    Private dtMonto As New DataTable
    Private dtIncluir As New DataTable
    Private dtValido As New DataTable
#End Region

    ''' <summary>
    ''' InitializeComponent must run first; it creates and assigns the controls and columns, and any
    ''' member touched before it would still be Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' The container is released only on an explicit Dispose; when disposing is False,
            ' managed objects are left alone, and the null check covers forms with no container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' KeyPreview is on, so Escape reaches the form from any control and takes the exit button's path.
    ''' </summary>
    Private Sub frmLegajos_conceptos_mensuales_por_legajo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Any other key passes through here unchanged and reaches the focused control as usual.
        If e.KeyCode = Keys.Escape Then
            ' The key arguments are passed on as the click handler's event arguments, which works
            ' because KeyEventArgs derives from EventArgs.
            SalirToolStripButton1_Click(sender, e)
        End If
    End Sub

End Class
