' Shows, replaces and deletes the logo stored for one record keyed by PARAMETRO_REGISTRO_CUIT
' through oTABLA_CUIT: Load shows the stored bytes, save loads a BMP from disk, and delete clears
' both store and picture.
Imports System.IO
Imports GalteMex

Public Class frmArchivos_parametros_logotipo
    ''' <summary>
    ''' Must be set before the form is shown, since Load reads it to pick the logo.
    ''' </summary>
    Public PARAMETRO_REGISTRO_CUIT As Integer

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        Dim OpenFileDialog1 As New OpenFileDialog()
        OpenFileDialog1.Filter = "Archivo de mapa de bits .BMP|*.bmp"

        If Not (OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel) Then
            Dim fs As FileStream = New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
            Dim f As FileInfo = New FileInfo(OpenFileDialog1.FileName)
            Dim filesize As Long = f.Length
            ' The upper bound is filesize, so a 1000-byte file gets a 1001-byte buffer and Read
            ' fills the first 1000.
            Dim img(CInt(filesize)) As Byte
            fs.Read(img, 0, CInt(filesize))
            fs.Close()
            Dim ms As MemoryStream = New MemoryStream(img)
            PictureBox1.Image = Image.FromStream(ms)
            ' Passes the chosen file path, not the bytes read above.
            oTABLA_CUIT.UPDATE_LOGOTIPO(PARAMETRO_REGISTRO_CUIT, OpenFileDialog1.FileName)
            MessageBox.Show("Se ha guardado la imágen.", "ATENCION", MessageBoxButtons.OK)
        End If
    End Sub
    Private Sub cmdBorrar_Click(sender As Object, e As EventArgs) Handles cmdBorrar.Click
        oTABLA_CUIT.DELETE_LOGOTIPO(PARAMETRO_REGISTRO_CUIT)
        PictureBox1.Image = Nothing
        MessageBox.Show("Se ha eliminado la imágen.", "ATENCION", MessageBoxButtons.OK)
    End Sub
    Private Sub frmArchivos_parametros_logotipo_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim IMG() As Byte
        IMG = oTABLA_CUIT.SELECT_LOGOTIPO(PARAMETRO_REGISTRO_CUIT)
        If IMG IsNot Nothing Then
            ' The stream is left open because Image.FromStream needs it for the image's lifetime.
            Dim ms As MemoryStream = New System.IO.MemoryStream(IMG)
            PictureBox1.Image = Image.FromStream(ms)
        Else
            PictureBox1.Image = Nothing
        End If
    End Sub
End Class
