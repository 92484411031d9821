' Looks up a taxpayer by CUIT through the AFIP padrón A5 web service and hands the result back to
' the caller. The download handler gets a login ticket and queries the service with the company
' CUIT and the typed CUIT. It stores the reply in PERSONA5 and shows the name. The add button
' repeats that lookup and accepts only an ACTIVO key. The form hides instead of closing, so
' callers read CANCELADO and PERSONA5 afterwards.
Imports Melrilia_Logger.Module1

Public Class frmIVA_Buscar_padronA5
    ''' <summary>
    ''' Set False only by an accepted add, so any other exit reports cancellation.
    ''' </summary>
    Public CANCELADO As Boolean = True
    Public PERSONA5 As New FE.WSPadronA5.personaReturn

    Private Sub cmdDescargar_Click(sender As System.Object, e As System.EventArgs) Handles cmdDescargar.Click

        Dim oTOKEN As FE.ClassLoginTicket
        ' Cleared first so that a failed lookup leaves Nothing for cmdAgregar_Click to test, not
        ' the previous result.
        PERSONA5 = Nothing

        Try
            Me.Cursor = Cursors.WaitCursor
            oTOKEN = oWSPersonaA5.GetLoginTiket()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Call MostrarError(ex.Message, "Consulta AFIP Consulta a Padrón Alcance 5.", "", Nothing)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        If oTOKEN.TicketRespuesta = "" Then
            MessageBox.Show("El Tiket obtenido resultó una cadena vacía. " & vbCrLf & vbCrLf & "No se generó el comprobante.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim oWS As New FE.WSPadronA5.PersonaServiceA5

        ' The service URL is always the production endpoint.
        oWS.Url = GalteMex.oTIPOS_WEBSERVICES.SELECT_URLWSPADRONA5(GalteMex.mArchivosTipos.TiposWebServicesENUM.Produccion)

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Long.Parse throws on empty text or a CUIT containing dashes or spaces, and the Catch
            ' below reports that as a failed lookup.
            PERSONA5 = oWS.getPersona(oTOKEN.Token, oTOKEN.Sign, Long.Parse(GalteMex.oPARAMETROS.SELECT_CUIT()), Long.Parse(txtCuit.Text))

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default

            Call MostrarExepcion("No se pudo obtener los datos.", "Consulta de contribuyente AFIP.", ex, "Reintente más tarde.")

            PERSONA5 = Nothing
        End Try

        oWS = Nothing

        If PERSONA5 Is Nothing Then
            Call MostrarError("No se pudo obtener los datos (PERSONA).", "Consulta de contribuyente AFIP.", "", Nothing)
            Exit Sub
        End If

        If PERSONA5.datosGenerales Is Nothing Then
            Call MostrarError("No se pudo obtener los datos (datosGenerales).", "Consulta de contribuyente AFIP.", "", Nothing)
            Exit Sub
        End If

        ' When razonSocial is missing, the name is built as surname, comma, given name.
        If PERSONA5.datosGenerales.razonSocial IsNot Nothing Then
            txtNombre.Text = PERSONA5.datosGenerales.razonSocial
        Else
            txtNombre.Text = PERSONA5.datosGenerales.apellido + ", " + PERSONA5.datosGenerales.nombre
        End If

    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub cmdAgregar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAgregar.Click

        ' Re-queries every time, so the accepted data always matches the current CUIT text.
        Call cmdDescargar_Click(sender, e)

        If PERSONA5 Is Nothing Then
            txtCuit.Focus()
            Exit Sub
        End If

        If PERSONA5.datosGenerales Is Nothing Then
            txtCuit.Focus()
            Exit Sub
        End If

        ' A missing estadoClave compares as unequal too, and the form stays open with PERSONA5
        ' still filled.
        If PERSONA5.datosGenerales.estadoClave <> "ACTIVO" Then
            Call MostrarError("La CUIT no se halla activa.", "Descargar datos de CUIT", "", Nothing)
            Exit Sub
        Else
            CANCELADO = False
            Me.Hide()
        End If

    End Sub

    Private Sub txtCuit_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCuit.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Enter only fetches and displays the data and never accepts it.
            Call cmdDescargar_Click(sender, e)
        End If

    End Sub
End Class
