<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSJ_Personal_legajos_grabar
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtUOCRA_Categoria As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtSICOSS_Codigo_zona As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents txtCr_cuenta As System.Windows.Forms.TextBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents txtSICOSS_Forma_pago As System.Windows.Forms.ComboBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents txtCr_cbu As System.Windows.Forms.TextBox
    Friend WithEvents chkFAECYS As System.Windows.Forms.CheckBox
    Friend WithEvents Label75 As System.Windows.Forms.Label

    ' INDICA SI SE CANCELO Y NO SE REALIZO ALGUN CAMBIO EN LA BASE DE DATOS
    ''' <summary>
    ''' This is a public field with no initializer, so it reads 0 until the caller assigns it before
    ''' the form uses it.
    ''' </summary>
    Public PARAMETRO_LEGAJO As Long
    ''' <summary>
    ''' This is private, so only this class reads or replaces the photo bytes. It has no initializer
    ''' and stays Nothing until code assigns it, so any code that reads it must handle a Nothing
    ''' array.
    ''' </summary>
    Private FOTO() As Byte

End Class
