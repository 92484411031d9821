''' <summary>
''' Shows the key serial and licence expiry read from Melrilia_Driver_HARDKey.oHARDKEY, then lets
''' the user open either a remote or a manual enabling dialog. Each button shows its dialog modally,
''' reads that dialog's cancel flag after it closes and disposes it. Only on success does it set
''' CANCELADO to False and hide this form. CANCELADO starts True, so a caller reading it after this
''' form is hidden can tell whether enabling succeeded.
''' </summary>
Public Class frmHabilitacionLicenciaUso
    Public CANCELADO As Boolean = True
    Private NUMERO_LLAVE As String
    Private FECHA_VENCIDA As DateTime

    Private Sub FrmHabilitacionLicenciaUso_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        NUMERO_LLAVE = Melrilia_Driver_HARDKey.oHARDKEY.LeerNumeSerieHARDKey
        FECHA_VENCIDA = Melrilia_Driver_HARDKey.oHARDKEY.FechaVencimientoLicenciaUsoHARDKey
        ' The literal equals the default Date value, which the code treats as no expiry read, so
        ' the title offers an extension instead of an expiry date.
        If FECHA_VENCIDA <> #12:00:00 AM# Then
            txtTitulo.Text = "La licencia de uso ha vencido el " & Format(FECHA_VENCIDA, "dd/MM/yyyy")
        Else
            txtTitulo.Text = "Extender licencia de Uso"
        End If
        txtNumeroLlave.Text = "Número de llave: " & NUMERO_LLAVE
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub cmdRemoto_Click(sender As Object, e As EventArgs) Handles cmdRemoto.Click
        Dim habilitacionCancelada As Boolean
        With frmHabilitacionLicenciausoRemota
            .ShowDialog()
            ' The flag is read before Dispose below, while the dialog's fields are still
            ' reachable.
            If Not .CANCELADO Then
                habilitacionCancelada = False
            Else
                habilitacionCancelada = True
            End If
            .Dispose()
        End With
        If Not habilitacionCancelada Then
            CANCELADO = False
            Me.Hide()
        End If
    End Sub

    Private Sub cmdManual_Click(sender As Object, e As EventArgs) Handles cmdManual.Click
        Dim habilitacionCancelada As Boolean
        With frmHabilitacionLicenciaUsoManual
            .ShowDialog()
            If Not .cancelado Then
                habilitacionCancelada = False
            Else
                habilitacionCancelada = True
            End If
            .Dispose()
        End With
        If Not habilitacionCancelada Then
            CANCELADO = False
            Me.Hide()
        End If
    End Sub

End Class
