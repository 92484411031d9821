Imports System.Data.SqlClient
Imports GalteMex
Imports Melrilia_Logger
Partial Public Class frmLI_Herramientas_compras_importar_libre_iva_afip
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Handles rows whose person does not exist yet. A row is used only if its voucher type is not
    ''' "-", is a known type, and has a CUIT document. For each such row it inserts or updates a
    ''' person in its own transaction, then validates and converts the row again. Rows that fail any
    ''' test are left as they were.
    ''' </summary>
    Private Sub GrabarPersonasInexistentesEnPadronDesdeLaFacturaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GrabarPersonasInexistentesEnPadronDesdeLaFacturaToolStripMenuItem.Click
        ' Only a "No" answer cancels the process. The second button is the default, so pressing
        ' Enter cancels it.
        If MostrarPregunta("Este proceso incorpora Personas desde las facturas en la planilla Excel.
Las facturas distintas a C generan Personas tipo Inscriptos en IVA y Los registros con factura tipo C con CUIT serán grabados como Monotributistas.
Está seguro?", "HERRAMIENTAS > VENTAS > Importar mis comprobantes de venta", MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Return
        End If
        Me.Cursor = Cursors.WaitCursor

        ' The loop goes by index so the same row object, ds.IMPORTADO(i), can be passed to the
        ' validate and convert calls.
        For i As Integer = 0 To ds.IMPORTADO.Count - 1
            With ds.IMPORTADO(i)
                If Not .X_EXISTE_PERSONA Then
                    ' "-" marks a row with no voucher type. Such rows are skipped before the
                    ' numeric conversion below.
                    If .TIPO_COMPROBANTE.ToString <> "-" Then
                        ' The text is converted to Short on assignment. Any value that is not
                        ' numeric, other than "-", throws here and ends the whole loop.
                        Dim TIPO_COMPROBANTE As Short = .TIPO_COMPROBANTE.ToString
                        If oLI_TIPOS_COMPROBANTE.EXISTE_TIPO_AFIP(TIPO_COMPROBANTE) Then
                            Dim TIPO_DOCUMENTO As mLI_TIPOS.LI_TiposDocumentoENUM = TraducirTipoDocumento(.TIPO_DOCUMENTO.ToString)
                            If TIPO_DOCUMENTO = mLI_TIPOS.LI_TiposDocumentoENUM.CUIT Then
                                Dim tipo_condicion_iva As mLI_TIPOS.LI_TiposCondicionIVAENUM
                                ' The letter of the voucher type decides the IVA condition. For
                                ' example, a type whose letter is "B" gives ResponsableInscripto,
                                ' and only letter "C" gives Monotributo.
                                If oLI_TIPOS_COMPROBANTE.SELECT_LETRA(oLI_TIPOS_COMPROBANTE.SELECT_TIPO(TIPO_COMPROBANTE)) <> "C" Then
                                    tipo_condicion_iva = mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto
                                Else
                                    tipo_condicion_iva = mLI_TIPOS.LI_TiposCondicionIVAENUM.Monotributo
                                End If
                                ' Short.MinValue means no jurisdiction code was set. The row gets
                                ' an explanatory observation, and nothing is written to the
                                ' database.
                                If .X_CODIGO_JURISDICCION = Short.MinValue Then
                                    .X_OBSERVACIONES = "No pudo grabarse la Persona porque no ha establecido el código de jurisdicción"
                                Else
                                    ' Each row opens its own connection and transaction. If a
                                    ' later row throws, rows already committed stay saved.
                                    Using cn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                                        cn.Open()
                                        Dim tr As SqlTransaction = cn.BeginTransaction
                                        ' EXISTE runs inside the transaction. The SELECT_REGISTRO
                                        ' call below does not take tr.
                                        If Not oLI_TABLA_PERSONAS.EXISTE(tr, mLI_TIPOS.LI_TiposDocumentoENUM.CUIT, _
                                                        .NUMERO_DOCUMENTO) Then
                                            ' The name is cut to its first 50 characters. All
                                            ' address-like fields are written as empty strings.
                                            oLI_TABLA_PERSONAS.INSERT(tr, _
                                                               Strings.Left(.NOMBRE, 50), _
                                                               tipo_condicion_iva, _
                                                               TipoCondicionIIBB(tipo_condicion_iva), _
                                                               mLI_TIPOS.LI_TiposDocumentoENUM.CUIT, _
                                                               .NUMERO_DOCUMENTO, "", "", "", "", "", _
                                                               "", "", .X_CODIGO_JURISDICCION, "")
                                        Else
                                            ' The existing person's register number is looked up
                                            ' by CUIT and document number so that it can be
                                            ' overwritten.
                                            Dim registro_LI_PERSONA As Integer = _
                                                    oLI_TABLA_PERSONAS.SELECT_REGISTRO(mLI_TIPOS.LI_TiposDocumentoENUM.CUIT, _
                                                                        .NUMERO_DOCUMENTO)
                                            ' The update replaces name, conditions and
                                            ' jurisdiction with the row's values, and resets the
                                            ' other text fields to empty strings.
                                            oLI_TABLA_PERSONAS.UPDATE(tr, _
                                                               registro_LI_PERSONA, _
                                                               Strings.Left(.NOMBRE, 50), _
                                                               tipo_condicion_iva, _
                                                               TipoCondicionIIBB(tipo_condicion_iva), _
                                                               mLI_TIPOS.LI_TiposDocumentoENUM.CUIT, _
                                                               .NUMERO_DOCUMENTO, "", "", "", "", "", _
                                                               "", "", .X_CODIGO_JURISDICCION, "")
                                        End If
                                        ' Without this commit, disposing the connection at End
                                        ' Using would roll back the insert or update.
                                        tr.Commit()
                                    End Using
                                    ' Only rows that now pass validation are converted. The value
                                    ' "LIBRO IVA" alone selects the libro IVA converter; any other
                                    ' TipoArchivo uses the Mis Comprobantes converter.
                                    If IMPORTAR_VALIDAR_ROW(ds.IMPORTADO(i)) Then
                                        If TipoArchivo = "LIBRO IVA" Then
                                            IMPORTAR_CONVERTIR_ROW_LIBRO_IVA(ds.IMPORTADO(i))
                                        Else
                                            IMPORTAR_CONVERTIR_ROW_MIS_COMPROBANTES(ds.IMPORTADO(i))
                                        End If

                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End With
        Next
        ' Grid highlighting is refreshed once, after all rows have been processed.
        PINTAR_ERRORES()

        Me.Cursor = Cursors.Default
        MostrarInformacion("Proceso concluído")
    End Sub
    ''' <summary>
    ''' Maps an IVA condition to an IIBB condition. ResponsableInscripto, Monotributo and the value
    ''' 13 return 1. The explicit 3 case and Case Else both return 2, so every other condition
    ''' yields 2.
    ''' </summary>
    Private Function TipoCondicionIIBB(ByVal tipo_condicion_iva As mLI_TIPOS.LI_TiposCondicionIVAENUM) _
    As mLI_TIPOS.LI_TiposCondicionIIBBENUM
        Select Case tipo_condicion_iva
            Case GalteMex.mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto, GalteMex.mLI_TIPOS.LI_TiposCondicionIVAENUM.Monotributo, CType(13, GalteMex.mLI_TIPOS.LI_TiposCondicionIVAENUM)
                Return 1
            Case CType(3, GalteMex.mLI_TIPOS.LI_TiposCondicionIVAENUM)
                Return 2
            Case Else
                Return 2
        End Select
    End Function

    ''' <summary>
    ''' Sorting moves rows around, so highlighting is applied again to match their new positions.
    ''' </summary>
    Private Sub dg_Sorted(sender As Object, e As EventArgs) Handles dg.Sorted
        PINTAR_ERRORES()
    End Sub

    ''' <summary>
    ''' Field choices numbered from 1 and stored as a Byte.
    ''' </summary>
    Private Enum CampoDiferenciasENUM As Byte
        TodoIIBB = 1
        PercepcionIva = 2
        OtrosImpuestos = 3
        Inteligente = 4
    End Enum
    ''' <summary>
    ''' Public and Byte-based, numbered from 1, so callers outside the form can use it.
    ''' </summary>
    Public Enum TiposPreferenciaTributos As Byte
        PercepcionIIBB = 1
        PercepcionIVA = 2
        OtrosImpuestos = 3
        UtilizarPorcentajesParametros = 4
    End Enum


    ''' <summary>
    ''' Imports a libro IVA CSV or ZIP and marks the data with TipoArchivo "IVA DIGITAL".
    ''' </summary>
    Private Sub ImportarLibroIvaToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ImportarLibroIvaToolStripButton1.Click
        ' A closed period stops the process before any dialog is shown.
        If drowLI_PERIODOS("CERRADO") Then
            MostrarError("El período está cerrado.", "HERRAMIENTAS > COMPRAS > Importar mis comprobantes de compra")
            Exit Sub
        End If

        Dim zRuta As String = ""
        ' The filter offers only .csv and .zip files. ObtenerCsvDesdeEntrada throws for any other
        ' extension typed in by hand.
        OpenFileDlg.Filter = "CSV o Comprimidos (*.csv;*.zip)|*.csv;*.zip|CSV (*.csv)|*.csv|ZIP (*.zip)|*.zip"

        OpenFileDlg.DefaultExt = "*.CSV"
        ' The dialog opens in the folder saved after the last successful import.
        OpenFileDlg.InitialDirectory = oConfiguracionLocalCUIT.PATH_CUIT

        If OpenFileDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            zRuta = OpenFileDlg.FileName

            ' The flag stays True unless the dialog reports it was not cancelled. The dialog is
            ' the My.Forms default instance and is disposed right after use.
            Dim parametros_cancelados As Boolean = True
            Dim dlg As frmLI_Herramientas_compras_importar_libro_iva_afip_parametros = My.Forms.frmLI_Herramientas_compras_importar_libro_iva_afip_parametros
            dlg.ShowDialog()

            If Not dlg.CANCELADO Then
                parametros_cancelados = False

                ' These options are kept in form fields, so they must be set before the reader
                ' runs.
                LeerImpuestosInternos = dlg.chkLeerImpuestosInternos.Checked
                LeerOtrosTributos = dlg.chkLeerOtrosTributos.Checked
            End If
            dlg.Dispose()
            dlg = Nothing
            If parametros_cancelados Then
                Exit Sub
            End If
            Me.Refresh()

            ' The grid is unbound and the menu swapped for the cancel strip while the read runs.
            dg.DataSource = Nothing
            MenuToolStrip1.Visible = False
            CancelarToolStrip2.Visible = True
            ProcesoToolStripStatusLabel2.Visible = True
            ProcesoToolStripStatusLabel2.Text = "Importando (1/3)"
            TipoArchivo = "IVA DIGITAL"
            Me.Cursor = Cursors.WaitCursor

            ' The CUIT row is reloaded before reading, as in the other import button.
            drowTABLA_CUITS = oTABLA_CUIT.SELECT_ALL(REGISTRO_CUIT)

            ' zTempFolder stays Nothing for a plain CSV. Only the ZIP branch sets it.
            Dim zTempFolder As String = Nothing
            Try
                Dim rutaCsv = ObtenerCsvDesdeEntrada(zRuta, zTempFolder)
                IMPORTAR_LEER_LIBRO_IVA_CSV(IO.Path.GetDirectoryName(rutaCsv), IO.Path.GetFileName(rutaCsv))

            Catch ex As Exception
                MostrarExepcion("Error durante la lectura del archivo (CSV/ZIP/GZ).", "HERRAMIENTAS > COMPRAS > Importar mis comprobantes de compra > Importar", ex, "")
                MenuToolStrip1.Visible = True
                CancelarToolStrip2.Visible = False
                Me.Cursor = Cursors.Default
                ' limpiar temp si falló la extracción
                If Not String.IsNullOrEmpty(zTempFolder) Then
                    ' Errors while deleting are ignored so the original exception message is still
                    ' shown.
                    Try : IO.Directory.Delete(zTempFolder, True) : Catch
                    End Try
                End If
                Exit Sub
            End Try
            ' The temporary extraction folder is deleted after a successful read as well.
            If Not String.IsNullOrEmpty(zTempFolder) Then
                Try : IO.Directory.Delete(zTempFolder, True) : Catch
                End Try
            End If
            Me.Cursor = Cursors.Default
            ' If the cancel strip was hidden during the read, nothing is bound or reported.
            If Me.CancelarToolStrip2.Visible Then
                MenuToolStrip1.Visible = True
                CancelarToolStrip2.Visible = False
                bs.DataSource = ds.IMPORTADO
                ' Rows are shown in file order by sorting on RENGLON.
                bs.Sort = "RENGLON"
                dg.AutoGenerateColumns = False
                dg.DataSource = bs
                RegistrosToolStripStatusLabel3.Text = dg.Rows.Count.ToString

                PINTAR_ERRORES()
                If ds.IMPORTADO.Count > 0 Then
                    ' Both messages can appear when some rows have errors and others do not.
                    If ds.IMPORTADO.Select("X_ERRORR = True").Count > 0 Then
                        MostrarError("Se han hallado errores durante el proceso." & vbCrLf & "En la opción Actualizar puede encontrar diversas opciones que le serían útiles para resolverlos.", "HERRAMIENTAS > COMPRAS > IMPORTAR ARCHIVO DE MIS COMPROBANTES")
                    End If
                    If ds.IMPORTADO.Select("X_ERRORR = False").Count > 0 Then
                        MostrarInformacion("El proceso de lectura y proceso ha sido concluido. Haga click en grabar para confirmar los cambios." & vbCrLf & "Los registros con errores serán ignorados.", "HERRAMIENTAS > COMPRAS > IMPORTAR ARCHIVO DE MIS COMPROBANTES")
                    End If
                Else
                    MostrarError("No hay comprobantes.", "HERRAMIENTAS > COMPRAS > IMPORTAR ARCHIVO DE LIBRO IVA DIGITAL")
                End If

                Try
                    ' The chosen folder is stored for next time. A failure to save it is silently
                    ' ignored.
                    oConfiguracionLocalCUIT.PATH_CUIT = IO.Path.GetDirectoryName(zRuta)
                    oConfiguracionLocalCUIT.Grabar()
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the path of a CSV to read. A .csv path is returned unchanged; a .zip is extracted
    ''' and the first CSV found is returned. The extension check ignores case, so "Compras.ZIP"
    ''' counts as ".zip". The caller owns tempFolder and must delete it.
    ''' </summary>
    Private Function ObtenerCsvDesdeEntrada(ByVal ruta As String, ByRef tempFolder As String) As String
        Dim ext = IO.Path.GetExtension(ruta).ToLowerInvariant()
        If ext = ".csv" Then
            Return ruta
        ElseIf ext = ".zip" Then
            ' tempFolder is assigned before extraction, so the caller can still delete it if
            ' extraction throws. The "N" GUID format gives 32 hex digits with no hyphens, making
            ' each folder name unique.
            tempFolder = IO.Path.Combine(IO.Path.GetTempPath(), "CP_Import_" & Guid.NewGuid().ToString("N"))
            IO.Directory.CreateDirectory(tempFolder)
            System.IO.Compression.ZipFile.ExtractToDirectory(ruta, tempFolder)
            ' The search includes subfolders. When the ZIP holds several CSV files, only the first
            ' one returned is read.
            Dim archivos = IO.Directory.GetFiles(tempFolder, "*.csv", IO.SearchOption.AllDirectories)

            If archivos.Length = 0 Then
                Throw New Exception("El ZIP no contiene archivos .CSV.")
            End If
            ' tomar el primero
            Return archivos(0)

        Else
            ' The exception reaches the caller's Catch, which shows it and restores the toolbar.
            Throw New Exception("Formato no soportado. Solo .csv o .zip.")
        End If
    End Function

    ''' <summary>
    ''' Same flow as the libro IVA button, with a different reader and TipoArchivo "MIS
    ''' COMPROBANTES".
    ''' </summary>
    Private Sub ImportarMisComprobantesToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ImportarMisComprobantesToolStripButton1.Click

        ' For a period of a ResponsableInscripto, the user is warned that the libro IVA import is
        ' the expected one. The user can still go on.
        If CByte(drowLI_PERIODOS("TIPO_CONDICION_IVA")) = mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto Then
            If Fenix_Mensajes_Pantalla.oMessageBox.MostrarPregunta("Conforme los datos del período los datos a importar corresponden a un Resposable inscripto y para ello está previsto la importación desde CSV de Libro iva digital." & vbCrLf & _
                           "Ignorar y continuar?", "HERRAMIENTAS > COMPRAS > IMPORTAR LIBRO IVA DIGITAL > IMPORTAR MIS COMPROBANTES", MessageBoxDefaultButton.Button2, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        ' The closed-period check comes after the warning, so a closed period may show both
        ' messages.
        If drowLI_PERIODOS("CERRADO") Then
            MostrarError("El período está cerrado.", "HERRAMIENTAS > COMPRAS > Importar mis comprobantes de compra")
            Exit Sub
        End If

        Dim zRuta As String = ""
        OpenFileDlg.Filter = "CSV o Comprimidos (*.csv;*.zip)|*.csv;*.zip|CSV (*.csv)|*.csv|ZIP (*.zip)|*.zip"

        OpenFileDlg.DefaultExt = "*.CSV"
        OpenFileDlg.InitialDirectory = oConfiguracionLocalCUIT.PATH_CUIT

        If OpenFileDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            zRuta = OpenFileDlg.FileName

            Dim parametros_cancelados As Boolean = True
            Dim dlg As frmLI_Herramientas_compras_importar_libro_iva_afip_parametros = My.Forms.frmLI_Herramientas_compras_importar_libro_iva_afip_parametros
            dlg.ShowDialog()

            If Not dlg.CANCELADO Then
                parametros_cancelados = False

                LeerImpuestosInternos = dlg.chkLeerImpuestosInternos.Checked
                LeerOtrosTributos = dlg.chkLeerOtrosTributos.Checked
            End If
            dlg.Dispose()
            dlg = Nothing
            If parametros_cancelados Then
                Exit Sub
            End If
            Me.Refresh()

            dg.DataSource = Nothing
            MenuToolStrip1.Visible = False
            CancelarToolStrip2.Visible = True
            ProcesoToolStripStatusLabel2.Visible = True
            ProcesoToolStripStatusLabel2.Text = "Importando (1/3)"
            Me.Cursor = Cursors.WaitCursor
            TipoArchivo = "MIS COMPROBANTES"
            ' The CUIT row is reloaded so that the import uses the preferences just set.
            drowTABLA_CUITS = oTABLA_CUIT.SELECT_ALL(REGISTRO_CUIT)
            Dim zTempFolder As String = Nothing
            Try
                Dim rutaCsv = ObtenerCsvDesdeEntrada(zRuta, zTempFolder)
                ' The reader gets the folder and file name separately, taken from the resolved CSV
                ' path.
                IMPORTAR_LEER_LIBRO_IVA_MIS_COMPROBANTES_CSV(IO.Path.GetDirectoryName(rutaCsv), IO.Path.GetFileName(rutaCsv))
            Catch ex As Exception
                MostrarExepcion("Error durante la lectura del archivo XLSX.", "HERRAMIENTAS > COMPRAS > Importar mis comprobantes de compra > Importar", ex, "")
                MenuToolStrip1.Visible = True
                CancelarToolStrip2.Visible = False
                Me.Cursor = Cursors.Default
                ' limpiar temp si falló la extracción
                If Not String.IsNullOrEmpty(zTempFolder) Then
                    Try : IO.Directory.Delete(zTempFolder, True) : Catch
                    End Try
                End If
                Exit Sub
            End Try
            If Not String.IsNullOrEmpty(zTempFolder) Then
                Try : IO.Directory.Delete(zTempFolder, True) : Catch
                End Try
            End If
            Me.Cursor = Cursors.Default
            ' As in the other button, results are bound only when the cancel strip is still
            ' visible.
            If Me.CancelarToolStrip2.Visible Then
                MenuToolStrip1.Visible = True
                CancelarToolStrip2.Visible = False
                bs.DataSource = ds.IMPORTADO
                bs.Sort = "RENGLON"
                dg.AutoGenerateColumns = False
                dg.DataSource = bs
                RegistrosToolStripStatusLabel3.Text = dg.Rows.Count.ToString

                PINTAR_ERRORES()
                If ds.IMPORTADO.Count > 0 Then
                    If ds.IMPORTADO.Select("X_ERRORR = True").Count > 0 Then
                        MostrarError("Se han hallado errores durante el proceso." & vbCrLf & "En la opción Actualizar puede encontrar diversas opciones que le serían útiles para resolverlos.", "HERRAMIENTAS > COMPRAS > IMPORTAR ARCHIVO DE MIS COMPROBANTES")
                    End If
                    If ds.IMPORTADO.Select("X_ERRORR = False").Count > 0 Then
                        MostrarInformacion("El proceso de lectura y proceso ha sido concluido. Haga click en grabar para confirmar los cambios." & vbCrLf & "Los registros con errores serán ignorados.", "HERRAMIENTAS > COMPRAS > IMPORTAR ARCHIVO DE MIS COMPROBANTES")
                    End If
                Else
                    MostrarError("No hay comprobantes.", "HERRAMIENTAS > COMPRAS > IMPORTAR ARCHIVO DE MIS COMPROBANTES")
                End If

                Try
                    oConfiguracionLocalCUIT.PATH_CUIT = IO.Path.GetDirectoryName(zRuta)
                    oConfiguracionLocalCUIT.Grabar()
                Catch ex As Exception
                End Try
            End If
        End If

    End Sub

End Class
