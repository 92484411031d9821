<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMovimientosPeriodosLiquidacionConceptos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these columns are declared Friend WithEvents, other code in the same assembly can
    ''' reach them. A Handles clause in this class on one of them attaches to whatever column object
    ''' the field currently holds. Assigning a different column to the field moves those handlers to
    ''' the new object.
    ''' </summary>
    Friend WithEvents dgcPorcentajeDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPorcentajePorcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPorcentajeComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Each group ends with an f_alta column, an f_modi column and a user column. That trio repeats
    ''' in the price, quantity, amount, include and valid groups below.
    ''' </summary>
    Friend WithEvents dgcf_alta_porcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcf_modi_porcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Field names in these groups are used exactly as declared. Renaming one here means renaming
    ''' every reference to it in this class.
    ''' </summary>
    Friend WithEvents dgcUuario_porcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The price group has a code column, a description column, a value column named after the
    ''' group and a comments column, followed by the trio. The quantity and amount groups below have
    ''' the same shape.
    ''' </summary>
    Friend WithEvents dgcPrecioCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPrecioDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPrecioPrecio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPrecioComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcf_alta_precio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcf_modi_precio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcUsuario_precio As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Like the price group, the quantity group's value column is named after the group, so
    ''' Cantidad appears twice in its name.
    ''' </summary>
    Friend WithEvents dgcCantidadCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCantidadDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCantidadCantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCantidadComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcf_alta_cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcf_modi_cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcUsuario_cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' In the amount group, Monto likewise appears twice in the name of the value column.
    ''' </summary>
    Friend WithEvents dgcMontoCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcMontoDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcMontoMonto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcMontoComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcf_alta_monto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcf_modi_monto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcUsuario_monto As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The include group keeps the shape of the price group, but its value column is the check box
    ''' column declared below.
    ''' </summary>
    Friend WithEvents dgcIncluirCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluirDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This is the only check box column; every other column is a text box. Its cells can hold
    ''' Nothing or DBNull for rows with no value, so test for those before converting a cell to
    ''' Boolean.
    ''' </summary>
    Friend WithEvents dgcIncluirIncluir As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcIncluirComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcf_alta_incluir As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' In this group the f_modi and Usuario names are spelled inlcuir, while f_alta uses incluir. A
    ''' name built from incluir will therefore not match these two fields.
    ''' </summary>
    Friend WithEvents dgcf_modi_inlcuir As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcUsuario_inlcuir As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The valid group has code, description and comments columns but no value column between them.
    ''' It goes straight from comments to the f_alta, f_modi and user trio.
    ''' </summary>
    Friend WithEvents dgcValidoCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcValidoDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcValidoComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcf_alta_valido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcf_modi_valido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcUsuario_valido As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
