' Designer half of a Windows Forms form, holding its component container and some form-level
' fields, and freeing that container before the base form cleans up.
Imports CP.DatosDataSetTableAdapters
Imports ComprasYRetencionesLib.FacturasCompra
Imports MELRILIA_SJ_CODIGOS
Imports SylaniaMensajesPantalla
Imports MELRILIA_MENSAJES

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMovimientos_compras_facturas_grabar
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Public PARAMETRO_REGISTRO As Int32

    Dim codigo_comprobante_afip As Short
    Dim fecha_comprobante As Date

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are freed only on an explicit Dispose (disposing True) and only when a
            ' container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally, so the base form's cleanup still runs if freeing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
