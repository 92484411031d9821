Imports System.Windows.Forms
Imports GalteMex
Imports TellaNo
Imports Melrilia_Logger

''' <summary>
''' Keeps the list of persons for the IVA settlement module in one in-memory DataTable, which a
''' BindingSource shows in the grid; each action keeps that table in step with the database instead
''' of reloading it. New, modify and AFIP lookups open the shared edit dialog
''' frmLI_Archivos_personas_grabar and write through oLI_TABLA_PERSONAS inside a committed
''' transaction. After each write the saved row is read back by REGISTRO and imported into
''' dtRegistros. Deletes and searches change the same table, the text box filters it through the
''' BindingSource, and TOTALIZA refreshes the row count after most changes. Each toolbar action
''' except the AFIP lookup and exit first asks oSeguridad for the matching permission.
''' </summary>
Public Class frmLI_Archivos_personas
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Binding layer between dtRegistros and the grid. Its Sort and Filter shape what dg shows, and
    ''' its Find locates a row by REGISTRO after saves.
    ''' </summary>
    Dim bsREGISTROS As New BindingSource
    ''' <summary>
    ''' One table instance is used for the whole life of the form. Searches clear and refill it
    ''' rather than replacing it, so the binding never has to be reattached.
    ''' </summary>
    Dim dtRegistros As New DataTable


    ''' <summary>
    ''' Only the grid's column visibility depends on the user here; data loading waits for the Load
    ''' event.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Members of the SUPERVISORES group see the dgcF_alta, dgcF_modi and dgcUsuario columns;
        ' everyone else has them hidden.
        If oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") Then
            dgcF_alta.Visible = True
            dgcF_modi.Visible = True
            dgcUsuario.Visible = True
        Else
            dgcF_alta.Visible = False
            dgcF_modi.Visible = False
            dgcUsuario.Visible = False
        End If

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#Region "EVENTOS"

    ''' <summary>
    ''' Loads every person ordered by NOMBRE and binds the grid. The BindingSource sort keeps that
    ''' order for rows imported later.
    ''' </summary>
    Private Sub frmArchivosClientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0 : Me.Left = 0
        Me.WindowState = FormWindowState.Maximized

        Dim sqlSELECT As String = oLI_TABLA_PERSONAS.SQL & " ORDER BY LI_TABLA_PERSONAS.NOMBRE"
        Using sdaREGISTROS As New SqlClient.SqlDataAdapter(sqlSELECT, CADENA_CONEXION_SQLSERVER)
            sdaREGISTROS.Fill(Me.dtRegistros)
            ' With numero as primary key, the table refuses a second row with the same numero.
            ' This is why the edit paths remove the old row before they import the refreshed one.
            dtRegistros.PrimaryKey = {dtRegistros.Columns("numero")}
        End Using

        bsREGISTROS.DataSource = dtRegistros
        bsREGISTROS.Sort = "NOMBRE"

        ' Auto-generation is off, so only the columns defined on the grid appear, each bound
        ' through its own data property.
        dg.AutoGenerateColumns = False : dg.DataSource = bsREGISTROS

        TOTALIZA()

    End Sub

    ''' <summary>
    ''' Adds a person: permission check, edit dialog in new mode, insert, then the saved row is read
    ''' back and shown selected.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click

        If oSeguridad.AGREGAR(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "CONTRIBUYENTES") = False Then Exit Sub

        With frmLI_Archivos_personas_grabar
            ' REGISTRO 0 is what this form passes for a new record; the modify path passes the
            ' existing number instead.
            .REGISTRO = 0
            .ShowDialog()
            ' A cancelled dialog is disposed here, and nothing is written.
            If .CANCELADO = True Then .Dispose() : Exit Sub
            Dim registro As Integer
            Using conn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                conn.Open()
                ' The insert runs on this transaction and is committed only after INSERT returns.
                ' If INSERT throws, disposing the connection rolls back the uncommitted work.
                Dim SQLtransaction As SqlClient.SqlTransaction = conn.BeginTransaction
                registro = oLI_TABLA_PERSONAS.INSERT(SQLtransaction,
                                                     .txtNombre.Text,
                                                     CByte(.txtCondicion_iva.SelectedValue),
                                                     CByte(.txtTipo_condicion_iibb.SelectedValue),
                                                     .txtTipo_documento.SelectedValue,
                                                     .txtNumero_documento.Text,
                                                     .txtNumero_insciibb.Text,
                                                     .txtCalle.Text,
                                                     .txtNumero_casa.Text,
                                                     .txtPiso.Text,
                                                     .txtDpto.Text,
                                                     .txtLocalidad.Text,
                                                     .txtCP.Text,
                                                     .txtCodigo_provincia.SelectedValue,
                                                     .txtCodigo_concepto_compra.Text)
                SQLtransaction.Commit()
            End Using

            ' Reading the row back through the shared SELECT gives it every column the grid and
            ' the filter use, such as TEXTO_BUSCAR, not only the values typed in the dialog.
            Dim SQLSELECT As String = oLI_TABLA_PERSONAS.SQL & " WHERE REGISTRO = " & registro
            Using SQLdataAdapterMONEDAS As New SqlClient.SqlDataAdapter(SQLSELECT, CADENA_CONEXION_SQLSERVER)
                Dim dtr As New DataTable
                SQLdataAdapterMONEDAS.Fill(dtr)
                Me.dtRegistros.ImportRow(dtr.Rows(0))
            End Using

            ' Find searches the sorted, filtered view, so the new row is selected at the place
            ' NOMBRE puts it.
            bsREGISTROS.Position = bsREGISTROS.Find("REGISTRO", registro)

            TOTALIZA()

            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            .Dispose()
            ' Setting the default instance to Nothing makes the next use create a fresh dialog
            ' with empty controls.
            frmLI_Archivos_personas_grabar = Nothing
        End With

    End Sub

    ''' <summary>
    ''' Edits the current row. Document type and number are locked in the dialog, so this path does
    ''' not change a person's identity.
    ''' </summary>
    Private Sub ModificarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton.Click

        If oSeguridad.MODIFICAR(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "CONTRIBUYENTES") = False Then Exit Sub

        If IsNothing(dg.CurrentRow) Then
            MessageBox.Show("Seleccione un cliente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' REGISTRO is read from the focused grid row, so it follows whatever row the user has
        ' selected, even under a filter.
        Dim REGISTRO As Integer = dg.CurrentRow.Cells("dgcRegistro").Value

        With frmLI_Archivos_personas_grabar
            .REGISTRO = REGISTRO
            .txtTipo_documento.Enabled = False : .txtNumero_documento.Enabled = False
            .ShowDialog()
            If .CANCELADO = True Then .Dispose() : Exit Sub
            Dim numero_documento As String = .txtNumero_documento.Text
            Using conn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                conn.Open()
                Dim SQLtransaction As SqlClient.SqlTransaction = conn.BeginTransaction
                oLI_TABLA_PERSONAS.UPDATE(SQLtransaction,
                                          REGISTRO,
                                          .txtNombre.Text,
                                          .txtCondicion_iva.SelectedValue,
                                          CByte(.txtTipo_condicion_iibb.SelectedValue),
                                          .txtTipo_documento.SelectedValue,
                                          .txtNumero_documento.Text,
                                          .txtNumero_insciibb.Text,
                                          .txtCalle.Text,
                                          .txtNumero_casa.Text,
                                          .txtPiso.Text,
                                          .txtDpto.Text,
                                          .txtLocalidad.Text,
                                          .txtCP.Text,
                                          .txtCodigo_provincia.SelectedValue,
                                          .txtCodigo_concepto_compra.Text)
                SQLtransaction.Commit()
            End Using

            ' Removing the bound grid row deletes its DataRow, and AcceptChanges drops it for
            ' good. Without this, the refreshed copy imported below would collide on the numero
            ' key.
            dg.Rows.Remove(dg.CurrentRow) : dtRegistros.AcceptChanges()

            Dim SQLSELECT As String = oLI_TABLA_PERSONAS.SQL & " WHERE REGISTRO = " & REGISTRO
            Using SQLdataAdapterMONEDAS As New SqlClient.SqlDataAdapter(SQLSELECT, CADENA_CONEXION_SQLSERVER)
                Dim dtr As New DataTable
                SQLdataAdapterMONEDAS.Fill(dtr)
                Me.dtRegistros.ImportRow(dtr.Rows(0))
            End Using

            bsREGISTROS.Position = bsREGISTROS.Find("REGISTRO", REGISTRO)

            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            .Dispose()
            frmLI_Archivos_personas_grabar = Nothing
        End With

    End Sub

    ''' <summary>
    ''' Deletes every selected row, with one database DELETE per row keyed by document type and
    ''' number.
    ''' </summary>
    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click

        If oSeguridad.BORRAR(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "CONTRIBUYENTES") = False Then Exit Sub

        ' With nothing selected, the focused row is selected so the confirmation count and the
        ' loop include it. With no row at all, the user is told and nothing happens.
        If dg.SelectedRows.Count = 0 Then
            If IsNothing(dg.CurrentRow) Then
                MessageBox.Show("No seleccionó el registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                dg.CurrentRow.Selected = True
            End If
        End If

        If MostrarPregunta("Ha seleccionado Borrar " & dg.SelectedRows.Count.ToString & " registros. Está seguro?", "ARCHIVOS > PERSONAS > Borrar", MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        Cursor = Cursors.WaitCursor
        ' The upper bound is fixed once before the loop. Each pass reads and removes
        ' SelectedRows(0), because the removal moves the next selected row into position 0.
        ' Example: with 3 selected rows the loop runs 3 times, each time on whichever row is first
        ' at that moment.
        For i = 0 To dg.SelectedRows.Count - 1
            Dim tipo_documento As Int16 = dg.SelectedRows(0).Cells(dgcTipo_documento.Name).Value
            Dim numero_documento As String = dg.SelectedRows(0).Cells(dgcNumero_documento.Name).Value.ToString
            oLI_TABLA_PERSONAS.DELETE(tipo_documento, numero_documento)
            dg.Rows.Remove(dg.SelectedRows(0))
        Next
        Cursor = Cursors.Default
        ' Commits the removals, so the deleted rows leave the table instead of staying there
        ' marked as Deleted.
        dtRegistros.AcceptChanges()
        TOTALIZA()

        MostrarInformacion("Los registros han sido eliminados.", "ARCHIVOS > PERSONAS > Borrar")

    End Sub

    ''' <summary>
    ''' Replaces the list with the rows that match the WHERE clause from the search dialog, ordered
    ''' by NOMBRE.
    ''' </summary>
    Private Sub BuscarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarToolStripButton.Click
        ' This action is gated by the IMPRIMIR permission of the same module and option.
        If oSeguridad.IMPRIMIR(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "CONTRIBUYENTES") = False Then Exit Sub

        With frmLI_Buscar_persona1
            .ShowDialog()
            If .cancelado = True Then .Dispose() : Exit Sub
            ' Emptying the text box fires txtBuscar_TextChanged, which resets the filter to LIKE
            ' '%%' so an old filter does not hide the new result set.
            Me.txtBuscar.Text = "" : Me.Cursor = Cursors.WaitCursor
            Using conn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                Dim SQLSELECT As String = oLI_TABLA_PERSONAS.SQL & " WHERE " & .Where & " ORDER BY LI_TABLA_PERSONAS.NOMBRE"
                Using SQLdataAdapter As New SqlClient.SqlDataAdapter(SQLSELECT, conn)
                    ' Clearing and refilling the existing table keeps the BindingSource, its sort
                    ' and the grid attached to it.
                    dtRegistros.Rows.Clear()
                    SQLdataAdapter.Fill(dtRegistros)
                    TOTALIZA()
                End Using
            End Using
            Me.Cursor = Cursors.Default
            .Dispose()
            frmLI_Buscar_persona1 = Nothing
        End With

    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        cmdSalir_Click(sender, e)
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Counts dg.Rows, so the label shows the rows visible after the filter, not the full size of
    ''' the table.
    ''' </summary>
    Private Sub TOTALIZA()
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count.ToString()
    End Sub

    ''' <summary>
    ''' Looks up a person in the AFIP registry and offers to insert or update the local record with
    ''' the returned data, identified as a CUIT.
    ''' </summary>
    Private Sub DesdeServidorAFIPToolStripButton1_Click(sender As Object, e As EventArgs) Handles WSConstanciaInscripcionToolStripButton1.Click

        With frmIVA_Buscar_padronA5
            .ShowDialog()
            ' PERSONA5 is read before the cancel check, but it is used only when the lookup was
            ' not cancelled.
            Dim persona As FE.WSPadronA5.personaReturn = .PERSONA5

            If .CANCELADO = False Then

                ' The AFIP idPersona is used as a CUIT document number. If no local record has it,
                ' the user is offered an insert; if one does, an update.
                If oLI_TABLA_PERSONAS.EXISTE(mLI_TIPOS.LI_TiposDocumentoENUM.CUIT, persona.datosGenerales.idPersona.ToString) = False Then
                    If MessageBox.Show("Número de persona inexistente." & vbCrLf & vbCrLf & "Desea dar de alta la persona con los datos obtenidos desde el servidor de AFIP?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                    Dim registro As Integer
                    With frmLI_Archivos_personas_grabar
                        ' A company comes with razonSocial; otherwise the name is built as
                        ' "apellido, nombre". For example, apellido PEREZ and nombre JUAN give
                        ' "PEREZ, JUAN".
                        If Not persona.datosGenerales.razonSocial Is Nothing Then
                            .txtNombre.Text = persona.datosGenerales.razonSocial
                        Else
                            .txtNombre.Text = persona.datosGenerales.apellido & ", " & persona.datosGenerales.nombre
                        End If
                        .txtTipo_documento.SelectedValue = mLI_TIPOS.LI_TiposDocumentoENUM.CUIT
                        .txtNumero_documento.Text = persona.datosGenerales.idPersona.ToString.Trim
                        .txtCalle.Text = persona.datosGenerales.domicilioFiscal.direccion
                        .txtLocalidad.Text = persona.datosGenerales.domicilioFiscal.localidad
                        .txtCP.Text = persona.datosGenerales.domicilioFiscal.codPostal
                        .txtCodigo_provincia.SelectedValue = oLI_TIPOS_PROVINCIAS.SELECT_CODIGO(persona.datosGenerales.domicilioFiscal.idProvincia)

                        'POR DEFECTO SI NO ESTÁ INSCRIPTO EN MONOTRIBUTO OMITIMOS LOS DEMÁS REGIMENES E INSCRIBIMOS COMO RESPONSABLE INSCRIPTO
                        'POR AHORA SACAREMOS DOS DATOS: SI ES MONOTRIBUTO; EN CASO DE INSCRIPTO INDICAMOS COMO RESPONSABLE INSCRIPTO Y PUNTAMOS EN QUE LAS OTRAS CONDICIONES NO SEAN VÁLIDAS
                        If persona.datosMonotributo Is Nothing Then
                            ' Without monotributo data, the general-regime taxes are scanned. The
                            ' first of 30, 32 or 33 found sets ResponsableInscripto, EXENTO or
                            ' MonotributoSocial and ends the scan; if none appears, the dialog
                            ' keeps its own IVA condition.
                            If Not persona.datosRegimenGeneral Is Nothing Then
                                If Not persona.datosRegimenGeneral.impuesto Is Nothing Then
                                    For Each imp As FE.WSPadronA5.impuesto In persona.datosRegimenGeneral.impuesto
                                        If imp.idImpuesto = 30 Then 'INSCRIPTO EN ESTE IMPUESTO
                                            .txtCondicion_iva.SelectedValue = mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto
                                            Exit For
                                        ElseIf imp.idImpuesto = 32 Then 'EXENTO EN IVA
                                            .txtCondicion_iva.SelectedValue = mLI_TIPOS.LI_TiposCondicionIVAENUM.EXENTO
                                            Exit For
                                        ElseIf imp.idImpuesto = 33 Then
                                            .txtCondicion_iva.SelectedValue = mLI_TIPOS.LI_TiposCondicionIVAENUM.MonotributoSocial
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                        Else
                            ' With monotributo data, finding tax 20 sets MONOTRIBUTO; other
                            ' entries leave the condition unchanged.
                            For Each imp As FE.WSPadronA5.impuesto In persona.datosMonotributo.impuesto
                                If imp.idImpuesto = 20 Then
                                    .txtCondicion_iva.SelectedValue = mLI_TIPOS.LI_TiposCondicionIVAENUM.MONOTRIBUTO
                                End If
                            Next
                        End If

                        ' The user reviews the prefilled values and can edit them before anything
                        ' is saved.
                        .ShowDialog()
                        If .CANCELADO = False Then
                            Using conn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                                conn.Open()
                                Dim SQLtransaction As SqlClient.SqlTransaction = conn.BeginTransaction
                                ' Same insert as the manual path, except that the last argument,
                                ' the purchase concept code, is always an empty string here.
                                registro = oLI_TABLA_PERSONAS.INSERT(SQLtransaction,
                                                                    .txtNombre.Text,
                                                                    CByte(.txtCondicion_iva.SelectedValue),
                                                                    CByte(.txtTipo_condicion_iibb.SelectedValue),
                                                                    .txtTipo_documento.SelectedValue,
                                                                    .txtNumero_documento.Text,
                                                                    .txtNumero_insciibb.Text,
                                                                    .txtCalle.Text,
                                                                    .txtNumero_casa.Text,
                                                                    .txtPiso.Text,
                                                                    .txtDpto.Text,
                                                                    .txtLocalidad.Text,
                                                                    .txtCP.Text,
                                                                    .txtCodigo_provincia.SelectedValue,
                                                                    "")
                                SQLtransaction.Commit()
                            End Using

                            ' Commits any pending changes in the table before the new row is
                            ' imported.
                            dtRegistros.AcceptChanges()

                            ' The row is read back by REGISTRO as in the manual insert, with the
                            ' column qualified by the table name here.
                            Dim SQLSELECT As String = oLI_TABLA_PERSONAS.SQL & " WHERE LI_TABLA_PERSONAS.REGISTRO = " & registro
                            Using SQLdataAdapterMONEDAS As New SqlClient.SqlDataAdapter(SQLSELECT, CADENA_CONEXION_SQLSERVER)
                                Dim dtr As New DataTable
                                SQLdataAdapterMONEDAS.Fill(dtr)
                                Me.dtRegistros.ImportRow(dtr.Rows(0))
                            End Using

                            bsREGISTROS.Position = bsREGISTROS.Find("REGISTRO", registro)

                            TOTALIZA()
                        End If

                        .Dispose()
                        frmLI_Archivos_personas_grabar = Nothing
                    End With
                Else
                    If MessageBox.Show("El cliente ya fue dado de alta." & vbCrLf & vbCrLf & "Desea modificar conforme los datos obtenidos en desde el servidor de AFIP?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                    ' The existing record is found by CUIT and the trimmed id, and its REGISTRO
                    ' opens the dialog on that record.
                    Dim registro As Integer = oLI_TABLA_PERSONAS.SELECT_REGISTRO(mLI_TIPOS.LI_TiposDocumentoENUM.CUIT, persona.datosGenerales.idPersona.ToString.Trim)
                    With frmLI_Archivos_personas_grabar
                        .REGISTRO = registro
                        If Not persona.datosGenerales.razonSocial Is Nothing Then
                            .txtNombre.Text = persona.datosGenerales.razonSocial
                        Else
                            .txtNombre.Text = persona.datosGenerales.apellido & ", " & persona.datosGenerales.nombre
                        End If
                        .txtTipo_documento.SelectedValue = mLI_TIPOS.LI_TiposDocumentoENUM.CUIT
                        .txtNumero_documento.Text = persona.datosGenerales.idPersona.ToString.Trim
                        .txtCalle.Text = persona.datosGenerales.domicilioFiscal.direccion
                        .txtLocalidad.Text = persona.datosGenerales.domicilioFiscal.localidad
                        .txtCP.Text = persona.datosGenerales.domicilioFiscal.codPostal
                        .txtCodigo_provincia.SelectedValue = oLI_TIPOS_PROVINCIAS.SELECT_CODIGO(persona.datosGenerales.domicilioFiscal.idProvincia)

                        ' Unlike the insert path, AFIP data does not set the IVA condition here,
                        ' so it stays whatever the dialog holds.
                        .ShowDialog()
                        If .CANCELADO = False Then
                            Using conn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                                conn.Open()
                                Dim SQLtransaction As SqlClient.SqlTransaction = conn.BeginTransaction
                                oLI_TABLA_PERSONAS.UPDATE(SQLtransaction,
                                                          registro,
                                                          .txtNombre.Text,
                                                          .txtCondicion_iva.SelectedValue,
                                                          CByte(.txtTipo_condicion_iibb.SelectedValue),
                                                          .txtTipo_documento.SelectedValue,
                                                          .txtNumero_documento.Text,
                                                          .txtNumero_insciibb.Text,
                                                          .txtCalle.Text,
                                                          .txtNumero_casa.Text,
                                                          .txtPiso.Text,
                                                          .txtDpto.Text,
                                                          .txtLocalidad.Text,
                                                          .txtCP.Text,
                                                          .txtCodigo_provincia.SelectedValue,
                                                          "")
                                SQLtransaction.Commit()
                            End Using

                            ' Deletes and commits every local copy with this REGISTRO. This works
                            ' even when the person is filtered out of the grid, where no grid row
                            ' could be removed.
                            For Each drViejo As DataRow In dtRegistros.Select("REGISTRO = " & registro)
                                drViejo.Delete()
                            Next
                            dtRegistros.AcceptChanges()

                            ' The refreshed row is read back by the document type and number the
                            ' dialog holds, passed as parameters.
                            Dim SQLSELECT As String = oLI_TABLA_PERSONAS.SQL & " WHERE TIPO_DOCUMENTO = @tipo_documento AND NUMERO_DOCUMENTO = @numero_documento"
                            Using SQLdataAdapterMONEDAS As New SqlClient.SqlDataAdapter(SQLSELECT, CADENA_CONEXION_SQLSERVER)
                                SQLdataAdapterMONEDAS.SelectCommand.Parameters.AddWithValue("@tipo_documento", .txtTipo_documento.SelectedValue.ToString)
                                SQLdataAdapterMONEDAS.SelectCommand.Parameters.AddWithValue("@numero_documento", .txtNumero_documento.Text)
                                Dim dtr As New DataTable
                                SQLdataAdapterMONEDAS.Fill(dtr)
                                ' Only the first returned row is imported into the list.
                                Me.dtRegistros.ImportRow(dtr.Rows(0))
                            End Using

                            bsREGISTROS.Position = bsREGISTROS.Find("REGISTRO", registro)
                            TOTALIZA()
                        End If

                        .Dispose()
                        frmLI_Archivos_personas_grabar = Nothing
                    End With
                End If
            End If

            .Dispose()
            frmIVA_Buscar_padronA5 = Nothing
        End With

    End Sub

#End Region

#Region "FILTROS DSU_REGISTROS"

    Private Sub txtBuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBuscar.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub
    Private Sub txtBuscar_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBuscar.TextChanged
        ' Rebuilds the filter on each change. Typing ABC gives TEXTO_BUSCAR LIKE '%ABC%', which
        ' matches ABC anywhere in that column; an empty box gives LIKE '%%'.
        Dim filtro As String = "TEXTO_BUSCAR LIKE '%" & EscaparLike(Me.txtBuscar.Text) & "%'"
        bsREGISTROS.Filter = filtro
    End Sub

    ''' <summary>
    ''' Escapes text for a DataView LIKE expression. Wildcard and bracket characters are wrapped in
    ''' brackets so they match literally, and single quotes are doubled so the string literal stays
    ''' closed. Example: 50% O'NEIL becomes 50[%] O''NEIL.
    ''' </summary>
    Private Function EscaparLike(ByVal texto As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In texto
            ' In a filter expression * and % are wildcards. Enclosing a character in brackets
            ' makes it literal, and this also covers [ and ] themselves.
            If c = "*"c OrElse c = "%"c OrElse c = "["c OrElse c = "]"c Then
                sb.Append("[").Append(c).Append("]")
            ElseIf c = "'"c Then
                sb.Append("''")
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString
    End Function

#End Region

End Class
