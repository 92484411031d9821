' Stand-in for the class oAyudas of the vendor library fbs_code_plain_text, which is not in the
' checkout: shows a "cómo trabaja" plain-text help file, looked up in the program's folder.

Public Class oAyudas

    ''' <summary>
    ''' Shows the text of the file in a modal read-only window that Escape closes.
    ''' </summary>
    Public Shared Sub ComoTrabaja(ByVal archivoTxt As String)
        Dim archivo As String = IO.Path.Combine(Application.StartupPath, archivoTxt)
        If Not IO.File.Exists(archivo) Then
            MessageBox.Show("No se encontró el archivo de ayuda " & archivo & ".", "Cómo trabaja ?", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Using f As New Form, txt As New TextBox
            txt.Multiline = True
            txt.ReadOnly = True
            txt.ScrollBars = ScrollBars.Both
            txt.Dock = DockStyle.Fill
            txt.Text = IO.File.ReadAllText(archivo)
            f.Controls.Add(txt)
            f.Text = "Cómo trabaja ? - " & IO.Path.GetFileNameWithoutExtension(archivoTxt)
            f.ClientSize = New System.Drawing.Size(893, 465)
            f.StartPosition = FormStartPosition.CenterParent
            f.KeyPreview = True
            AddHandler f.KeyDown, Sub(sender As Object, e As KeyEventArgs)
                                      If e.KeyCode = Keys.Escape Then f.Close()
                                  End Sub
            f.ShowDialog()
        End Using
    End Sub

End Class
