''' <summary>
''' A menu window: a tree of parameter entries where double-clicking a node opens that entry's
''' settings dialog modally and disposes it when it returns. Load expands every node and scrolls to
''' the node keyed "Nodo0". The Escape key and the exit button both end in the same Close call.
''' Nodes are matched by their Name key, not their displayed text, so double-clicking a node whose
''' key is not listed below does nothing.
''' </summary>
Public Class frmSJ_Archivos_parametros

    ''' <summary>
    ''' Forwards its own sender and event arguments to the exit handler, which uses neither, so this
    ''' is only a shared path to closing the window.
    ''' </summary>
    Private Sub frmSJ_Archivos_parametros_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            cmdSalir_Click(sender, e)
        End If
    End Sub

    Private Sub frmSM_Archivos_parametros_Load(sender As Object, e As EventArgs) Handles Me.Load
        tv.ExpandAll()
        ' Lookup by key searches only the root level of tv, so "Nodo0" must be a top-level node.
        tv.Nodes("Nodo0").EnsureVisible()
    End Sub

    Private Sub tv_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tv.NodeMouseDoubleClick

        ' Name is the key set on the node in the designer, independent of the caption the user
        ' sees.
        Dim Nodo As String = e.Node.Name

        Select Case Nodo

            Case "NodoRecibos"

                ' My.Forms hands back the default instance, and disposing it after the dialog
                ' closes makes the next double-click build a fresh form with no leftover state.
                Dim frm As frmSJ_Archivos_parametros_formato_recibo = My.Forms.frmSJ_Archivos_parametros_formato_recibo
                frm.ShowDialog()
                frm.Dispose()

            Case "NodoFirmaRecibos"

                Dim frm As frmSJ_Archivos_parametros_firma_recibos = My.Forms.frmSJ_Archivos_parametros_firma_recibos
                frm.ShowDialog()
                frm.Dispose()

            Case "NodoLibroSueldos"

                Dim frm As frmSJ_Archivos_parametros_formato_libro_sueldos = My.Forms.frmSJ_Archivos_parametros_formato_libro_sueldos
                frm.ShowDialog()
                frm.Dispose()

            Case "NodoART"

                Dim frm As frmSJ_Archivos_parametros_art = My.Forms.frmSJ_Archivos_parametros_art
                frm.ShowDialog()
                frm.Dispose()

            Case "NodoDejos"

                Dim frm As frmSJ_Archivos_parametros_dejos = My.Forms.frmSJ_Archivos_parametros_dejos
                frm.ShowDialog()
                frm.Dispose()

            Case "NodoGanancias"

                Dim frm As frmSJ_Archivos_parametros_ganancias = My.Forms.frmSJ_Archivos_parametros_ganancias
                frm.ShowDialog()
                frm.Dispose()

            Case "NodoNacionSeguros"

                Dim frm As frmSJ_Archivos_parametros_nacion_seguros = My.Forms.frmSJ_Archivos_parametros_nacion_seguros
                frm.ShowDialog()
                frm.Dispose()

            Case "NodoSCVO"

                Dim frm As frmSJ_Archivos_parametros_scvo = My.Forms.frmSJ_Archivos_parametros_scvo
                frm.ShowDialog()
                frm.Dispose()

            Case "NodoValoresPredeterminados931"

                Dim frm As frmSJ_Archivos_parametros_F931_valores_predeterminados = My.Forms.frmSJ_Archivos_parametros_F931_valores_predeterminados
                frm.ShowDialog()
                frm.Dispose()

            Case "NodoTipoEmpleador931"

                Dim frm As frmSJ_Archivos_parametros_F931_tipo_empleador = My.Forms.frmSJ_Archivos_parametros_F931_tipo_empleador
                frm.ShowDialog()
                frm.Dispose()

            Case "NodoTopes931"

                Dim frm As frmSJ_Archivos_parametros_F931_topes = My.Forms.frmSJ_Archivos_parametros_F931_topes
                frm.ShowDialog()
                frm.Dispose()

            ' This key must equal the node's Name exactly as spelled, or the branch is never
            ' taken.
            Case "NodoLeyendasRebio"

                Dim frm As frmSJ_Archivos_parametros_leyendas_recibo = My.Forms.frmSJ_Archivos_parametros_leyendas_recibo
                frm.ShowDialog()
                frm.Dispose()

            Case "NodoTituloLibroSueldos"

                Dim frm As frmSJ_Archivos_parametros_titulo_libro_sueldos = My.Forms.frmSJ_Archivos_parametros_titulo_libro_sueldos
                frm.ShowDialog()
                frm.Dispose()

        End Select

    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click

        ' Also reached from Escape through the KeyDown handler above.
        Me.Close()

    End Sub

End Class
