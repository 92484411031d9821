' Stand-in for the class oLogger of the vendor library Melrilia_Logger, which is not in the
' checkout: the error log of unhandled exceptions, kept in the folder PathLog (the data folder).

Public Class oLogger

    ''' <summary>
    ''' Folder of the error log file ERRORES.LOG.
    ''' </summary>
    Public Shared PathLog As String = ""

    ''' <summary>
    ''' Appends an entry with the message, the place it was logged from and the whole exception.
    ''' A failure to write is thrown to the caller.
    ''' </summary>
    Public Shared Sub e(ByVal mensaje As String, ByVal ex As Exception, ByVal frame As StackFrame)
        Dim entrada As New System.Text.StringBuilder
        entrada.AppendLine(Format(Now, "yyyy-MM-dd HH:mm:ss") & vbTab & mensaje)
        If frame IsNot Nothing AndAlso frame.GetMethod IsNot Nothing Then
            entrada.AppendLine("Registrado en: " & frame.GetMethod.DeclaringType.FullName & "." & frame.GetMethod.Name)
        End If
        If ex IsNot Nothing Then
            entrada.AppendLine(ex.ToString)
        End If
        IO.File.AppendAllText(IO.Path.Combine(PathLog, "ERRORES.LOG"), entrada.ToString)
    End Sub

End Class
