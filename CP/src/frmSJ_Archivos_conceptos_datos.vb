<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSJ_Archivos_conceptos_datos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base form release its window and controls even if disposing
        ' the component container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so other managed objects
            ' must not be touched. The container stays Nothing if no designer component needed
            ' one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This runs last, after the container is released, and always runs, so the form's own
            ' teardown is never skipped.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Public CODIGO As Integer
    Public REGISTRO_CUENTA As Integer
    ''' <summary>
    ''' PathTemporal is Nothing until assigned, and string calls on it fail before that.
    ''' </summary>
    Private PathTemporal As String
End Class
