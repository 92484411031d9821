Imports System.Reflection
Imports System.Threading

''' <summary>
''' Test helper for modal dialogs: runs an action on its own UI thread while a timer answers the
''' forms it opens. Every message box is recorded (its text) and answered (Yes when offered, else
''' OK); every other form that appears is handed, once, to the next step in order.
''' </summary>
Public Module mDialogos

    Public Mensajes As New List(Of String)
    Public Formularios As New List(Of String)

    Public Sub Responder(accion As Action, ParamArray pasos() As Action(Of Form))
        Mensajes.Clear()
        Formularios.Clear()
        Dim pendientes As New Queue(Of Action(Of Form))(pasos)
        Dim atendidos As New HashSet(Of Form)
        Dim fallo As Exception = Nothing
        Dim hilo As New Thread(
            Sub()
                Dim reloj As New System.Windows.Forms.Timer With {.Interval = 50}
                AddHandler reloj.Tick,
                    Sub()
                        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                            If Not f.Visible OrElse atendidos.Contains(f) Then Continue For
                            atendidos.Add(f)
                            Dim texto As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                            If texto IsNot Nothing Then
                                Mensajes.Add(CStr(texto.GetValue(f)))
                                Dim botones As MessageBoxButtons = f.GetType.GetField("msgbox_buttons", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
                                Dim si As Boolean = botones = MessageBoxButtons.YesNo OrElse botones = MessageBoxButtons.YesNoCancel
                                f.DialogResult = If(si, DialogResult.Yes, DialogResult.OK)
                            Else
                                Formularios.Add(f.Name)
                                Dim paso As Action(Of Form) = If(pendientes.Count > 0, pendientes.Dequeue(), Sub(x) x.Close())
                                ' Posted, so that the timer keeps answering the dialogs the step opens.
                                f.BeginInvoke(Sub()
                                                  Try
                                                      paso(f)
                                                  Catch ex As Exception
                                                      fallo = ex
                                                      f.Close()
                                                  End Try
                                              End Sub)
                            End If
                        Next
                    End Sub
                reloj.Start()
                Try
                    accion()
                Catch ex As Exception
                    fallo = ex
                End Try
                reloj.Stop()
                ' Mono leaves closed dialogs (message boxes too) undisposed, and finalizing one later fails.
                For Each f As Form In atendidos
                    f.Dispose()
                Next
            End Sub)
        hilo.SetApartmentState(ApartmentState.STA)
        hilo.Start()
        hilo.Join()
        ' The forms just closed are finalized now, while no UI thread runs: libgdiplus frees fonts
        ' through fontconfig, which aborts the process when that overlaps font use on another thread.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        If fallo IsNot Nothing Then Throw New Exception(fallo.Message, fallo)
    End Sub

    ''' <summary>
    ''' The named control; the tab page that holds it is brought to the front, as a user would.
    ''' </summary>
    Public Function Buscar(Of T As Control)(f As Form, nombre As String) As T
        Dim c As Control = f.Controls.Find(nombre, True)(0)
        Dim p As Control = c.Parent
        While p IsNot Nothing
            If TypeOf p Is TabPage Then CType(p.Parent, TabControl).SelectedTab = CType(p, TabPage)
            p = p.Parent
        End While
        Return CType(c, T)
    End Function

    Public Sub Escribir(f As Form, nombre As String, texto As String)
        Buscar(Of TextBox)(f, nombre).Text = texto
    End Sub

    Public Sub Pulsar(f As Form, nombre As String)
        Buscar(Of Button)(f, nombre).PerformClick()
    End Sub

End Module
