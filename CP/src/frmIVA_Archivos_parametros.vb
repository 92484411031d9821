' Shows a tree of IVA parameter entries and opens the matching editing dialog when an entry is
' double-clicked. On load, and again after each dialog closes, MostrarIconos re-reads the
' points-of-sale count and the CUIT's SIFERE treatment and sets icons to match. When
' flag_reiniciar is True, closing the form ends the whole application.
Imports GalteMex
Imports TellaNo

Public Class frmIVA_Archivos_parametros
    ''' <summary>
    ''' Public so other code can set it; when True, FormClosing shows a notice and ends the
    ''' application.
    ''' </summary>
    Public flag_reiniciar As Boolean = False

#Region "CARGAR ARBOL"

    Private Sub frmArchivosParametros_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' All nodes are expanded so every entry, including those whose icons MostrarIconos
        ' changes, is visible at once.
        tv.ExpandAll()
        MostrarIconos()
    End Sub

#End Region

#Region "OPCIONES"

    Private Sub tv_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tv.NodeMouseDoubleClick
        ' Without modify permission the double-click does nothing.
        If (oSeguridad.MODIFICAR(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "PARAMETROS")) Then
            ' Dispatch is by the node's Name, so renaming a node in the designer silently stops it
            ' from opening its dialog.
            Select Case e.Node.Name
                Case "NodoPuntosVenta"
                    With frmIVA_Archivos_parametros_puntos_venta
                        .ShowDialog()
                        ' Disposing the default instance makes the next double-click get a fresh
                        ' form.
                        .Dispose()
                    End With
                Case "NodoTipoValidacionDocumentosAFIP"
                    With frmIVA_Archivos_parametros_local_tipo_validar_padron_afip
                        .ShowDialog()
                        .Dispose()
                    End With
                Case "NodoTipoTratamientoFiscalSIFERE"
                    With frmLI_Archivos_parametros_tipo_tratamiento_fiscal_SIFERE
                        .ShowDialog()
                        .Dispose()
                    End With
                Case "NodoCalculoIVAAutomatico"
                    With frmArchivos_parametros_calculo_IVA_automatico
                        .ShowDialog()
                        .Dispose()
                    End With
                Case "NodoTipoFormatoLibroIVA"
                    With frmLI_Archivos_parametros_formato_libro_iva
                        .ShowDialog()
                        .Dispose()
                    End With
                Case "NodoPorcentajesPercepcionesComprasImportacionXLSX"
                    With frmArchivos_parametros_percepciones_importacion_xlsx
                        .ShowDialog()
                        .Dispose()
                    End With
            End Select
            ' Runs after any matched or unmatched node, so icons reflect whatever the dialog
            ' saved.
            MostrarIconos()
        End If
    End Sub

    Private Sub frmArchivosParametros_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If flag_reiniciar Then
            MessageBox.Show("Ha hecho modificaciones en los parámetros. Los cambios tendrán efecto la próxima vez que abra la aplicación." _
                            & vbCrLf & vbCrLf & "Haga click en Aceptar para cerrarla.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End
        End If
    End Sub

#End Region

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub MostrarIconos()
        ' Both nodes must exist under the first root node, or the Nodes lookup returns Nothing and
        ' setting ImageIndex fails.
        If (oLI_TABLA_PUNTOS_VENTA.SELECT_COUNT = 0) Then
            tv.Nodes(0).Nodes("NodoPuntosVenta").ImageIndex = 3
            tv.Nodes(0).Nodes("NodoPuntosVenta").SelectedImageIndex = 3
        Else
            tv.Nodes(0).Nodes("NodoPuntosVenta").ImageIndex = 1
            tv.Nodes(0).Nodes("NodoPuntosVenta").SelectedImageIndex = 1
        End If


        If (oTABLA_CUIT.SELECT_LI_TIPO_TRATAMIENTO_FISCAL_CM(REGISTRO_CUIT) = mLI_TIPOS.LI_TiposTratamientoFiscalCMENUM.Nulo) Then
            tv.Nodes(0).Nodes("NodoTipoTratamientoFiscalSIFERE").ImageIndex = 2
            tv.Nodes(0).Nodes("NodoTipoTratamientoFiscalSIFERE").SelectedImageIndex = 2
        Else
            tv.Nodes(0).Nodes("NodoTipoTratamientoFiscalSIFERE").ImageIndex = 1
            tv.Nodes(0).Nodes("NodoTipoTratamientoFiscalSIFERE").SelectedImageIndex = 1
        End If

    End Sub

End Class
