' Saves imported purchase vouchers. An empty IMPORTADO table in ds is rejected; otherwise the user
' must confirm data of uncertain accuracy, after which GRABAR runs under a wait cursor and two
' notices follow, one stating that computable VAT was set equal to liquidated VAT.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports Melrilia_Logger

Partial Public Class frmLI_Herramientas_compras_importar_libre_iva_afip
    Inherits Form

#Region "GRABAR"
    Private Sub GrabarToolStripButton1_Click(sender As Object, e As EventArgs) Handles GrabarToolStripButton1.Click
        ' An empty table ends the handler before the confirmation prompt, so GRABAR is never
        ' reached with zero rows.
        If ds.IMPORTADO.Count = 0 Then
            MostrarError("No se encontraron comprobantes.", "HERRAMIENTAS > IMPORTAR RG 3685 REG. INFORMATIVO", "", Nothing)
            Exit Sub
        End If

        ' Button2 is the default, and any answer other than No proceeds to the save.
        If MostrarPregunta("Los datos que está a punto de grabar en el sistema corresponde a un archivo procedente de una fuente no segura y autocompletado por un proceso basado en algorítmos de inferencia no exacta y por ese motivo la verasidad y la integridad de los mismos está sujeta a verificación por parte del usuario." & vbCrLf & vbCrLf & "Ignorar y continuar?", "HERRAMIENTAS > COMPRAS > Importar mis comprobantes", MessageBoxDefaultButton.Button2) <> DialogResult.No Then
            Me.Cursor = Cursors.WaitCursor
            GRABAR()
            Me.Cursor = Cursors.Default
            MostrarInformacion("Por razones inherentes al archivo CVS el IVA computable se ha establecido en el mismo monto que el IVA liquidado.", "HERRAMIENTAS > COMPRAS > IMPORTAR MIS COMPROBANTES DE COMPRA DE AFIP")
            MostrarInformacion("Proceso concluido.", "HERRAMIENTAS > COMPRAS > IMPORTAR MIS COMPROBANTES DE COMPRA DE AFIP")
        End If


    End Sub
#End Region


End Class
