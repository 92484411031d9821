Imports GalteMex
Imports Melrilia_Logger

''' <summary>
''' The company's points of sale (LI_TABLA_PUNTOS_VENTA); each one is added or edited through
''' frmIVA_Archivos_parametros_puntos_venta_grabar, which saves it.
''' </summary>
Public Class frmIVA_Archivos_parametros_puntos_venta

    Private Sub frmIVA_Archivos_parametros_puntos_venta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cargar()
    End Sub

    ''' <summary>
    ''' The grid is refilled from the whole table. This is called on load, after a saved edit, and
    ''' after a delete, so it always shows the stored state.
    ''' </summary>
    Private Sub Cargar()
        dg.DataSource = oLI_TABLA_PUNTOS_VENTA.SELECT_ALL()
    End Sub

    ''' <summary>
    ''' A number of 0 asks the dialog for a new point of sale. The grid reloads only when the dialog
    ''' was not cancelled. Dispose is needed because a form shown with ShowDialog is not disposed
    ''' when it closes.
    ''' </summary>
    Private Sub Editar(numero As Integer)
        Dim oDialogo As New frmIVA_Archivos_parametros_puntos_venta_grabar
        oDialogo.PARAMETRO_PUNTO_VENTA = numero
        oDialogo.ShowDialog()
        If Not oDialogo.CANCELADO Then Cargar()
        oDialogo.Dispose()
    End Sub

    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        Editar(0)
    End Sub

    ''' <summary>
    ''' A double-click on a cell also edits. Without a current row there is nothing to edit.
    ''' </summary>
    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click, dg.CellDoubleClick
        If dg.CurrentRow Is Nothing Then Exit Sub
        Editar(CInt(dg.CurrentRow.Cells("NUMERO").Value))
    End Sub

    Private Sub cmdBorrar_Click(sender As Object, e As EventArgs) Handles cmdBorrar.Click
        If dg.CurrentRow Is Nothing Then Exit Sub
        ' The number is padded to five digits in the question, so 3 shows as 00003. The default
        ' button is No.
        If MostrarPregunta("Borra el punto de venta " & Format(CInt(dg.CurrentRow.Cells("NUMERO").Value), "00000") & "?", "ARCHIVOS > PARAMETROS > PUNTOS DE VENTA", MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            oLI_TABLA_PUNTOS_VENTA.DELETE(CInt(dg.CurrentRow.Cells("NUMERO").Value))
            Cargar()
        End If
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
