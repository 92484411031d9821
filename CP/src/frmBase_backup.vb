' Lets the user choose a folder and start a database backup into it. On load the folder box is
' filled from SELECT_PATH_BACKUP, the browse button can replace it, and the start button passes
' the box's text as-is to BACKUP_DATABASE.
Imports GalteMex.oSQLServerManagement
Imports Melrilia_Logger.Module1
Imports GalteMex.oPARAMETROS
Public Class frmBase_backup

    Private Sub frmBase_backup_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        txtCarpeta.Text = SELECT_PATH_BACKUP()

    End Sub

    Private Sub cmdIniciar_Click(sender As System.Object, e As System.EventArgs) Handles cmdIniciar.Click

        Try
            BACKUP_DATABASE(Me.txtCarpeta.Text)
        Catch ex As Exception
            MostrarExepcion("No se pudo crear el respaldo.", "Iniciar en Backup de Base de Datos.", ex, "")
            ' Returning here skips the success message and Close, so after a failed backup the
            ' form stays open for another try.
            Return
        End Try

        MessageBox.Show("El respaldo fue grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()

    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub


    Private Sub cmdBuscarFolder_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscarFolder.Click
        Dim lfolder As New FolderBrowserDialog

        lfolder.SelectedPath = "C:\"

        Dim result As DialogResult = lfolder.ShowDialog()

        ' Only a non-Cancel result copies the chosen path, so cancelling keeps the folder already
        ' in the box.
        If result <> DialogResult.Cancel Then
            Me.txtCarpeta.Text = lfolder.SelectedPath
            lfolder = Nothing
        End If
    End Sub


    Private Sub cmdAyuda_Click(sender As Object, e As EventArgs) Handles cmdAyuda.Click
        AuyudasPDF("BACKUP DE LA BASE DE DATOS.pdf")
    End Sub
End Class
