Imports GalteMex

''' <summary>
''' Modal license gate whose caller reads cancelado after the form hides; it stays True unless the
''' remote enablement dialog reports success.
''' </summary>
Public Class frmHabilitacionLicenciaUsoFingerprint
    Public cancelado As Boolean = True
    Dim NUMERO_LLAVE As String
    Dim FECHA_VENCIDA As Date

    Private Sub FrmHabilitacionLicenciaUso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' PARA IR A LA BASE
        NUMERO_LLAVE = oConfiguracionLocal.NUMERO_ABONADO
        FECHA_VENCIDA = oDatosLicencia.FECHA_VENCE_LICENCIA_VARIABLE

        ' A Date compared with Nothing matches its default value, so an unset expiry shows the
        ' extend title, while a real date such as 05/03/2024 is shown as expired.
        If FECHA_VENCIDA = Nothing Then
            txtTitulo.Text = "Extender licencia de Uso"
        Else
            txtTitulo.Text = "La licencia de uso ha vencido el " & Format(FECHA_VENCIDA, "dd/MM/yyyy")
        End If


    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        ' Hiding instead of closing keeps the form alive so the caller can still read cancelado.
        Me.Hide()
    End Sub

    Private Sub cmdRemoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoto.Click
        Dim CanceloRemoto As Boolean
        ' Uses the default form instance, and Dispose after reading cancelado makes the next click
        ' get a fresh instance with cancelado back at True.
        With frmHabilitacionLicenciausoRemotaFingerprint
            .ShowDialog()
            If .cancelado = True Then
                CanceloRemoto = True
            Else
                CanceloRemoto = False
            End If
            .Dispose()
        End With
        ' Only a success in the remote dialog clears cancelado, while a cancel there leaves this
        ' form open.
        If Not CanceloRemoto Then
            cancelado = False
            Me.Hide()
        End If
    End Sub

End Class
