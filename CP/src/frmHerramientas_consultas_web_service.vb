' Runs diagnostic queries against the WSFEV1 web service (FE.Wsfev1.Service) from toolbar buttons
' and menu items, each synchronously on the UI thread. Some handlers go through the shared oWSFEV1
' object: FEDummy, the login ticket and the last authorized voucher. The rest build their own
' Service pointed at FE.Module1.CONST_URL_WSFEV1 and pass oWSFEV1.FEAuthRequest() as credentials.
' Results either become text in txtRespuesta or are copied as rows into the tables of a separate
' dialog form, which is shown modally and then disposed. LogToolStripStatusLabel shows a progress
' message while a call runs. WS_DATA_TABLE_TIPOS_MONEDA builds the currency list that the
' FEParamGetCotizacion menu handler loops over, with one quote call per currency.
Imports System.Windows.Forms

''' <summary>
''' The form keeps no fields of its own. All visible state lives in txtRespuesta,
''' LogToolStripStatusLabel and the cursor, so each handler stands alone and handlers can run in any
''' order.
''' </summary>
Public Class frmHerramientas_consultas_web_service

    ''' <summary>
    ''' Calls FEDummy and shows only the AppServer field. The next two handlers make the same call
    ''' and show AuthServer and DbServer instead, so each button press is its own round trip.
    ''' </summary>
    Private Sub FEDummyAppServerToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles FEDummyAppServerToolStripButton1.Click
        Dim objDummyResponse As FE.Wsfev1.DummyResponse = Nothing

        ' The cursor and status text are set before the blocking call because the UI thread does
        ' no other painting until the call returns.
        Me.Cursor = Cursors.WaitCursor
        LogToolStripStatusLabel.Text = "Esperando respuesta..."
        ' Refresh repaints txtRespuesta now, before the synchronous call stops message processing.
        txtRespuesta.Refresh()
        Try
            ' If the call returns Nothing, reading AppServer on the next line throws as well, so
            ' that case also ends in the Catch with the exception text.
            objDummyResponse = oWSFEV1.FEDummy()

            txtRespuesta.Text = objDummyResponse.AppServer
        Catch ex As Exception
            ' A failure replaces any earlier answer in txtRespuesta with the exception message, so
            ' the box never keeps a stale value after an error.
            txtRespuesta.Text = ex.Message
        End Try
        ' These resets sit outside the Try, so they run on both the success path and the failure
        ' path.
        LogToolStripStatusLabel.Text = ""
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same FEDummy round trip as the AppServer button, showing the AuthServer field.
    ''' </summary>
    Private Sub FEDummyAuthServerToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles FEDummyAuthServerToolStripButton2.Click
        Dim objDummyResponse As FE.Wsfev1.DummyResponse = Nothing

        Me.Cursor = Cursors.WaitCursor
        LogToolStripStatusLabel.Text = "Esperando respuesta..."
        txtRespuesta.Refresh()
        Try
            objDummyResponse = oWSFEV1.FEDummy()

            txtRespuesta.Text = objDummyResponse.AuthServer
        Catch ex As Exception
            txtRespuesta.Text = ex.Message
        End Try
        LogToolStripStatusLabel.Text = ""
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same FEDummy round trip again, showing the DbServer field.
    ''' </summary>
    Private Sub FEDummyDbSErverToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles FEDummyDbSErverToolStripButton3.Click
        Dim objDummyResponse As FE.Wsfev1.DummyResponse = Nothing

        Me.Cursor = Cursors.WaitCursor
        LogToolStripStatusLabel.Text = "Esperando respuesta..."
        txtRespuesta.Refresh()
        Try
            objDummyResponse = oWSFEV1.FEDummy()

            txtRespuesta.Text = objDummyResponse.DbServer
        Catch ex As Exception
            txtRespuesta.Text = ex.Message
        End Try
        LogToolStripStatusLabel.Text = ""
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' FECompUltimoAutorizado has several early Exit Sub paths, and all of them return here, so
    ''' setting the default cursor after the call restores it on every path.
    ''' </summary>
    Private Sub FECompUltimoAutorizadoToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles FECompUltimoAutorizadoToolStripButton.Click
        Me.Cursor = Cursors.WaitCursor
        FECompUltimoAutorizado()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Asks for a voucher type and a point of sale, checks that a non-empty login ticket can be
    ''' obtained, then asks for the last authorized voucher number. It writes that number, plus any
    ''' errors and events, to txtRespuesta. A cancelled or invalid input ends the method before the
    ''' web service is contacted.
    ''' </summary>
    Private Sub FECompUltimoAutorizado()
        Dim blnOK As Boolean
        ' Starts at 0, so a cancelled dialog leaves it at 0 and the check after the With block
        ' exits.
        Dim tipo_comprobante As Integer = 0
        Dim str_punto_de_venta As String
        ' Short limits the point of sale to -32768..32767, so larger entries fail TryParse below.
        Dim punto_venta As Short
        Dim oClassLoginTicket As FE.ClassLoginTicket
        Dim oFERecuperaLastCbte As FE.Wsfev1.FERecuperaLastCbteResponse

        With frmHerramientas_consultas_web_service_dialogo_comprobantes
            ' ShowDialog is modal, so execution waits here until the dialog closes and only then
            ' reads its cancelado and codigo_comprobante members.
            .ShowDialog()

            blnOK = .cancelado

            If blnOK = False Then
                tipo_comprobante = .codigo_comprobante
            End If

            ' The dialog is used through its default instance. Disposing it makes the next access
            ' create a fresh dialog instead of reusing this one.
            .Dispose()
        End With

        ' Zero covers both a cancelled dialog and a dialog that returned code 0. In either case no
        ' query is made.
        If tipo_comprobante = 0 Then Exit Sub

        ' InputBox returns an empty string on Cancel, so the next check treats Cancel and blank
        ' input the same way.
        str_punto_de_venta = InputBox("Ingrese el punto de venta.", "ATENCION")
        If str_punto_de_venta = "" Then Exit Sub

        ' For example, "4" parses to 4, while "abc" or "40000" fails and shows the error box.
        If Short.TryParse(str_punto_de_venta, punto_venta) = False Then
            MessageBox.Show("Punto de venta incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub
        End If

        Try
            LogToolStripStatusLabel.Text = "Solicitando Tiket..."
            ' StatusStrip1.Refresh paints the message before the ticket request blocks the UI
            ' thread.
            StatusStrip1.Refresh()

            Me.Cursor = Cursors.WaitCursor
            ' A failure here is shown in a message box and the query is abandoned. The calling
            ' click handler restores the cursor.
            oClassLoginTicket = oWSFEV1.GetLoginTiket()
        Catch ex As Exception
            MessageBox.Show(ex.Message & Chr(13) & Chr(10) & "Al intentar obtener el Tiket.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub
        End Try
        LogToolStripStatusLabel.Text = ""

        ' An empty ticket answer also stops the method before FECompUltimoAutorizado is called.
        If oClassLoginTicket.TicketRespuesta = "" Then
            MessageBox.Show("El Tiket obtenido resultó una cadena vacía. ", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub
        End If

        ' Cleared before the Try, so a thrown call leaves it Nothing and the method exits before
        ' reading it.
        oFERecuperaLastCbte = Nothing

        LogToolStripStatusLabel.Text = "Ejecuntado FERecuperaLastCbteResponse ..."

        Try
            ' Exceptions from the query go to txtRespuesta, not to a message box as in the ticket
            ' step above.
            oFERecuperaLastCbte = oWSFEV1.FECompUltimoAutorizado(punto_venta, tipo_comprobante)
        Catch ex As Exception
            txtRespuesta.Text = ex.Message

            Exit Sub
        End Try

        LogToolStripStatusLabel.Text = ""

        If IsNothing(oFERecuperaLastCbte) = False Then
            ' Format pads with leading zeros to five and eight digits. For example, point of sale
            ' 4 and CbteNro 123 give "00004-00000123". The voucher number line is written even
            ' when Errors are returned too.
            txtRespuesta.Text = Format(punto_venta, "00000") & "-" & Format(oFERecuperaLastCbte.CbteNro, "00000000") & vbCrLf

            If IsNothing(oFERecuperaLastCbte.Errors) = False Then
                ' Errors and Events are optional arrays. Each entry appends a Code line and a Msg
                ' line after the number line.
                For i As Integer = 0 To oFERecuperaLastCbte.Errors.Length() - 1
                    txtRespuesta.Text = txtRespuesta.Text & "oFERecuperaLastCbte.Errors(i).Code: " & oFERecuperaLastCbte.Errors(i).Code.ToString & vbCrLf & "oFERecuperaLastCbte.Errors(i).Msg: " & oFERecuperaLastCbte.Errors(i).Msg & vbCrLf
                Next
            End If
            If IsNothing(oFERecuperaLastCbte.Events) = False Then
                For i As Integer = 0 To oFERecuperaLastCbte.Events.Length() - 1
                    txtRespuesta.Text = txtRespuesta.Text & "objFERecuperaLastCbte.Events(i).Code: " & oFERecuperaLastCbte.Events(i).Code.ToString & vbCrLf & "oFERecuperaLastCbte.Events(i).Msg: " & oFERecuperaLastCbte.Events(i).Msg & vbCrLf
                Next
            End If
        Else
            ' Reached only when the call returned without throwing but gave back Nothing.
            txtRespuesta.Text = "No se obtuvo respuesta (oFERecuperaLastCbteResponse = Nothing)"
        End If
    End Sub

    Private Sub SalirToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Looks up one voucher by type, point of sale and number with FECompConsultar. It writes every
    ''' header field to txtRespuesta, then the associated vouchers, Iva, taxes, optionals and
    ''' observations sections, in that order.
    ''' </summary>
    Private Sub FECompConsultarToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles FECompConsultarToolStripButton.Click
        Dim blnOK As Boolean
        Dim tipo_comprobante As Integer = 0
        Dim nro_comprobante As Long
        Dim punto_venta As Integer
        Dim feConsulta As FE.Wsfev1.FECompConsultaReq
        Dim feConsultaResponse As FE.Wsfev1.FECompConsultaResponse

        With frmHerramientas_consultas_web_service_dialogo_comprobantes
            .ShowDialog()

            blnOK = .cancelado

            If blnOK = False Then
                tipo_comprobante = .codigo_comprobante
            End If

            .Dispose()
        End With

        ' Zero means the type dialog was cancelled or returned no code, so the second dialog is
        ' never opened.
        If tipo_comprobante = 0 Then Exit Sub

        ' Reset to 0 so that a cancelled number dialog skips the query below.
        nro_comprobante = 0

        With frmHerramientas_consultas_web_service_dialogo_numero_comprobante
            .ShowDialog()

            blnOK = .cancelado

            If blnOK = False Then
                ' Both boxes must hold numeric text. For example, "123" gives 123, while blank or
                ' non-numeric text makes Parse raise FormatException.
                nro_comprobante = Long.Parse(.txtNumero_comprobante.Text)
                punto_venta = Integer.Parse(.txtPunto_de_venta.Text)
            End If

            .Dispose()
        End With

        ' A voucher number of 0 is treated the same as a cancel.
        If nro_comprobante = 0 Then Exit Sub

        ' The request carries the three keys that identify a voucher. Here punto_venta is an
        ' Integer, while FECompUltimoAutorizado uses a Short.
        feConsulta = New FE.Wsfev1.FECompConsultaReq

        feConsulta.PtoVta = punto_venta
        feConsulta.CbteTipo = tipo_comprobante
        feConsulta.CbteNro = nro_comprobante

        ' A new Service is created for this call and pointed at the shared URL constant.
        ' Credentials come from oWSFEV1.FEAuthRequest(), without the separate ticket check done in
        ' FECompUltimoAutorizado.
        Dim objService As New FE.Wsfev1.Service
        objService.Url = FE.Module1.CONST_URL_WSFEV1

        LogToolStripStatusLabel.Text = "Invocando FECompConsultar..."

        feConsultaResponse = objService.FECompConsultar(oWSFEV1.FEAuthRequest(), feConsulta)

        LogToolStripStatusLabel.Text = ""

        ' A Nothing response stops here with a message box. A response whose ResultGet is Nothing
        ' goes on to the final Else branch instead.
        If IsNothing(feConsultaResponse) Then
            MessageBox.Show("La respuesta obtenida no contiene el Número de CAE", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub
        End If

        LogToolStripStatusLabel.Text = ""

        ' Cleared first because every line below appends to the current text.
        txtRespuesta.Text = ""

        If Not feConsultaResponse.ResultGet Is Nothing Then
            ' Dates and amounts are joined as returned, with no Format call, so they appear
            ' exactly as the service sends them.
            txtRespuesta.Text = txtRespuesta.Text & "Fecha: " & feConsultaResponse.ResultGet.CbteFch & vbCrLf

            txtRespuesta.Text = txtRespuesta.Text & "Número: " & feConsultaResponse.ResultGet.CbteDesde.ToString & vbCrLf

            ' The voucher type and document type go through two lookups in GalteMex: the
            ' service code is first passed to SELECT_VENTAS_TIPO or SELECT_TIPO, and the result to
            ' SELECT_DESCRIPCION. The concept is looked up directly. Descriptions come from local
            ' tables, not from the response.
            txtRespuesta.Text = txtRespuesta.Text & "Tipo: " & feConsultaResponse.ResultGet.CbteTipo.ToString & " - " & GalteMex.oLI_TIPOS_COMPROBANTE.SELECT_DESCRIPCION(GalteMex.oLI_TIPOS_COMPROBANTE.SELECT_VENTAS_TIPO(feConsultaResponse.ResultGet.CbteTipo)) & vbCrLf

            ' CodAutorizacion is printed as returned. If it is empty, the label is still written
            ' with nothing after it.
            txtRespuesta.Text = txtRespuesta.Text & "CAE: " & feConsultaResponse.ResultGet.CodAutorizacion & vbCrLf

            txtRespuesta.Text = txtRespuesta.Text & "Fecha de vencimiento del CAE: " & feConsultaResponse.ResultGet.FchVto & vbCrLf

            txtRespuesta.Text = txtRespuesta.Text & "Concepto: " & feConsultaResponse.ResultGet.Concepto & " - " & GalteMex.oLI_TIPOS_CONCEPTO_FE.SELECT_DESCRIPCION(feConsultaResponse.ResultGet.Concepto) & vbCrLf

            txtRespuesta.Text = txtRespuesta.Text & "Fecha de servicio desde: " & feConsultaResponse.ResultGet.FchServDesde & vbCrLf

            txtRespuesta.Text = txtRespuesta.Text & "Fecha de servicio hasta: " & feConsultaResponse.ResultGet.FchServHasta & vbCrLf

            txtRespuesta.Text = txtRespuesta.Text & "Fecha de vencimiento de pago: " & feConsultaResponse.ResultGet.FchVtoPago & vbCrLf

            ' Unlike the voucher type line above, this goes through SELECT_TIPO on the document
            ' types table before asking for the description.
            txtRespuesta.Text = txtRespuesta.Text & "Tipo de documento: " & feConsultaResponse.ResultGet.DocTipo & " - " & GalteMex.oLI_TIPOS_DOCUMENTO.SELECT_DESCRIPCION(GalteMex.oLI_TIPOS_DOCUMENTO.SELECT_TIPO(feConsultaResponse.ResultGet.DocTipo)) & vbCrLf

            txtRespuesta.Text = txtRespuesta.Text & "Número de documento: " & feConsultaResponse.ResultGet.DocNro & vbCrLf

            txtRespuesta.Text = txtRespuesta.Text & "Tipo de emisión: " & feConsultaResponse.ResultGet.EmisionTipo & vbCrLf

            txtRespuesta.Text = txtRespuesta.Text & "Fecha de proceso: " & feConsultaResponse.ResultGet.FchProceso & vbCrLf

            txtRespuesta.Text = txtRespuesta.Text & "Importe Total: " & feConsultaResponse.ResultGet.ImpTotal & vbCrLf

            txtRespuesta.Text = txtRespuesta.Text & "Importe Importe neto no gravado: " & feConsultaResponse.ResultGet.ImpTotConc & vbCrLf

            txtRespuesta.Text = txtRespuesta.Text & "Importe Neto: " & feConsultaResponse.ResultGet.ImpNeto & vbCrLf

            txtRespuesta.Text = txtRespuesta.Text & "Importe Exento: " & feConsultaResponse.ResultGet.ImpOpEx & vbCrLf

            txtRespuesta.Text = txtRespuesta.Text & "Importe IVA: " & feConsultaResponse.ResultGet.ImpIVA & vbCrLf

            txtRespuesta.Text = txtRespuesta.Text & "Importe Tributos: " & feConsultaResponse.ResultGet.ImpTrib & vbCrLf

            txtRespuesta.Text = txtRespuesta.Text & "Tipo moneda: " & feConsultaResponse.ResultGet.MonId & vbCrLf

            txtRespuesta.Text = txtRespuesta.Text & "Cotización de moneda informada: " & feConsultaResponse.ResultGet.MonCotiz & vbCrLf

            ' Two blank lines separate the header fields from the sections below. Each section
            ' either lists its entries or writes a line saying nothing was reported.
            txtRespuesta.Text = txtRespuesta.Text & vbCrLf & vbCrLf

            If Not feConsultaResponse.ResultGet.CbtesAsoc Is Nothing Then
                txtRespuesta.Text = txtRespuesta.Text & "COMPROBANTES ASOCIADOS" & vbCrLf
                txtRespuesta.Text = txtRespuesta.Text & "----------------------" & vbCrLf & vbCrLf

                ' Index loop over CbtesAsoc. Each associated voucher prints its point of sale,
                ' number and raw type code, with no description lookup.
                For cant_asoc As Integer = 0 To feConsultaResponse.ResultGet.CbtesAsoc.Length() - 1
                    With feConsultaResponse.ResultGet.CbtesAsoc(cant_asoc)
                        txtRespuesta.Text = txtRespuesta.Text & "Punto de venta: " & .PtoVta & vbCrLf

                        txtRespuesta.Text = txtRespuesta.Text & "Número de comprobante: " & .Nro & vbCrLf

                        txtRespuesta.Text = txtRespuesta.Text & "Tipo de comprobante: " & .Tipo & vbCrLf & vbCrLf
                    End With
                Next
            Else
                txtRespuesta.Text = txtRespuesta.Text & "No se informaron comprobantes asociados" & vbCrLf & vbCrLf
            End If

            If Not feConsultaResponse.ResultGet.Iva Is Nothing Then
                txtRespuesta.Text = txtRespuesta.Text & " IVA" & vbCrLf
                txtRespuesta.Text = txtRespuesta.Text & " ---" & vbCrLf

                ' Each Iva entry prints its Id, base and amount, followed by a blank line.
                For Each iva In feConsultaResponse.ResultGet.Iva
                    txtRespuesta.Text = txtRespuesta.Text & "Id: " & iva.Id & vbCrLf

                    txtRespuesta.Text = txtRespuesta.Text & "Base imponible: " & iva.BaseImp & vbCrLf

                    txtRespuesta.Text = txtRespuesta.Text & "Importe: " & iva.Importe & vbCrLf & vbCrLf
                Next
            Else
                txtRespuesta.Text = txtRespuesta.Text & "No se informaron alícuotas" & vbCrLf & vbCrLf
            End If

            If Not feConsultaResponse.ResultGet.Tributos Is Nothing Then
                txtRespuesta.Text = txtRespuesta.Text & "TRIBUTOS" & vbCrLf
                txtRespuesta.Text = txtRespuesta.Text & "--------" & vbCrLf & vbCrLf

                ' Each tax prints its Id, description, base, rate and amount. The description
                ' comes from the response itself, not from a local table.
                For Each tributo In feConsultaResponse.ResultGet.Tributos
                    txtRespuesta.Text = txtRespuesta.Text & "Id: " & tributo.Id & vbCrLf

                    txtRespuesta.Text = txtRespuesta.Text & "Descripción: " & tributo.Desc & vbCrLf

                    txtRespuesta.Text = txtRespuesta.Text & "Base imponible: " & tributo.BaseImp & vbCrLf

                    txtRespuesta.Text = txtRespuesta.Text & "Alícuota: " & tributo.Alic & vbCrLf

                    txtRespuesta.Text = txtRespuesta.Text & "Importe: " & tributo.Importe & vbCrLf & vbCrLf
                Next
            Else
                txtRespuesta.Text = txtRespuesta.Text & "No se informaron tributos" & vbCrLf & vbCrLf
            End If

            If Not feConsultaResponse.ResultGet.Opcionales Is Nothing Then
                txtRespuesta.Text = txtRespuesta.Text & "OPCIONALES" & vbCrLf
                txtRespuesta.Text = txtRespuesta.Text & "----------" & vbCrLf & vbCrLf

                ' Each optional entry prints only its Id and Valor.
                For Each Opcional In feConsultaResponse.ResultGet.Opcionales
                    txtRespuesta.Text = txtRespuesta.Text & "Id: " & Opcional.Id & vbCrLf

                    txtRespuesta.Text = txtRespuesta.Text & "Valor: " & Opcional.Valor & vbCrLf & vbCrLf
                Next
            Else
                txtRespuesta.Text = txtRespuesta.Text & "No se informaron opcionales" & vbCrLf & vbCrLf
            End If

            ' This is the only section without an Else branch, so when no observations are
            ' returned, no line is written at all.
            If Not feConsultaResponse.ResultGet.Observaciones Is Nothing Then
                txtRespuesta.Text = txtRespuesta.Text & "OBSERVACIONES" & vbCrLf
                txtRespuesta.Text = txtRespuesta.Text & "----------" & vbCrLf & vbCrLf

                For Each Observaciones In feConsultaResponse.ResultGet.Observaciones
                    txtRespuesta.Text = txtRespuesta.Text & "Codigo: " & Observaciones.Code & vbCrLf

                    txtRespuesta.Text = txtRespuesta.Text & "Descripcion: " & Observaciones.Msg & vbCrLf & vbCrLf
                Next
            End If
        Else
            ' Reached when the response exists but its ResultGet is Nothing.
            txtRespuesta.Text = txtRespuesta.Text & "La respuesta no contiene datos"
        End If
    End Sub


    ''' <summary>
    ''' Each table handler copies ResultGet into the dialog's dt by column name. "tipo",
    ''' "descripcion" and the others must exist in that dialog's table, or the assignment throws
    ''' ArgumentException. This handler alone wraps the call in Try and reports through
    ''' Melrilia_Logger.
    ''' </summary>
    Private Sub TiposDeDocumentoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TiposDeDocumentoToolStripMenuItem.Click
        ' A new proxy is created per click and dropped at the end of the handler. Nothing is
        ' cached between menu uses.
        Dim objService As New FE.Wsfev1.Service
        Dim docTipoResponse As FE.Wsfev1.DocTipoResponse

        ' Every handler that builds its own Service sets this same URL constant before calling.
        objService.Url = FE.Module1.CONST_URL_WSFEV1

        LogToolStripStatusLabel.Text = "Invocando FEParamGetTiposDoc..."

        'Llama al web service
        Try
            docTipoResponse = objService.FEParamGetTiposDoc(oWSFEV1.FEAuthRequest())
        Catch ex As Exception
            Melrilia_Logger.MostrarExepcion("Exepción!", "HERRAMIENTAS > CONSULTAS WEB SERVICES > Tipos documento", ex, "")
            Exit Sub
        End Try

        LogToolStripStatusLabel.Text = ""
        ' Cleared so that an earlier answer does not sit next to the dialog or the empty-response
        ' text.
        txtRespuesta.Text = ""

        'Muestra la información
        If docTipoResponse Is Nothing = False Then
            If docTipoResponse.ResultGet Is Nothing = False Then
                ' Rows are added to the dialog's dt before ShowDialog, so the dialog opens already
                ' filled. Only tipo and descripcion are set here; date columns are not.
                With frmHerramientas_consultas_web_service_tipos_documento

                    For Each docTipo As FE.Wsfev1.DocTipo In docTipoResponse.ResultGet
                        Dim dr As DataRow = .dt.NewRow

                        dr("tipo") = docTipo.Id
                        dr("descripcion") = docTipo.Desc

                        .dt.Rows.Add(dr)
                    Next

                    ' The caption names the service method that produced the rows.
                    .Text = "Tipos de documento - (FEParamGetTiposDoc)"

                    .ShowDialog()

                    ' Disposed right after the dialog closes, so the next click gets a fresh
                    ' default instance. Otherwise the new rows would be appended to the old ones.
                    .Dispose()
                End With
            Else
                'Respuesta vacía - Un error
                txtRespuesta.Text = "Se obtuvo una respuesta vacía"
            End If
        Else
            'Respuesta vacía - Un error
            txtRespuesta.Text = "Se obtuvo una respuesta vacía"
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the document types handler, but each currency also fills the desde and hasta
    ''' columns. Errors and Events in the response are not copied to the dialog.
    ''' </summary>
    Private Sub HerramientasTiposDeMonedaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HerramientasTiposDeMonedaToolStripMenuItem.Click
        Dim objService As New FE.Wsfev1.Service
        Dim monedaTipoResponse As FE.Wsfev1.MonedaResponse

        objService.Url = FE.Module1.CONST_URL_WSFEV1

        LogToolStripStatusLabel.Text = "Invocando FEParamGetTiposMonedas..."

        'Llama al web service
        monedaTipoResponse = objService.FEParamGetTiposMonedas(oWSFEV1.FEAuthRequest())

        ' Cleared after the call returns. Because the call blocks the UI thread, the invocation
        ' text is only visible while the call runs.
        LogToolStripStatusLabel.Text = ""
        txtRespuesta.Text = ""

        'Muestra la información
        If monedaTipoResponse Is Nothing = False Then
            ' The dialog opens only when ResultGet holds data. A Nothing response and a Nothing
            ' ResultGet both write the same text to txtRespuesta.
            If monedaTipoResponse.ResultGet Is Nothing = False Then
                With frmHerramientas_consultas_web_service_tipos_moneda

                    For Each monedaTipo As FE.Wsfev1.Moneda In monedaTipoResponse.ResultGet
                        Dim dr As DataRow = .dt.NewRow

                        dr("tipo") = monedaTipo.Id
                        dr("descripcion") = monedaTipo.Desc
                        ' FchDesde and FchHasta are stored exactly as returned. How they are held
                        ' depends on the column types of the dialog's dt.
                        dr("desde") = monedaTipo.FchDesde
                        dr("hasta") = monedaTipo.FchHasta

                        .dt.Rows.Add(dr)
                    Next

                    .Text = "Tipos de moneda - (FEParamGetTiposMonedas)"

                    .ShowDialog()

                    ' Disposed so the next click starts from an empty table.
                    .Dispose()
                End With
            Else
                'Respuesta vacía - Un error
                txtRespuesta.Text = "Se obtuvo una respuesta vacía"
            End If
        Else
            'Respuesta vacía - Un error
            txtRespuesta.Text = "Se obtuvo una respuesta vacía"
        End If
    End Sub


    ''' <summary>
    ''' Extends the table pattern with two more dialog tables: the response's Errors go into
    ''' dtErrores and its Events into dtEventos, each with codigo and descripcion columns.
    ''' </summary>
    Private Sub TiposDeComprobanteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TiposDeComprobanteToolStripMenuItem.Click
        Dim objService As New FE.Wsfev1.Service
        Dim cbteTipoResponse As FE.Wsfev1.CbteTipoResponse

        objService.Url = FE.Module1.CONST_URL_WSFEV1

        LogToolStripStatusLabel.Text = "Invocando FEParamGetTiposCbte..."

        'Llama al web service
        cbteTipoResponse = objService.FEParamGetTiposCbte(oWSFEV1.FEAuthRequest())

        LogToolStripStatusLabel.Text = ""
        txtRespuesta.Text = ""

        'Muestra la información
        If cbteTipoResponse Is Nothing = False Then
            ' Errors and events are copied only inside this branch. A response that carries errors
            ' but no ResultGet therefore shows just the empty-response text.
            If cbteTipoResponse.ResultGet Is Nothing = False Then
                With frmHerramientas_consultas_web_service_tipo_comprobante

                    For Each cbte_Tipo As FE.Wsfev1.CbteTipo In cbteTipoResponse.ResultGet
                        Dim dr As DataRow = .dt.NewRow

                        dr("tipo") = cbte_Tipo.Id
                        dr("descripcion") = cbte_Tipo.Desc
                        dr("desde") = cbte_Tipo.FchDesde
                        dr("hasta") = cbte_Tipo.FchHasta

                        .dt.Rows.Add(dr)
                    Next

                    'Muestra errores
                    If cbteTipoResponse.Errors Is Nothing = False Then
                        For Each WSError As FE.Wsfev1.Err In cbteTipoResponse.Errors
                            ' Each loop declares its own dr. The results loop's dr is out of scope
                            ' by here, so the name can be reused.
                            Dim dr As DataRow = .dtErrores.NewRow

                            dr("codigo") = WSError.Code
                            dr("descripcion") = WSError.Msg

                            .dtErrores.Rows.Add(dr)
                        Next
                    End If

                    'Muestra eventos
                    If cbteTipoResponse.Events Is Nothing = False Then
                        For Each Evento As FE.Wsfev1.Evt In cbteTipoResponse.Events
                            ' Events get the same codigo and descripcion columns as errors, but go
                            ' into a separate table so that the dialog can show them apart.
                            Dim dr As DataRow = .dtEventos.NewRow

                            dr("codigo") = Evento.Code
                            dr("descripcion") = Evento.Msg

                            .dtEventos.Rows.Add(dr)
                        Next
                    End If

                    ' All three tables are filled before the modal dialog opens, and it is
                    ' disposed once closed.
                    .ShowDialog()

                    .Dispose()
                End With
            Else
                'Respuesta vacía - Un error
                txtRespuesta.Text = "Se obtuvo una respuesta vacía"
            End If
        Else
            'Respuesta vacía - Un error
            txtRespuesta.Text = "Se obtuvo una respuesta vacía"
        End If
    End Sub

    ''' <summary>
    ''' Same shape as the voucher types handler, for FEParamGetTiposConcepto. The dialog opens only
    ''' when ResultGet is present, and then carries the results, errors and events.
    ''' </summary>
    Private Sub TiposDeConceptoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TiposDeConceptoToolStripMenuItem.Click
        Dim objService As New FE.Wsfev1.Service
        Dim conceptoTipoResponse As FE.Wsfev1.ConceptoTipoResponse

        objService.Url = FE.Module1.CONST_URL_WSFEV1

        LogToolStripStatusLabel.Text = "Invocando FEParamGetTiposConcepto..."

        'Llama al web service
        conceptoTipoResponse = objService.FEParamGetTiposConcepto(oWSFEV1.FEAuthRequest())

        LogToolStripStatusLabel.Text = ""
        txtRespuesta.Text = ""

        'Muestra la información
        If conceptoTipoResponse Is Nothing = False Then
            ' A Nothing ResultGet skips the dialog entirely, even if Errors were returned.
            If conceptoTipoResponse.ResultGet Is Nothing = False Then
                With frmHerramientas_consultas_web_service_tipo_concepto

                    For Each conceptoTipo As FE.Wsfev1.ConceptoTipo In conceptoTipoResponse.ResultGet
                        Dim dr As DataRow = .dt.NewRow

                        dr("tipo") = conceptoTipo.Id
                        dr("descripcion") = conceptoTipo.Desc
                        dr("desde") = conceptoTipo.FchDesde
                        dr("hasta") = conceptoTipo.FchHasta

                        .dt.Rows.Add(dr)
                    Next

                    'Muestra errores
                    If conceptoTipoResponse.Errors Is Nothing = False Then
                        For Each WSError As FE.Wsfev1.Err In conceptoTipoResponse.Errors
                            Dim dr As DataRow = .dtErrores.NewRow

                            dr("codigo") = WSError.Code
                            dr("descripcion") = WSError.Msg

                            .dtErrores.Rows.Add(dr)
                        Next
                    End If

                    'Muestra eventos
                    If conceptoTipoResponse.Events Is Nothing = False Then
                        For Each Evento As FE.Wsfev1.Evt In conceptoTipoResponse.Events
                            Dim dr As DataRow = .dtEventos.NewRow

                            dr("codigo") = Evento.Code
                            dr("descripcion") = Evento.Msg

                            .dtEventos.Rows.Add(dr)
                        Next
                    End If

                    .ShowDialog()

                    .Dispose()
                End With
            Else
                'Respuesta vacía - Un error
                txtRespuesta.Text = "Se obtuvo una respuesta vacía"
            End If
        Else
            'Respuesta vacía - Un error
            txtRespuesta.Text = "Se obtuvo una respuesta vacía"
        End If
    End Sub

    ''' <summary>
    ''' Same shape as the voucher types handler, for FEParamGetTiposIva. Rows carry tipo,
    ''' descripcion, desde and hasta.
    ''' </summary>
    Private Sub TiposAlícuotasToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TiposAlícuotasToolStripMenuItem.Click
        Dim objService As New FE.Wsfev1.Service
        Dim ivaTipoResponse As FE.Wsfev1.IvaTipoResponse

        objService.Url = FE.Module1.CONST_URL_WSFEV1

        LogToolStripStatusLabel.Text = "Invocando FEParamGetTiposIva..."

        'Llama al web service
        ivaTipoResponse = objService.FEParamGetTiposIva(oWSFEV1.FEAuthRequest())

        LogToolStripStatusLabel.Text = ""
        txtRespuesta.Text = ""

        'Muestra la información
        If ivaTipoResponse Is Nothing = False Then
            ' The dialog opens only when ResultGet has a value. Otherwise txtRespuesta gets the
            ' empty-response text.
            If ivaTipoResponse.ResultGet Is Nothing = False Then
                With frmHerramientas_consultas_web_service_tipos_iva

                    For Each ivaTipo As FE.Wsfev1.IvaTipo In ivaTipoResponse.ResultGet
                        Dim dr As DataRow = .dt.NewRow

                        dr("tipo") = ivaTipo.Id
                        dr("descripcion") = ivaTipo.Desc
                        dr("desde") = ivaTipo.FchDesde
                        dr("hasta") = ivaTipo.FchHasta

                        .dt.Rows.Add(dr)
                    Next

                    'Muestra errores
                    If ivaTipoResponse.Errors Is Nothing = False Then
                        For Each WSError As FE.Wsfev1.Err In ivaTipoResponse.Errors
                            Dim dr As DataRow = .dtErrores.NewRow

                            dr("codigo") = WSError.Code
                            dr("descripcion") = WSError.Msg

                            .dtErrores.Rows.Add(dr)
                        Next
                    End If

                    'Muestra eventos
                    If ivaTipoResponse.Events Is Nothing = False Then
                        For Each Evento As FE.Wsfev1.Evt In ivaTipoResponse.Events
                            Dim dr As DataRow = .dtEventos.NewRow

                            dr("codigo") = Evento.Code
                            dr("descripcion") = Evento.Msg

                            .dtEventos.Rows.Add(dr)
                        Next
                    End If

                    .ShowDialog()

                    .Dispose()
                End With
            Else
                'Respuesta vacía - Un error
                txtRespuesta.Text = "Se obtuvo una respuesta vacía"
            End If
        Else
            'Respuesta vacía - Un error
            txtRespuesta.Text = "Se obtuvo una respuesta vacía"
        End If
    End Sub

    ''' <summary>
    ''' Same shape as the voucher types handler, for FEParamGetTiposOpcional.
    ''' </summary>
    Private Sub TiposOpcionalToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TiposOpcionalToolStripMenuItem.Click
        Dim objService As New FE.Wsfev1.Service
        Dim opcionalTipoResponse As FE.Wsfev1.OpcionalTipoResponse

        objService.Url = FE.Module1.CONST_URL_WSFEV1

        LogToolStripStatusLabel.Text = "Invocando FEParamGetTiposOpcional..."

        'Llama al web service
        opcionalTipoResponse = objService.FEParamGetTiposOpcional(oWSFEV1.FEAuthRequest())

        LogToolStripStatusLabel.Text = ""
        txtRespuesta.Text = ""

        'Muestra la información
        If opcionalTipoResponse Is Nothing = False Then
            ' As in the other table handlers, errors and events are shown only alongside results.
            If opcionalTipoResponse.ResultGet Is Nothing = False Then
                With frmHerramientas_consultas_web_service_tipos_opcional

                    For Each opcionalTipo As FE.Wsfev1.OpcionalTipo In opcionalTipoResponse.ResultGet
                        Dim dr As DataRow = .dt.NewRow

                        dr("tipo") = opcionalTipo.Id
                        dr("descripcion") = opcionalTipo.Desc
                        dr("desde") = opcionalTipo.FchDesde
                        dr("hasta") = opcionalTipo.FchHasta

                        .dt.Rows.Add(dr)
                    Next

                    'Muestra errores
                    If opcionalTipoResponse.Errors Is Nothing = False Then
                        For Each WSError As FE.Wsfev1.Err In opcionalTipoResponse.Errors
                            Dim dr As DataRow = .dtErrores.NewRow

                            dr("codigo") = WSError.Code
                            dr("descripcion") = WSError.Msg

                            .dtErrores.Rows.Add(dr)
                        Next
                    End If

                    'Muestra eventos
                    If opcionalTipoResponse.Events Is Nothing = False Then
                        For Each Evento As FE.Wsfev1.Evt In opcionalTipoResponse.Events
                            Dim dr As DataRow = .dtEventos.NewRow

                            dr("codigo") = Evento.Code
                            dr("descripcion") = Evento.Msg

                            .dtEventos.Rows.Add(dr)
                        Next
                    End If

                    .ShowDialog()

                    .Dispose()
                End With
            Else
                'Respuesta vacía - Un error
                txtRespuesta.Text = "Se obtuvo una respuesta vacía"
            End If
        Else
            'Respuesta vacía - Un error
            txtRespuesta.Text = "Se obtuvo una respuesta vacía"
        End If
    End Sub

    ''' <summary>
    ''' Same shape as the voucher types handler, for FEParamGetTiposTributos. Here the response type
    ''' is FETributoResponse and the elements are TributoTipo.
    ''' </summary>
    Private Sub TiposDeTributoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TiposDeTributoToolStripMenuItem.Click
        Dim objService As New FE.Wsfev1.Service
        Dim tributoTipoResponse As FE.Wsfev1.FETributoResponse

        objService.Url = FE.Module1.CONST_URL_WSFEV1

        LogToolStripStatusLabel.Text = "Invocando FEParamGetTiposTributos..."

        'Llama al web service
        tributoTipoResponse = objService.FEParamGetTiposTributos(oWSFEV1.FEAuthRequest())

        LogToolStripStatusLabel.Text = ""
        txtRespuesta.Text = ""

        'Muestra la información
        If tributoTipoResponse Is Nothing = False Then
            ' A Nothing ResultGet writes the empty-response text, and the dialog is not created.
            If tributoTipoResponse.ResultGet Is Nothing = False Then
                With frmHerramientas_consultas_web_service_tipos_tributo

                    For Each tributoTipo As FE.Wsfev1.TributoTipo In tributoTipoResponse.ResultGet
                        Dim dr As DataRow = .dt.NewRow

                        dr("tipo") = tributoTipo.Id
                        dr("descripcion") = tributoTipo.Desc
                        dr("desde") = tributoTipo.FchDesde
                        dr("hasta") = tributoTipo.FchHasta

                        .dt.Rows.Add(dr)
                    Next

                    'Muestra errores
                    If tributoTipoResponse.Errors Is Nothing = False Then
                        For Each WSError As FE.Wsfev1.Err In tributoTipoResponse.Errors
                            Dim dr As DataRow = .dtErrores.NewRow

                            dr("codigo") = WSError.Code
                            dr("descripcion") = WSError.Msg

                            .dtErrores.Rows.Add(dr)
                        Next
                    End If

                    'Muestra eventos
                    If tributoTipoResponse.Events Is Nothing = False Then
                        For Each Evento As FE.Wsfev1.Evt In tributoTipoResponse.Events
                            Dim dr As DataRow = .dtEventos.NewRow

                            dr("codigo") = Evento.Code
                            dr("descripcion") = Evento.Msg

                            .dtEventos.Rows.Add(dr)
                        Next
                    End If

                    .ShowDialog()

                    .Dispose()
                End With
            Else
                'Respuesta vacía - Un error
                txtRespuesta.Text = "Se obtuvo una respuesta vacía"
            End If
        Else
            'Respuesta vacía - Un error
            txtRespuesta.Text = "Se obtuvo una respuesta vacía"
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other table handlers, the dialog opens whenever the response itself is not
    ''' Nothing. ResultGet is checked inside the dialog block, so errors and events still appear
    ''' when no point of sale is returned.
    ''' </summary>
    Private Sub PuntosDeVentaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PuntosDeVentaToolStripMenuItem.Click
        Dim objService As New FE.Wsfev1.Service
        Dim feptoVentaResponse As FE.Wsfev1.FEPtoVentaResponse

        objService.Url = FE.Module1.CONST_URL_WSFEV1

        LogToolStripStatusLabel.Text = "Invocando FEParamGetPtosVenta..."

        'Llama al web service
        feptoVentaResponse = objService.FEParamGetPtosVenta(oWSFEV1.FEAuthRequest())

        LogToolStripStatusLabel.Text = ""
        txtRespuesta.Text = ""

        'Muestra la información
        If feptoVentaResponse Is Nothing = False Then
            With frmHerramientas_consultas_web_service_puntos_venta

                ' When ResultGet is Nothing, the main table stays empty but the dialog is still
                ' shown.
                If feptoVentaResponse.ResultGet Is Nothing = False Then
                For Each ptoVenta As FE.Wsfev1.PtoVenta In feptoVentaResponse.ResultGet
                    Dim dr As DataRow = .dt.NewRow

                    ' The columns are numero, tipo_emision, bloqueado and fecha_baja rather than
                    ' tipo and descripcion, so the dialog's dt must define these names.
                    dr("numero") = ptoVenta.Nro
                    dr("tipo_emision") = ptoVenta.EmisionTipo
                    dr("bloqueado") = ptoVenta.Bloqueado
                    dr("fecha_baja") = ptoVenta.FchBaja

                    .dt.Rows.Add(dr)
                Next
                End If

                'Muestra errores
                If feptoVentaResponse.Errors Is Nothing = False Then
                    For Each WSError As FE.Wsfev1.Err In feptoVentaResponse.Errors
                        Dim dr As DataRow = .dtErrores.NewRow

                        dr("codigo") = WSError.Code
                        dr("descripcion") = WSError.Msg

                        .dtErrores.Rows.Add(dr)
                    Next
                End If

                'Muestra eventos
                If feptoVentaResponse.Events Is Nothing = False Then
                    For Each Evento As FE.Wsfev1.Evt In feptoVentaResponse.Events
                        Dim dr As DataRow = .dtEventos.NewRow

                        dr("codigo") = Evento.Code
                        dr("descripcion") = Evento.Msg

                        .dtEventos.Rows.Add(dr)
                    Next
                End If

                ' Shown once, after the results, errors and events have all been copied.
                .ShowDialog()

                .Dispose()
            End With
        Else
            'Respuesta vacía - Un error
            txtRespuesta.Text = "Se obtuvo una respuesta vacía"
        End If
    End Sub


    ''' <summary>
    ''' Gets the currency list from WS_DATA_TABLE_TIPOS_MONEDA, then calls FEParamGetCotizacion once
    ''' per currency and adds one dialog row for each. For example, 40 currencies mean one list call
    ''' plus 40 quote calls, all on the UI thread, before the dialog appears.
    ''' </summary>
    Private Sub ContizaciónAduanaFEParamGetCotizacionToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ContizaciónAduanaFEParamGetCotizacionToolStripMenuItem.Click

        Dim dt As DataTable
        Dim objService As FE.Wsfev1.Service
        Dim feCotizacionResponse As FE.Wsfev1.FECotizacionResponse

        Try
            ' Ticket, credential and empty-response failures inside the helper arrive here as one
            ' exception. They are shown in a message box, and the handler stops before any quote
            ' is requested.
            dt = WS_DATA_TABLE_TIPOS_MONEDA()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub
        End Try

        objService = New FE.Wsfev1.Service

        ' Every quote call below reuses this one proxy and its URL.
        objService.Url = FE.Module1.CONST_URL_WSFEV1

        LogToolStripStatusLabel.Text = "Invocando FEParamGetCotizacion..."

        txtRespuesta.Text = ""

        'Muestra la información
        If dt.Rows.Count > 0 Then
            With frmHerramientas_consultas_web_service_contizacion_aduana
                ' dr walks the helper's table, while dt_row is a new row for the dialog's table,
                ' created fresh for each currency before its call.
                For Each dr As DataRow In dt.Rows
                    Dim dt_row As DataRow = .dt.NewRow

                    'Hace la petición por cada tipo de moneda
                    feCotizacionResponse = objService.FEParamGetCotizacion(oWSFEV1.FEAuthRequest(), dr("tipo").ToString)

                    ' Every currency gets a row. On success it holds the quote values; when the
                    ' response or its ResultGet is Nothing, cotizacion and fecha are DBNull.
                    If feCotizacionResponse Is Nothing = False Then
                        If feCotizacionResponse.ResultGet Is Nothing = False Then
                            ' dr("tipo") reads the helper's TIPO column. When no exact match
                            ' exists, DataTable column lookup by name falls back to a
                            ' case-insensitive match.
                            dt_row("tipo") = dr("tipo").ToString
                            dt_row("cotizacion") = feCotizacionResponse.ResultGet.MonCotiz
                            dt_row("fecha") = feCotizacionResponse.ResultGet.FchCotiz

                            .dt.Rows.Add(dt_row)
                        Else
                            dt_row("tipo") = dr("tipo").ToString
                            dt_row("cotizacion") = DBNull.Value
                            dt_row("fecha") = DBNull.Value
                            'Vacío

                            .dt.Rows.Add(dt_row)
                        End If
                    Else
                        'Error
                        dt_row("tipo") = dr("tipo").ToString
                        ' The response is Nothing here, so the row keeps only the currency code.
                        dt_row("cotizacion") = DBNull.Value
                        dt_row("fecha") = DBNull.Value

                        .dt.Rows.Add(dt_row)
                    End If


                    'Muestra errores
                    If feCotizacionResponse Is Nothing = False AndAlso feCotizacionResponse.Errors Is Nothing = False Then
                        For Each WSError As FE.Wsfev1.Err In feCotizacionResponse.Errors
                            Dim dr_err As DataRow = .dtErrores.NewRow

                            dr_err("codigo") = WSError.Code
                            dr_err("descripcion") = WSError.Msg

                            .dtErrores.Rows.Add(dr_err)
                        Next
                    End If

                    'Muestra eventos
                    If feCotizacionResponse Is Nothing = False AndAlso feCotizacionResponse.Events Is Nothing = False Then
                        For Each Evento As FE.Wsfev1.Evt In feCotizacionResponse.Events
                            Dim dr_eventos As DataRow = .dtEventos.NewRow

                            dr_eventos("codigo") = Evento.Code
                            dr_eventos("descripcion") = Evento.Msg

                            .dtEventos.Rows.Add(dr_eventos)
                        Next
                    End If
                Next

                ' Opened once, after the whole loop, so the dialog shows every currency at once.
                .ShowDialog()

                .Dispose()
            End With

        Else
            'Respuesta vacía - Un error
            txtRespuesta.Text = "Se obtuvo una respuesta vacía"
        End If
    End Sub

    Private Sub frmHerramientas_consultas_web_service_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Asks for a date and checks that it parses, then requests the FEParamGetCotizacion quote for
    ''' currency code "DOL" and prints the quote's date and amount.
    ''' </summary>
    Private Sub CotizacionToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles CotizacionToolStripButton1.Click
        Dim strFecha As String
        Dim fecha As Date
        Dim objService As FE.Wsfev1.Service
        Dim feCotizacionResponse As FE.Wsfev1.FECotizacionResponse

        ' The wait cursor is set before the input box, so every exit path below has to restore it,
        ' and each one does.
        Me.Cursor = Cursors.WaitCursor

        strFecha = InputBox("Inrese la fecha.", "")
        ' Cancel or blank input leaves without a message.
        If strFecha = "" Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Date.TryParse follows the current culture, so the accepted text formats depend on the
        ' machine's regional settings.
        If Date.TryParse(strFecha, fecha) = False Then
            MessageBox.Show("Fecha inválida.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        objService = New FE.Wsfev1.Service

        ' A new proxy is created for this call, just as in the menu handlers.
        objService.Url = FE.Module1.CONST_URL_WSFEV1

        LogToolStripStatusLabel.Text = "Invocando FEParamGetCotizacion..."

        'Llama al web service
        feCotizacionResponse = objService.FEParamGetCotizacion(oWSFEV1.FEAuthRequest(), "DOL")

        ' Cleared after the blocking call returns.
        LogToolStripStatusLabel.Text = ""
        txtRespuesta.Text = ""

        'Muestra la información
        If feCotizacionResponse Is Nothing = False AndAlso feCotizacionResponse.ResultGet Is Nothing = False Then
            ' Both the response and its ResultGet must be present. If either is Nothing, the
            ' empty-response text is shown instead.
            txtRespuesta.Text = "Fecha de cotización: " & feCotizacionResponse.ResultGet.FchCotiz
            txtRespuesta.Text = txtRespuesta.Text & vbCrLf & "Importe de cotización: " & feCotizacionResponse.ResultGet.MonCotiz

        Else
            'Respuesta vacía - Un error
            txtRespuesta.Text = "Se obtuvo una respuesta vacía"
        End If

        ' Final reset for the path that reached the service call.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds its own FEAuthRequest from a fresh login ticket and the configured CUIT, calls
    ''' FEParamGetTiposMonedas, and returns a two-column table keyed on TIPO. Every failure path
    ''' throws instead of returning Nothing, and the quote handler relies on this by catching around
    ''' the call.
    ''' </summary>
    Public Function WS_DATA_TABLE_TIPOS_MONEDA() As DataTable
        '****************************************************************************
        'Función que devuelve un DataTable con los tipos de moneda y su descripción
        '****************************************************************************
        Dim oLoginTicket As FE.ClassLoginTicket = Nothing
        Dim oFEAuthRequest As FE.Wsfev1.FEAuthRequest
        Dim feMonedaResponse As FE.Wsfev1.MonedaResponse
        Dim dt As DataTable

        'Intenta obtener el TIKET
        Try
            ' Any failure to get the ticket is rethrown to the caller, which shows the message.
            oLoginTicket = oWSFEV1.GetLoginTiket()
        Catch ex As Exception
            Throw ex
        End Try

        'Verifica el ticket
        If oLoginTicket.TicketRespuesta = "" Then Throw New Exception("El Tiket obtenido resultó una cadena vacía")

        'Crea el request de autorización
        oFEAuthRequest = New FE.Wsfev1.FEAuthRequest

        ' Token and Sign come straight from the ticket here, instead of through
        ' oWSFEV1.FEAuthRequest() as in the other handlers.
        oFEAuthRequest.Token = oLoginTicket.Token

        oFEAuthRequest.Sign = oLoginTicket.Sign

        ' The CUIT is read from the CUIT table for REGISTRO_CUIT and must be digits only.
        ' Long.Parse throws on other text, such as a value with hyphens.
        oFEAuthRequest.Cuit = Long.Parse(GalteMex.oTABLA_CUIT.SELECT_CUIT(GalteMex.Module1.REGISTRO_CUIT))

        Dim objService As New FE.Wsfev1.Service
        ' Same URL constant as the form's other proxies.
        objService.Url = FE.Module1.CONST_URL_WSFEV1

        'Llama al web service
        feMonedaResponse = objService.FEParamGetTiposMonedas(oFEAuthRequest)

        If feMonedaResponse Is Nothing = False Then
            ' The table is built only when a response arrived, so its column layout exists before
            ' ResultGet is checked.
            dt = New DataTable

            dt.Columns.Add("TIPO", GetType(String))
            dt.Columns.Add("DESCRIPCION", GetType(String))

            ' With a primary key on TIPO, a duplicate currency Id in ResultGet makes Rows.Add
            ' throw ConstraintException partway through the loop.
            dt.PrimaryKey = New DataColumn() {dt.Columns("TIPO")}

            If feMonedaResponse.ResultGet Is Nothing Then
                ' When ResultGet is Nothing, the first reported error becomes the exception text
                ' as "Code - Msg", so Code 10 with Msg "x" gives "10 - x". With no errors, a
                ' generic empty-response text is thrown instead.
                If feMonedaResponse.Errors Is Nothing = False AndAlso feMonedaResponse.Errors.Length > 0 Then Throw New Exception(feMonedaResponse.Errors(0).Code.ToString & " - " & feMonedaResponse.Errors(0).Msg)
                Throw New Exception("Se obtuvo una respuesta vacía")
            End If

            For Each monedaTipo As FE.Wsfev1.Moneda In feMonedaResponse.ResultGet
                Dim dr As DataRow = dt.NewRow

                ' The lowercase names resolve to the TIPO and DESCRIPCION columns through the
                ' case-insensitive column lookup.
                dr("tipo") = monedaTipo.Id
                dr("descripcion") = monedaTipo.Desc

                dt.Rows.Add(dr)
            Next
        Else
            ' A Nothing response also throws, so the function returns only after every currency
            ' row has been added.
            Throw New Exception("El Tiket obtenido resultó una cadena vacía")
        End If

        ' Callers read this table by the TIPO column, one row per currency Id.
        Return dt
    End Function

End Class
