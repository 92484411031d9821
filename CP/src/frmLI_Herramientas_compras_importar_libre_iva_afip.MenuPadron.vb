' Lets the user correct imported purchase rows held in ds.IMPORTADO and fill in missing
' counterpart data from the AFIP taxpayer registry web service. Menu handlers do three things: set
' a concept code or a jurisdiction code on the selected grid rows, or query the registry row by
' row and write each answer into LI_TABLA_PERSONAS. Each changed row is then revalidated and
' reconverted by the routines that TipoArchivo selects, and PINTAR_ERRORES repaints the grid. The
' visibility of CancelarToolStrip2 acts as a shared busy flag: the download loop shows it, the
' cancel button hides it, and closing is refused while it is shown. A CSV reader checks the header
' of a VAT purchase book export against two column layouts and hands the file to the matching
' parser.
Imports Melrilia_Logger.Module1
Imports GalteMex
Imports GalteMex.mLI_TIPOS
Imports GalteMex.oPARAMETROS
Imports GalteMex.oTIPOS_WEBSERVICES
Imports FE.WSPadronA5
Imports FE

Partial Public Class frmLI_Herramientas_compras_importar_libre_iva_afip
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps the registry answer to a VAT condition. The monotributo section takes precedence: a tax
    ''' with id 20 there gives Monotributo, and the general regime is then not examined. Otherwise
    ''' the general regime list is scanned in order and the first of 30, 32 or 33 decides, so a list
    ''' holding 32 before 30 yields EXENTO. When neither section is present, or no id matches, the
    ''' result stays Nulo, which the download handler treats as an unresolved row.
    ''' </summary>
    Private Function TraduceCondicionIVA(ByVal oPersona As personaReturn) As LI_TiposCondicionIVAENUM
        'determinar la condición de IVA
        Dim ResultadoCondicionIva As LI_TiposCondicionIVAENUM = LI_TiposCondicionIVAENUM.Nulo
        If oPersona.datosMonotributo IsNot Nothing Then
            For Each i As impuesto In oPersona.datosMonotributo.impuesto
                If i.idImpuesto = 20 Then
                    'monotributista
                    ResultadoCondicionIva = LI_TiposCondicionIVAENUM.Monotributo
                    Exit For
                End If
            Next
        End If
        If ResultadoCondicionIva = LI_TiposCondicionIVAENUM.Nulo AndAlso oPersona.datosRegimenGeneral IsNot Nothing Then
            For Each i As impuesto In oPersona.datosRegimenGeneral.impuesto
                Select Case i.idImpuesto
                    Case 30
                        'Inscripto
                        ResultadoCondicionIva = LI_TiposCondicionIVAENUM.ResponsableInscripto
                        Exit For
                    Case 32
                        'Exento
                        ResultadoCondicionIva = LI_TiposCondicionIVAENUM.EXENTO
                        Exit For
                    Case 33
                        'No categorizado
                        ResultadoCondicionIva = LI_TiposCondicionIVAENUM.SujetoNoCategorizado
                        Exit For
                End Select
            Next
        End If
        Return ResultadoCondicionIva
    End Function
    ''' <summary>
    ''' Fixed lookup from a code in the range 0 to 24 to a code between 901 and 924. The order is
    ''' not sequential: 5 gives 908, and 7 gives 913 while 8 gives 912. Input 15, and any value
    ''' outside 0 to 24, returns Short.MinValue.
    ''' </summary>
    Private Function TraduceJurisdiccionAfip(ByVal codigo_jurisdiccion_afip As Short) As Short
        Select Case codigo_jurisdiccion_afip
            Case 0
                Return 901
            Case 1
                Return 902
            Case 2
                Return 903
            Case 3
                Return 904
            Case 4
                Return 905
            Case 5
                Return 908
            Case 6
                Return 910
            Case 7
                Return 913
            Case 8
                Return 912
            Case 9
                Return 917
            Case 10
                Return 918
            Case 11
                Return 919
            Case 12
                Return 921
            Case 13
                Return 922
            Case 14
                Return 924
            Case 15
                Return Short.MinValue
            Case 16
                Return 906
            Case 17
                Return 907
            Case 18
                Return 909
            Case 19
                Return 914
            Case 20
                Return 915
            Case 21
                Return 911
            Case 22
                Return 916
            Case 23
                Return 920
            Case 24
                Return 923
            Case Else
                Return Short.MinValue
        End Select
    End Function
    ''' <summary>
    ''' Accepts either the document type name or its numeric code as text, so "CUIT" and "80" both
    ''' give CUIT. Any other string falls through to the value -32768 cast to the enum, so callers
    ''' must test for that value rather than expect an exception.
    ''' </summary>
    Private Function TraducirTipoDocumento(t As String) As mLI_TIPOS.LI_TiposDocumentoENUM
        Select Case t
            Case "CUIT", "80"
                Return mLI_TIPOS.LI_TiposDocumentoENUM.CUIT
            Case "DNI", "96"
                Return mLI_TIPOS.LI_TiposDocumentoENUM.DNI
            Case "CDI", "87"
                Return mLI_TIPOS.LI_TiposDocumentoENUM.CDI
            Case "LC", "90"
                Return mLI_TIPOS.LI_TiposDocumentoENUM.LC
            Case "LE", "89"
                Return mLI_TIPOS.LI_TiposDocumentoENUM.LE
            Case "PASS", "94"
                Return mLI_TIPOS.LI_TiposDocumentoENUM.PASAPORTE
            Case Else
                Return CType(-32768, mLI_TIPOS.LI_TiposDocumentoENUM)
        End Select
    End Function

    ''' <summary>
    ''' Close raises FormClosing, so the form stays open while a registry download is running.
    ''' </summary>
    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub ComoToolStripButton1_Click(sender As Object, e As EventArgs) Handles ComoToolStripButton1.Click
        oAyudas.ComoTrabaja("Como trabaja importar mis comprobantes de compra.txt")
    End Sub

    ''' <summary>
    ''' Closing is refused while CancelarToolStrip2 is visible, because the registry download loop
    ''' shows that strip for as long as it is working through the rows.
    ''' </summary>
    Private Sub frmLI_Herramientas_compras_importar_mis_comprobantes_afip_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If CancelarToolStrip2.Visible Then
            MostrarError("No puede cerrar mientras se está procesando el archivo.", "HERRAMIENTAS > COMPRAS > IMPORTAR MIS COMPROBANTES DE COMPRA")
            e.Cancel = True
        End If
    End Sub


    ''' <summary>
    ''' Sets the same concept code on every selected row. If nothing is selected, the current row is
    ''' selected so the loop below has at least one row. With no current row either, the handler
    ''' stops.
    ''' </summary>
    Private Sub EstablecerCódigoDeConceptoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EstablecerCódigoDeConceptoToolStripMenuItem.Click
        If Me.dg.SelectedRows.Count = 0 Then
            If Me.dg.CurrentRow Is Nothing Then
                MostrarError("Seleccione el registro", "HERRAMIENTAS > COMPRAS > Importar mis comprobantes de compra")
                Exit Sub
            Else
                Me.dg.CurrentRow.Selected = True
            End If
        End If

        Dim X_CODIGO_CONCEPTO As String
        ' The dialog's CANCELADO flag and text box are read before Dispose. Cancelling yields an
        ' empty code, and an empty text box has the same effect, so in both cases no row is
        ' changed.
        With frmLI_Herramientas_compras_importar_mis_comprobantes_afip_parametros_actualizar_codigo_concepto
            .ShowDialog()
            If .CANCELADO Then
                X_CODIGO_CONCEPTO = ""
            Else
                X_CODIGO_CONCEPTO = .txtCodigo_concepto.Text
            End If
            .Dispose()
        End With

        If X_CODIGO_CONCEPTO <> "" Then
            ' Book imports and the other format use different validation and conversion routines.
            ' In both branches a row is converted only when validation leaves X_ERRORR false, so a
            ' row still in error keeps its new code but is not converted.
            If TipoArchivo = "LIBRO IVA" Then
                For I = 0 To Me.dg.SelectedRows.Count - 1
                    ' Grid rows are mapped back to data rows through the RENGLON key rather than
                    ' by grid position, so the grid's sort order does not affect which record is
                    ' updated.
                    Dim RENGLON As Integer = CInt(Me.dg.SelectedRows(I).Cells(dgcRenglon.Name).Value)
                    Dim oRowIMPORTADO As DataSetLI_Herramientas_compras_importar_libro_iva.IMPORTADORow
                    oRowIMPORTADO = Me.ds.IMPORTADO.FindByRENGLON(RENGLON)

                    oRowIMPORTADO.X_CODIGO_CONCEPTO = X_CODIGO_CONCEPTO
                    Me.IMPORTAR_VALIDAR_ROW(oRowIMPORTADO)

                    If Not oRowIMPORTADO.X_ERRORR Then
                        IMPORTAR_CONVERTIR_ROW_LIBRO_IVA(oRowIMPORTADO)
                    End If
                Next
            Else
                For I = 0 To Me.dg.SelectedRows.Count - 1
                    Dim RENGLON As Integer = CInt(Me.dg.SelectedRows(I).Cells(dgcRenglon.Name).Value)
                    Dim oRowIMPORTADO As DataSetLI_Herramientas_compras_importar_libro_iva.IMPORTADORow
                    oRowIMPORTADO = Me.ds.IMPORTADO.FindByRENGLON(RENGLON)

                    oRowIMPORTADO.X_CODIGO_CONCEPTO = X_CODIGO_CONCEPTO
                    Me.IMPORTAR_VALIDAR_ROW_MIS_COMPROBANTES(oRowIMPORTADO)

                    If Not oRowIMPORTADO.X_ERRORR Then
                        IMPORTAR_CONVERTIR_ROW_MIS_COMPROBANTES(oRowIMPORTADO)
                    End If
                Next
            End If
            ' PINTAR_ERRORES runs once after all rows, redrawing the error state for the whole
            ' batch.
            Me.PINTAR_ERRORES()
            MostrarInformacion("Proceso concluído")
        End If
    End Sub

    ''' <summary>
    ''' Requires an installed certificate, then asks whether to query every row or only rows whose
    ''' person is missing.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DescargarPadronToolStripMenuItem1.Click

        If oPARAMETROS.SELECT_CERTIFICADO_X509() Is Nothing Then
            MostrarError("El certificado digital no se encuenta instalado.", "HERRAMIENTAS > IMPORTAR RG 3685 > Consultar padrón on line.")
            Exit Sub
        End If

        ' 0 means the dialog was cancelled, 1 means every row is queried (rbTodos), and 2 means
        ' only rows with X_EXISTE_PERSONA false.
        Dim TipoDescargaPadron As Integer 'descargarpara que estén todos los clientes o todos los proveedores
        With frmLI_Herramientas_compras_importar_mis_comprobantes_afip_descargar_padron

            .ShowDialog()

            If .CANCELADO Then
                TipoDescargaPadron = 0
            Else
                If .rbTodos.Checked Then
                    TipoDescargaPadron = 1
                Else
                    TipoDescargaPadron = 2
                End If
            End If

            .Dispose()
        End With

        If TipoDescargaPadron = 0 Then Exit Sub

        ' The login ticket supplies the Token and Sign sent with each getPersona call below. A
        ' failure here restores the cursor and aborts before any row is touched.
        Dim PadronA5Login As FE.ClassLoginTicket
        Try
            Me.Cursor = Cursors.WaitCursor
            PadronA5Login = oWSPersonaA5.GetLoginTiket
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MostrarError(ex.Message, "Consulta a Padrón AFIP Alcance 5.")
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        If PadronA5Login.TicketRespuesta = "" Then
            Windows.Forms.MessageBox.Show("El Tiket obtenido resultó una cadena vacía. " & vbNewLine & vbNewLine & "No se generó el comprobante.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim PadronA5 As New PersonaServiceA5
        ' Always targets the production URL of the service.
        PadronA5.Url = oTIPOS_WEBSERVICES.SELECT_URLWSPADRONA5(mArchivosTipos.TiposWebServicesENUM.Produccion)

        Me.Cursor = Cursors.WaitCursor
        Dim descargados As Integer = 0
        Dim no_pudo_resolver As Integer = 0
        Dim oDataSetComprobantes As New DataSetLI_Herramientas_compras_importar_excel.COMPROBANTESDataTable

        Me.PVToolStripProgressBar1.Visible = True
        Me.PVToolStripProgressBar1.Minimum = 0
        ' The bar is set to the loop index I, so it runs from 0 to Count minus 1: with 10 rows the
        ' maximum is 9, and the last row fills the bar. Math.Max keeps the maximum at 0 for an
        ' empty table.
        Me.PVToolStripProgressBar1.Maximum = Math.Max(0, Me.ds.IMPORTADO.Count - 1)

        ' Showing CancelarToolStrip2 marks the form busy: it blocks closing and is checked after
        ' every row to stop the loop.
        Me.CancelarToolStrip2.Visible = True
        Me.MenuToolStrip1.Visible = False
        Me.ProcesoToolStripStatusLabel2.Text = "Descargando ..."

        For I = 0 To Me.ds.IMPORTADO.Count - 1
            Dim oRow = Me.ds.IMPORTADO.Item(I)

            ' With TipoDescargaPadron 1 every row is queried. With 2, rows whose person already
            ' exists are skipped but still advance the progress bar.
            If Not oRow.X_EXISTE_PERSONA Or TipoDescargaPadron = 1 Then
                'el proceso se ejecutará solo cuando la descarga sea masiva o el registro no existe.
                'si el registro ya existe y la descarga no es masiva, no se ejecutará el proceso

                Try
                    ' Queries the registry with SELECT_CUIT as the requesting CUIT and the row's
                    ' document number as the person sought. A non-numeric document number or a
                    ' service error throws; the Catch below stores only the message in
                    ' X_OBSERVACIONES and counts the row in neither total.
                    Dim persona As personaReturn = PadronA5.getPersona(PadronA5Login.Token, PadronA5Login.Sign, Long.Parse(SELECT_CUIT), Long.Parse(oRow.NUMERO_DOCUMENTO))
                    If persona.datosGenerales IsNot Nothing Then
                        If persona.datosGenerales.domicilioFiscal IsNot Nothing Then
                            'obtener los datos de domicilio fiscal
                            Dim X_CUIT As String = oRow.NUMERO_DOCUMENTO.TrimStart("0")
                            Dim X_NOMBRE As String
                            ' A person's name is stored as "apellido, nombre", so PEREZ and JUAN
                            ' give "PEREZ, JUAN". Otherwise the business name is used, and with
                            ' neither the imported name is kept. The first two are cut to 50
                            ' characters.
                            If persona.datosGenerales.nombre <> ""
                                X_NOMBRE = Strings.Left(persona.datosGenerales.apellido & ", " & persona.datosGenerales.nombre, 50)
                            ElseIf persona.datosGenerales.razonSocial <> "" Then
                                X_NOMBRE = Strings.Left(persona.datosGenerales.razonSocial, 50)
                            Else
                                X_NOMBRE = oRow.NOMBRE
                            End If

                            Dim X_DIRECCION As String = Strings.Left(persona.datosGenerales.domicilioFiscal.direccion, 50)
                            Dim X_CODIGO_POSTAL As String = persona.datosGenerales.domicilioFiscal.codPostal
                            Dim X_CODIGO_PROVINCIA As Short = oLI_TIPOS_PROVINCIAS.SELECT_CODIGO(persona.datosGenerales.domicilioFiscal.idProvincia)

                            'tipo de condición de iva
                            Dim X_TIPO_CONDICION_IVA As LI_TiposCondicionIVAENUM = TraduceCondicionIVA(persona)
                            ' The gross income condition is derived from the VAT condition:
                            ' Monotributo and ResponsableInscripto give Inscripto, EXENTO and
                            ' SujetoNoCategorizado give Otro, and Nulo gives Nulo.
                            Dim X_TIPO_CONDICION_IIBB As LI_TiposCondicionIIBBENUM
                            If X_TIPO_CONDICION_IVA <> LI_TiposCondicionIVAENUM.Nulo Then
                                Select Case X_TIPO_CONDICION_IVA
                                    Case LI_TiposCondicionIVAENUM.Monotributo,
                                         LI_TiposCondicionIVAENUM.ResponsableInscripto
                                        X_TIPO_CONDICION_IIBB = LI_TiposCondicionIIBBENUM.Inscripto
                                    Case LI_TiposCondicionIVAENUM.EXENTO
                                        X_TIPO_CONDICION_IIBB = LI_TiposCondicionIIBBENUM.Otro
                                    Case LI_TiposCondicionIVAENUM.SujetoNoCategorizado
                                        X_TIPO_CONDICION_IIBB = LI_TiposCondicionIIBBENUM.Otro
                                End Select
                            Else
                                X_TIPO_CONDICION_IIBB = LI_TiposCondicionIIBBENUM.Nulo
                            End If

                            ' Only rows with a known VAT condition update the imported row and the
                            ' persons table. Any other row is counted as unresolved.
                            If X_TIPO_CONDICION_IVA <> LI_TiposCondicionIVAENUM.Nulo Then

                                oRow.NOMBRE = X_NOMBRE
                                oRow.X_TIPO_CONDICION_IVA = CByte(X_TIPO_CONDICION_IVA)

                                'AHORA ACTUALIZAR EN LA TABLA DE PERSONAS
                                Using cnn2 As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                                    cnn2.Open()
                                    Dim trn2 As SqlClient.SqlTransaction = cnn2.BeginTransaction
                                    If Not oLI_TABLA_PERSONAS.EXISTE(trn2, LI_TiposDocumentoENUM.CUIT, oRow.NUMERO_DOCUMENTO) Then
                                        oLI_TABLA_PERSONAS.INSERT(trn2, X_NOMBRE, X_TIPO_CONDICION_IVA, X_TIPO_CONDICION_IIBB, LI_TiposDocumentoENUM.CUIT, X_CUIT, "", X_DIRECCION, "", "", "", "", X_CODIGO_POSTAL, X_CODIGO_PROVINCIA, "")
                                        oRow.X_OBSERVACIONES = "REGISTRO DE TABLA DE PERSONAS AGREGADO"
                                        descargados += 1
                                    Else
                                        Dim REGISTRO As Integer
                                        ' For an existing person, the REGISTRO key is fetched
                                        ' inside the same transaction and passed to UPDATE. Both
                                        ' insert and update count as downloaded.
                                        Using cmd = New SqlClient.SqlCommand("SELECT REGISTRO FROM LI_TABLA_PERSONAS WHERE TIPO_DOCUMENTO = @TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", trn2.Connection, trn2)
                                            cmd.Parameters.AddWithValue("@TIPO_DOCUMENTO", LI_TiposDocumentoENUM.CUIT)
                                            cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", oRow.NUMERO_DOCUMENTO)
                                            REGISTRO = cmd.ExecuteScalar
                                        End Using
                                        oLI_TABLA_PERSONAS.UPDATE(trn2, REGISTRO, X_NOMBRE, X_TIPO_CONDICION_IVA, X_TIPO_CONDICION_IIBB, LI_TiposDocumentoENUM.CUIT, X_CUIT, "", X_DIRECCION, "", "", "", "", X_CODIGO_POSTAL, X_CODIGO_PROVINCIA, "")
                                        oRow.X_OBSERVACIONES = "REGISTRO DE TABLA DE PERSONAS ACTUALIZADO"
                                        descargados += 1
                                    End If
                                    trn2.Commit()
                                End Using

                                'SI NO HUBO ERROR AL DESCARGAR, ENTONCES TRATAR DE CONVERTIR
                                Me.IMPORTAR_VALIDAR_ROW(oRow)
                                If Not oRow.X_ERRORR Then
                                    If TipoArchivo = "LIBRO IVA" Then
                                        IMPORTAR_CONVERTIR_ROW_LIBRO_IVA(oRow)
                                    Else
                                        IMPORTAR_CONVERTIR_ROW_MIS_COMPROBANTES(oRow)
                                    End If
                                End If
                            Else
                                oRow.X_OBSERVACIONES = "NO SE PUDO ESTABLECER LA CONDICIÓN EN IVA"
                                no_pudo_resolver += 1
                            End If
                        Else
                            oRow.X_OBSERVACIONES = "EL SERVIDOR NO PROPORCIONA DATOS DE DOMICILIO FISCAL (PERSONA5.datosGenerales.domicilioFiscal)"
                            no_pudo_resolver += 1
                        End If
                    Else
                        oRow.X_OBSERVACIONES = "EL SERVIDOR NO PROPORCIONA DATOS (PERSONA5.datosGenerales)"
                        no_pudo_resolver += 1
                    End If
                Catch ex As Exception
                    oRow.X_OBSERVACIONES = ex.Message
                End Try
            End If

            ' DoEvents lets the Cancel button's click run between rows. That handler hides
            ' CancelarToolStrip2, which ends the loop at the next check.
            PVToolStripProgressBar1.Value = I
            Application.DoEvents()

            If Not CancelarToolStrip2.Visible Then Exit For
        Next

        ' The busy state is cleared the same way whether the loop finished or was cancelled. The
        ' summary then reports unresolved and downloaded counts in separate messages.
        PVToolStripProgressBar1.Visible = False
        Me.Cursor = Cursors.Default
        CancelarToolStrip2.Visible = False
        MenuToolStrip1.Visible = True

        PINTAR_ERRORES()

        If no_pudo_resolver > 0 Then
            MostrarError(CStr(no_pudo_resolver) & " registros no pudieron resolverse en su totalidad.", "IMPORTAR COMPRAS DESDE MIS COMPROBANTES AFIP")
        End If
        If descargados > 0 Then
            MostrarInformacion(CStr(descargados) & " registros han sido resueltos por descarga.", "IMPORTAR COMPRAS DESDE MIS COMPROBANTES AFIP")
        End If

    End Sub

    ''' <summary>
    ''' Sets one jurisdiction code on the selected rows, selecting the current row when none is
    ''' selected.
    ''' </summary>
    Private Sub EstablecerCódigoDeJurisdicciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EstablecerCódigoDeJurisdicciónToolStripMenuItem.Click
        If Me.dg.SelectedRows.Count = 0 Then
            If Me.dg.CurrentRow Is Nothing Then
                MostrarError("Seleccione el registro", "HERRAMIENTAS > COMPRAS > Importar mis comprobantes de compra")
                Exit Sub
            Else
                Me.dg.CurrentRow.Selected = True
            End If
        End If

        ' 0 stands for cancelled, so a code of 0 typed in the dialog also ends the handler without
        ' changes.
        Dim Codigo_jurisdiccion As Short
        With frmLI_Herramientas_compras_importar_mis_comprobantes_afip_parametros_actualizar_codigo_jurisdiccion

            .ShowDialog()

            If .CANCELADO Then
                Codigo_jurisdiccion = 0
            Else
                Codigo_jurisdiccion = Short.Parse(.txtCodigo.Text)
            End If

            .Dispose()
        End With

        If Codigo_jurisdiccion = 0 Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        'traducir las filas seleccionadas a un array
        Dim Selected(Me.dg.SelectedRows.Count - 1) As DataGridViewRow
        Me.dg.SelectedRows.CopyTo(Selected, 0)

        For I = 0 To Selected.Count - 1
            Dim RENGLON As Integer = CInt(Selected(I).Cells(dgcRenglon.Name).Value)
            Dim oRowIMPORTADO As DataSetLI_Herramientas_compras_importar_libro_iva.IMPORTADORow
            oRowIMPORTADO = Me.ds.IMPORTADO.FindByRENGLON(RENGLON)

            oRowIMPORTADO.X_CODIGO_JURISDICCION = Codigo_jurisdiccion
            ' Here the return value of IMPORTAR_VALIDAR_ROW decides conversion: a row is converted
            ' only when the call returns False.
            If Not Me.IMPORTAR_VALIDAR_ROW(oRowIMPORTADO) Then
                If TipoArchivo = "LIBRO IVA" Then
                    IMPORTAR_CONVERTIR_ROW_LIBRO_IVA(oRowIMPORTADO)
                Else
                    IMPORTAR_CONVERTIR_ROW_MIS_COMPROBANTES(oRowIMPORTADO)
                End If
            End If
        Next

        Me.Cursor = Cursors.Default
        Me.PINTAR_ERRORES()
        MostrarInformacion("Proceso concluído")
    End Sub

    ''' <summary>
    ''' Any answer except No ends the process. The menu comes back and CancelarToolStrip2 is hidden,
    ''' which the download loop reads as its stop signal and which allows the form to close again.
    ''' The second button is the default.
    ''' </summary>
    Private Sub CancelarToolStrip2_Click(sender As Object, e As EventArgs) Handles CancelarToolStripButton.Click
        If MostrarPregunta("Esto hará que el proceso se interrumpa.", "HERRAMIENTAS > COMPRAS > IMPORTAR EXCEL DE MIS COMPROBANTES DE COMPRAS", MessageBoxDefaultButton.Button2) <> DialogResult.No Then
            Me.MenuToolStrip1.Visible = True
            CancelarToolStrip2.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Reads only the header line, decoded as Windows-1252 and split on semicolons, to pick the
    ''' parser. The file must have exactly 32 or 34 columns; the 34-column layout adds the buyer's
    ''' document type and number after the voucher number. Titles are compared position by position,
    ''' ignoring case, and the first mismatch rejects the file with a message naming the expected
    ''' layout.
    ''' </summary>
    Private Sub IMPORTAR_LEER_LIBRO_IVA_CSV(ByVal PathArchivo As String, ByVal NombreArchivoXLSX As String)

        Dim COLUMNAS_32 As String = "Fecha de Emisión;Tipo de Comprobante;Punto de Venta;Número de Comprobante;Tipo Doc. Vendedor;Nro. Doc. Vendedor;Denominación Vendedor;Importe Total;Moneda Original;Tipo de Cambio;Importe No Gravado;Importe Exento;Crédito Fiscal Computable;Importe de Per. o Pagos a Cta. de Otros Imp. Nac.;Importe de Percepciones de Ingresos Brutos;Importe de Impuestos Municipales;Importe de Percepciones o Pagos a Cuenta de IVA;Importe de Impuestos Internos;Importe Otros Tributos;Neto Gravado IVA 0%;Neto Gravado IVA 2,5%;Importe IVA 2,5%;Neto Gravado IVA 5%;Importe IVA 5%;Neto Gravado IVA 10,5%;Importe IVA 10,5%;Neto Gravado IVA 21%;Importe IVA 21%;Neto Gravado IVA 27%;Importe IVA 27%;Total Neto Gravado;Total IVA"
        Dim COLUMNAS_34 As String = "Fecha de Emisión;Tipo de Comprobante;Punto de Venta;Número de Comprobante;Tipo Doc. Comprador;Nro. Doc. Comprador;Tipo Doc. Vendedor;Nro. Doc. Vendedor;Denominación Vendedor;Importe Total;Moneda Original;Tipo de Cambio;Importe No Gravado;Importe Exento;Crédito Fiscal Computable;Importe de Per. o Pagos a Cta. de Otros Imp. Nac.;Importe de Percepciones de Ingresos Brutos;Importe de Impuestos Municipales;Importe de Percepciones o Pagos a Cuenta de IVA;Importe de Impuestos Internos;Importe Otros Tributos;Neto Gravado IVA 0%;Neto Gravado IVA 2,5%;Importe IVA 2,5%;Neto Gravado IVA 5%;Importe IVA 5%;Neto Gravado IVA 10,5%;Importe IVA 10,5%;Neto Gravado IVA 21%;Importe IVA 21%;Neto Gravado IVA 27%;Importe IVA 27%;Total Neto Gravado;Total IVA"

        Dim TITULOS_32() As String = COLUMNAS_32.Split(";")
        Dim TITULOS_34() As String = COLUMNAS_34.Split(";")

        ' The format-specific readers receive the path and file name again and open the file
        ' themselves; this reader consumes only the first record.
        Using Reader As New Microsoft.VisualBasic.FileIO.TextFieldParser(System.IO.Path.Combine(PathArchivo, NombreArchivoXLSX), System.Text.Encoding.GetEncoding(1252))
            Reader.SetDelimiters(";")

            Dim currentRow = Reader.ReadFields

            If currentRow.Count <> TITULOS_32.Count And currentRow.Count <> TITULOS_34.Count Then
                MostrarError("El formato no se identifica con ningun no de los soportados por este lector.", "HERRAMIENTAS > IMPORTAR LIBRO IVA COMPRAS")
                Exit Sub
            End If

            'comprobar el formato
            Dim esValido As Boolean = True

            If currentRow.Count = TITULOS_32.Count Then
                For I = 0 To currentRow.Count - 1
                    If currentRow(I).ToUpper <> TITULOS_32(I).ToUpper Then
                        esValido = False
                        Exit For
                    End If
                Next
                If esValido Then
                    'realizar la conversión
                    IMPORTAR_LEER_LIBRO_IVA_CSV_FORMATO32(PathArchivo, NombreArchivoXLSX)
                Else
                    MostrarError("Los encabezado de columna no coinciden con el formato de 32 columnas.", "HERRAMIENTAS > IMPORTAR LIBRO IVA COMPRAS")
                    Exit Sub
                End If
            Else
                For I = 0 To currentRow.Count - 1
                    If currentRow(I).ToUpper <> TITULOS_34(I).ToUpper Then
                        esValido = False
                        Exit For
                    End If
                Next
                If esValido Then
                    'realizar la conversión
                    IMPORTAR_LEER_LIBRO_IVA_CSV_FORMATO34(PathArchivo, NombreArchivoXLSX)
                Else
                    MostrarError("Los encabezado de columna no coinciden con el formato de 34 columnas.", "HERRAMIENTAS > IMPORTAR LIBRO IVA COMPRAS")
                    Exit Sub
                End If
            End If

        End Using
    End Sub

End Class
