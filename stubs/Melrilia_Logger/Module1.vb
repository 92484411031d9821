' Stand-in for Module1 of the vendor library Melrilia_Logger, which is not in the checkout: the
' modal message boxes the program shows (caption and suggestion as the callers pass them). Each
' dialog is also written as one line to the file NOMBRE_ARCHVIVO_DIALOGOS_CP_LOG, once the program
' has set it.

Public Module Module1

    ''' <summary>
    ''' File where every dialog shown is logged (the program sets it to CP.LOG in the data folder).
    ''' </summary>
    Public NOMBRE_ARCHVIVO_DIALOGOS_CP_LOG As String = ""

    Public Sub MostrarError(ByVal mensaje As String, Optional ByVal titulo As String = "", Optional ByVal sugerencia As String = "", Optional ByVal ex As Exception = Nothing)
        Mostrar("ERROR", mensaje, titulo, sugerencia, ex, MessageBoxIcon.Error)
    End Sub

    Public Sub MostrarExepcion(ByVal mensaje As String, ByVal titulo As String, ByVal ex As Exception, Optional ByVal sugerencia As String = "")
        Mostrar("EXCEPCION", mensaje, titulo, sugerencia, ex, MessageBoxIcon.Error)
    End Sub

    Public Sub MostrarInformacion(ByVal mensaje As String, Optional ByVal titulo As String = "")
        Mostrar("INFORMACION", mensaje, titulo, "", Nothing, MessageBoxIcon.Information)
    End Sub

    Public Sub MostrarExclamacion(ByVal mensaje As String, ByVal titulo As String)
        Mostrar("EXCLAMACION", mensaje, titulo, "", Nothing, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Yes/No question; the answer is logged with the question.
    ''' </summary>
    Public Function MostrarPregunta(ByVal mensaje As String, ByVal titulo As String, ByVal DefaultButton As MessageBoxDefaultButton, Optional ByVal icono As MessageBoxIcon = MessageBoxIcon.Question) As DialogResult
        Dim respuesta As DialogResult = MessageBox.Show(mensaje, titulo, MessageBoxButtons.YesNo, icono, DefaultButton)
        GrabarDialogo("PREGUNTA", titulo, mensaje & " -> " & respuesta.ToString)
        Return respuesta
    End Function

    Private Sub Mostrar(ByVal tipo As String, ByVal mensaje As String, ByVal titulo As String, ByVal sugerencia As String, ByVal ex As Exception, ByVal icono As MessageBoxIcon)
        Dim texto As String = mensaje
        If ex IsNot Nothing Then
            texto &= vbNewLine & vbNewLine & "Detalle: " & ex.Message
        End If
        If sugerencia <> "" Then
            texto &= vbNewLine & vbNewLine & sugerencia
        End If
        ' The line is written before the box is shown, so the log holds it while the box is open.
        GrabarDialogo(tipo, titulo, texto)
        MessageBox.Show(texto, titulo, MessageBoxButtons.OK, icono)
    End Sub

    ''' <summary>
    ''' Appends one line: date and time, kind of dialog, caption and text (its lines joined by " / ").
    ''' A log that cannot be written does not stop the dialog.
    ''' </summary>
    Private Sub GrabarDialogo(ByVal tipo As String, ByVal titulo As String, ByVal texto As String)
        If NOMBRE_ARCHVIVO_DIALOGOS_CP_LOG = "" Then Exit Sub
        Dim renglones() As String = texto.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Dim linea As String = Format(Now, "yyyy-MM-dd HH:mm:ss") & vbTab & tipo & vbTab & titulo & vbTab & String.Join(" / ", renglones)
        Try
            IO.File.AppendAllText(NOMBRE_ARCHVIVO_DIALOGOS_CP_LOG, linea & vbNewLine)
        Catch exLog As Exception
        End Try
    End Sub

End Module
