''' <summary>
''' Shows the hardware key error text with a troubleshooting hint chosen by the configured
''' connection mode, and records in cancelado whether the user chose to retry or cancel. Both
''' choices hide the form rather than close it, so cancelado stays readable afterwards.
''' </summary>
Public Class frmErrorHARDKey

    ''' <summary>
    ''' Starts True, so the form counts as cancelled unless Retry clears it.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmErrorLlaveNoEsta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtDescripcionError.Text = Melrilia_Driver_HARDKey.mHARDKEY.HARDKEY_MENSAJE_ERROR
        ' A connection value other than LOCAL, LAN or IP matches no case and leaves the suggestion
        ' box unchanged.
        Select Case GalteMex.oConfiguracionLocal.HARDKEY_CONEXION
            Case "LOCAL"
                txtSugerencias.Text = "Verifique que la llave esté conectada y parpadeando."
            Case "LAN"
                txtSugerencias.Text = "Verifique que el Servidor de llave HARDKey esté encendido, la llave esté conectada y parpadeando."
            Case "IP"
                txtSugerencias.Text = "Verifique que el Servidor de llave HARDKey esté encendido, la llave esté conectada y parpadeando." & vbCrLf & "La configuración de EC indica que la llave está en la dirección IP: " & GalteMex.oConfiguracionLocal.HARDKEY_IP & ". Con esta configuración el Servidor de Llave debe estar en dicha IP y además el servicio ""HARDKey - Servidor de Red"" debe haberse iniciado."
        End Select
    End Sub

    Private Sub cmdReintentar_Click(sender As Object, e As EventArgs) Handles cmdReintentar.Click
        Me.cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Me.cancelado = True
        Me.Hide()
    End Sub

    Private Sub cmdConfigurar_Click(sender As Object, e As EventArgs) Handles cmdConfigurar.Click
        With My.Forms.frmConfiguracionHARDKey
            .ShowDialog()
            ' Disposing the default instance makes the next My.Forms access create a new form.
            .Dispose()
        End With
    End Sub
End Class
