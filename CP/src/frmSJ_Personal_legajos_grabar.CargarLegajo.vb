' Fills the employee-record form, either for a new entry or for an existing one, from module-level
' state set before the form is shown. When PARAMETRO_LEGAJO is zero, Load proposes the next record
' number and copies defaults kept for the current REGISTRO_CUIT. Otherwise Load reads that single
' row from SJ_TABLA_LEGAJOS and copies each column into its control. Empty dates and similar
' fields get the mask placeholder text instead. F12 runs the save handler, and Cancel sets the
' shared CANCELADO flag before hiding the form so the caller can read the outcome.
Imports CP.Module1
Imports GalteMex
Imports System.Data.SqlClient
Imports System.IO
Partial Public Class frmSJ_Personal_legajos_grabar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form loads and branches on PARAMETRO_LEGAJO, which the caller must set
    ''' together with REGISTRO_CUIT beforehand.
    ''' </summary>
    Private Sub frmLegajos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Zero is the marker for a new record, so only defaults are loaded and nothing is read
        ' from SJ_TABLA_LEGAJOS.
        If PARAMETRO_LEGAJO = 0 Then

            ' NUEVO_LEGAJO supplies the proposed number; the user can still edit it, since focus
            ' is placed on this box at the end.
            txtLegajo.Text = oSJ_TABLA_LEGAJOS.NUEVO_LEGAJO.ToString.Trim

            ' Province, postal code and locality default to the employer's own values for
            ' REGISTRO_CUIT.
            txCodigo_provincia.SelectedValue = oTABLA_CUIT.SELECT_CODIGO_PROVINCIA(REGISTRO_CUIT)
            txtCP.Text = oTABLA_CUIT.CP(REGISTRO_CUIT)
            txtLocalidad.Text = oTABLA_CUIT.SELECT_LOCALIDAD(REGISTRO_CUIT)

            txtSICOSS_Codigo_os.Text = oTABLA_CUIT.SELECT_SICOSS_DEFAULT_CODIGO_OBRA_SOCIAL(REGISTRO_CUIT)

            ' Short.MinValue is the getter's "no default" result; in that case the box keeps its
            ' designer text. Otherwise the getter is queried a second time to fill it.
            If oTABLA_CUIT.SELECT_SICOSS_DEFAULT_CODIGO_ACTIVIDAD(REGISTRO_CUIT) <> Short.MinValue Then
                txtSICOSS_Codigo_actividad.Text = oTABLA_CUIT.SELECT_SICOSS_DEFAULT_CODIGO_ACTIVIDAD(REGISTRO_CUIT).ToString
            End If

            If oTABLA_CUIT.SELECT_SICOSS_DEFAULT_CODIGO_CONTRATACION(REGISTRO_CUIT) <> Short.MinValue Then
                txtSICOSS_codigo_contratacion.Text = oTABLA_CUIT.SELECT_SICOSS_DEFAULT_CODIGO_CONTRATACION(REGISTRO_CUIT).ToString
            End If

            txtSICOSS_Localidad.Text = oTABLA_CUIT.SELECT_SICOSS_DEFAULT_LOCALIDAD(REGISTRO_CUIT)

            If oTABLA_CUIT.SELECT_SICOSS_DEFAULT_CODIGO_CONDICION(REGISTRO_CUIT) <> Short.MinValue Then
                txtSICOSS_Codigo_condicion.Text = oTABLA_CUIT.SELECT_SICOSS_DEFAULT_CODIGO_CONDICION(REGISTRO_CUIT).ToString
            End If

            If oTABLA_CUIT.SELECT_SICOSS_DEFAULT_CODIGO_SINIESTRADO(REGISTRO_CUIT) <> Short.MinValue Then
                txtSICOSS_Codigo_siniestrado.Text = oTABLA_CUIT.SELECT_SICOSS_DEFAULT_CODIGO_SINIESTRADO(REGISTRO_CUIT).ToString
            End If

            chkTrabajador_convencionado.Checked = oTABLA_CUIT.SELECT_SICOSS_DEFAULT_TRABAJADOR_CONVENCIONADO(REGISTRO_CUIT)

            chkSICOSS_scvo.Checked = oTABLA_CUIT.SELECT_SICOSS_DEFAULT_SCVO(REGISTRO_CUIT)

            ' Percentages start at zero in the same "0.00" layout that the edit path uses for
            ' stored values.
            txtSICOSS_porc_aporte_adicional_ss.Text = Format(0, "0.00")
            txtSICOSS_porc_td.Text = Format(0, "0.00")

            chkSICOSS_Omitir_931.Checked = False

            ' Index 0 is also the value used on the edit path when SICOSS_FORMA_PAGO is null.
            txtSICOSS_Forma_pago.SelectedIndex = 0

            txtLegajo.Focus()

        Else

            ' Any failure below is reported in a message box, and the form stays partly filled
            ' with whatever was assigned before the error.
            Try
                Using SQLCONNECTION As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    SQLCONNECTION.Open()
                    ' Both keys are parameters, so at most the one record of this employer and
                    ' number is expected.
                    Using SQLCOMMAND As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", SQLCONNECTION)
                        SQLCOMMAND.CommandTimeout = 120
                        SQLCOMMAND.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        SQLCOMMAND.Parameters.AddWithValue("@LEGAJO", PARAMETRO_LEGAJO)
                        Dim READER As SqlDataReader = SQLCOMMAND.ExecuteReader
                        ' The result of Read is not tested: if no row matches, the first Item
                        ' access throws and the Catch shows that message.
                        READER.Read()

                        txtLegajo.Text = READER.Item("legajo").ToString
                        txtNombre.Text = READER.Item("nombre").ToString
                        txtTipo_documento.SelectedValue = READER.Item("tipo_documento")
                        txtNumero_documento.Text = READER.Item("numero_documento").ToString

                        ' Dates are shown as dd/MM/yyyy; unparseable or null values get
                        ' "__/__/____" so the masked box shows an empty mask.
                        If IsDate(READER.Item("FECHA_NACIMIENTO").ToString) Then
                            txtNacimiento.Text = Format(CDate(READER.Item("FECHA_NACIMIENTO").ToString), "dd/MM/yyyy")
                        Else
                            txtNacimiento.Text = "__/__/____"
                        End If

                        txtTipo_sexo.SelectedValue = READER.Item("tipo_sexo")
                        txtNacionalidad.Text = READER.Item("nacionalidad").ToString

                        txtTipo_estado_civil.SelectedValue = READER.Item("tipo_estado_civil")

                        txtTitulo.Text = READER.Item("titulo").ToString

                        txtDomicilio.Text = READER.Item("domicilio").ToString
                        txtLocalidad.Text = READER.Item("localidad").ToString
                        txtCP.Text = READER.Item("cp").ToString
                        txCodigo_provincia.SelectedValue = READER.Item("codigo_provincia")

                        ' A stored CUIL is split into 2, 8 and 1 characters: for example
                        ' "20123456789" becomes "20-12345678-9". An empty value shows the blank
                        ' mask.
                        If READER.Item("cuil").ToString <> "" Then
                            txtCuil.Text = Mid(READER.Item("cuil").ToString, 1, 2) & "-" & Mid(READER.Item("cuil").ToString, 3, 8) & "-" & Strings.Right(READER.Item("cuil").ToString, 1)
                        Else
                            txtCuil.Text = "__-________-_"
                        End If

                        ' Unlike the other dates, FECHA_INGRESO has no placeholder branch, so a
                        ' value CDate cannot parse raises an exception handled by the Catch.
                        txtIngreso.Text = Format(CDate(READER.Item("FECHA_INGRESO").ToString), "dd/MM/yyyy")
                        If IsDate(READER.Item("FECHA_EGRESO").ToString) Then
                            txtEgreso.Text = Format(CDate(READER.Item("FECHA_EGRESO")), "dd/MM/yyyy")
                        Else
                            txtEgreso.Text = "__/__/____"
                        End If

                        txtTipo_condicion.SelectedValue = CShort(READER.Item("TIPO_CONDICION"))
                        txtAntiguedad_reconocida.Text = READER.Item("ANTIGUEDAD_RECONOCIDA").ToString

                        txtCodigo_situacion.SelectedValue = READER.Item("CODIGO_SITUACION")
                        If READER.Item("FECHA_SITUACION") IsNot DBNull.Value Then
                            txtFecha_situacion.Text = Format(CDate(READER.Item("FECHA_SITUACION").ToString), "dd/MM/yyyy")

                        Else
                            txtFecha_situacion.Text = "__/__/____"

                        End If

                        txtResolucion_situacion.Text = READER.Item("RESOLUCION_SITUACION").ToString

                        txtFuncion.Text = READER.Item("FUNCION").ToString

                        txtCodigo_area.SelectedValue = READER.Item("CODIGO_AREA")

                        txtCodigo_particion.SelectedValue = READER.Item("CODIGO_PARTICION")

                        txtCodigo_categoria.Text = READER.Item("CODIGO_CATEGORIA").ToString
                        ' The category description is fetched by a separate lookup on the category
                        ' code rather than taken from this row.
                        txtDescripcion_categoria.Text = oSJ_TABLA_CATEGORIAS.SELECT_DESCRIPCION(READER.Item("CODIGO_CATEGORIA"))

                        ' This date is formatted straight from the column value, without the
                        ' string round-trip used for the other dates.
                        If Not IsDBNull(READER.Item("FECHA_CATEGORIA")) Then
                            txtFecha_categoria.Text = Format(READER.Item("FECHA_CATEGORIA"), "dd/MM/yyyy")
                        Else
                            txtFecha_categoria.Text = "__/__/____"
                        End If

                        txtResolucion_categoria.Text = READER.Item("RESOLUCION_CATEGORIA").ToString
                        txtAdherentes_OS.Text = READER.Item("ADHERENTES_OS").ToString
                        txtObservaciones.Text = READER.Item("COMENTARIOS").ToString

                        txtCr_sucursal.Text = READER.Item("CR_SUCURSAL").ToString
                        txtCr_cuenta.Text = READER.Item("CR_CUENTA").ToString


                        If READER.Item("cr_cbu").ToString <> "" Then
                            Dim V_CBU As String = READER.Item("cr_cbu").ToString
                            txtCr_cbu.Text = V_CBU
                        Else
                            txtCr_cbu.Text = ""
                        End If




                        If READER.Item("codigo_lista_acreditacion") IsNot DBNull.Value Then
                            txtCodigo_lista_acreditacion.Text = READER.Item("codigo_lista_acreditacion").ToString
                        Else
                            txtCodigo_lista_acreditacion.Text = ""
                        End If

                        ' The description lookup runs only when a list code exists; otherwise the
                        ' description box keeps its current text.
                        If READER.Item("CODIGO_LISTA_ACREDITACION") IsNot DBNull.Value Then
                            txtDescripcion_lista_acreditacion.Text = oSJ_TABLA_LISTAS_ACREDITACION.SELECT_DESCRIPCION(READER.Item("codigo_lista_acreditacion"))
                        End If

                        ' Every group listed is explicitly set checked or unchecked according to
                        ' EXISTE for this record and the group's text, so no earlier check state
                        ' survives.
                        For i = 0 To lbxGrupos_legajos.Items.Count - 1 'Selecciono los que el legajo posee
                            If oSJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION.EXISTE(PARAMETRO_LEGAJO, lbxGrupos_legajos.Items.Item(i).ToString) Then
                                lbxGrupos_legajos.SetItemChecked(i, True)
                            Else
                                lbxGrupos_legajos.SetItemChecked(i, False)
                            End If
                        Next

                        ' A stored 1 selects the first option and any other non-null value the
                        ' second; null leaves the current selection.
                        If READER.Item("dejos_tipo_porcentaje") IsNot DBNull.Value Then
                            If CInt(READER.Item("dejos_tipo_porcentaje")) = 1 Then
                                txtDejos_tipo_porcentaje.SelectedIndex = 0
                            Else
                                txtDejos_tipo_porcentaje.SelectedIndex = 1
                            End If
                        End If

                        If READER.Item("dejos_tipo_funcion") IsNot DBNull.Value Then
                            txtDejos_tipo_funcion.Text = READER.Item("dejos_tipo_funcion").ToString
                        End If

                        If READER.Item("dejos_numero_lugar_pago") IsNot DBNull.Value Then
                            txtDejos_numero_lugar_pago.Text = READER.Item("dejos_numero_lugar_pago").ToString
                        End If

                        ''''''''''''''''''SICOSS 

                        txtSICOSS_Codigo_situacion.Text = READER.Item("SICOSS_CODIGO_SITUACION").ToString
                        txtSICOSS_Codigo_condicion.Text = READER.Item("sicoss_codigo_condicion").ToString
                        txtSICOSS_Codigo_siniestrado.Text = READER.Item("sicoss_codigo_siniestrado").ToString
                        txtSICOSS_Codigo_actividad.Text = READER.Item("sicoss_codigo_actividad").ToString
                        txtSICOSS_codigo_contratacion.Text = READER.Item("sicoss_codigo_contratacion").ToString
                        txtSICOSS_Localidad.Text = READER.Item("sicoss_localidad").ToString
                        txtSICOSS_Codigo_os.Text = READER.Item("sicoss_codigo_os").ToString

                        ' Flag columns are assigned to Checked through implicit conversion, so a
                        ' null in any of them raises an exception and stops filling the rest.
                        chkTrabajador_convencionado.Checked = READER.Item("SICOSS_TRABAJADOR_CONVENCIONADO")

                        txtSICOSS_Corresponde_reduccion.Checked = READER.Item("SICOSS_CORRESPONDE_REDUCCION")

                        chkSICOSS_scvo.Checked = READER.Item("SICOSS_SCVO")

                        txtSICOSS_porc_td.Text = Format(READER.Item("sicoss_porc_td"), "0.00")

                        txtSICOSS_porc_aporte_adicional_ss.Text = Format(READER.Item("sicoss_porc_aporte_adicional_ss"), "0.00")

                        chkSICOSS_Omitir_931.Checked = READER.Item("SICOSS_OMITIR_931")
                        txtSICOSS_Omitir_931_observaciones.Text = READER.Item("sicoss_omitir_931_observaciones").ToString

                        txtSICOSS_Codigo_zona.Text = READER.Item("SICOSS_CODIGO_ZONA").ToString

                        ' SICOSS_FORMA_PAGO holds the combo index itself; null falls back to 0,
                        ' matching the new-record default.
                        If READER.Item("SICOSS_FORMA_PAGO") IsNot DBNull.Value Then
                            txtSICOSS_Forma_pago.SelectedIndex = READER.Item("SICOSS_FORMA_PAGO")
                        Else
                            txtSICOSS_Forma_pago.SelectedIndex = 0
                        End If

                        ' An empty vigencia shows the "___/__" placeholder that its mask expects.
                        If READER.Item("vigencia").ToString <> "" Then
                            txtVigencia.Text = READER.Item("vigencia").ToString
                        Else
                            txtVigencia.Text = "___/__"
                        End If

                        txtComentarios_vigencia.Text = READER.Item("comentarios_vigencia").ToString


                        ' The photo bytes are wrapped in a MemoryStream and decoded into a Bitmap.
                        ' The stream is left open because GDI+ needs it for as long as the Bitmap
                        ' is in use.
                        If Not IsDBNull(READER.Item("foto")) Then
                            Dim RECORD_DEFINITION1() As Byte
                            RECORD_DEFINITION1 = CType(READER.Item("foto"), Byte())
                            Dim BYTES1 As New MemoryStream(RECORD_DEFINITION1)
                            Dim BIT1 As New Bitmap(BYTES1)
                            picFoto.Image = BIT1
                        Else
                            picFoto.Image = Nothing
                        End If

                        txtCorte_control.Text = READER.Item("corte_control").ToString

                        chkUOCRA.Checked = READER.Item("UOCRA")
                        txtUOCRA_Afiliado.Text = READER.Item("UOCRA_AFILIADO").ToString
                        txtUOCRA_Convenio.Text = READER.Item("UOCRA_CONVENIO").ToString
                        chkUOCRA_Admin_publica_pcial.Checked = READER.Item("UOCRA_ADMIN_PUBLICA")
                        txtUOCRA_Categoria.Text = READER.Item("UOCRA_CATEGORIA").ToString

                        txtLeyenda_recibos.Text = READER.Item("LEYENDA_RECIBO").ToString

                        ' The reader is not inside a Using, so it is closed here; the enclosing
                        ' Using blocks close the command and connection.
                        READER.Close()

                    End Using
                End Using

            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' The cursor is reset only on the edit path, after both success and a handled error.
            Me.Cursor = Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' F12 acts as a save shortcut; the form receives key events here only when KeyPreview is
    ''' enabled.
    ''' </summary>
    Private Sub frmPersonalLegajos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            ' The key event is forwarded directly, so the save handler runs as if the button had
            ' been clicked.
            cmdGrabar_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' CANCELADO tells the caller that nothing was saved. Hide keeps the instance alive so the
    ''' caller can still read it and the controls.
    ''' </summary>
    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub txtNombre_GotFocus(sender As Object, e As EventArgs) Handles txtNombre.GotFocus
        ' Selecting all on focus lets typing replace the existing name instead of adding to it.
        txtNombre.SelectAll()
    End Sub

    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress
        ' Each keystroke is passed to the shared KeyPressed helper with the Mayusculas mode.
        CP.Module1.KeyPressed(e, CP.Module1.KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNombre_LostFocus(sender As Object, e As EventArgs) Handles txtNombre.LostFocus
        ' Leading and trailing spaces are removed when the user leaves the field, before any save
        ' reads it.
        txtNombre.Text = LTrim(RTrim(txtNombre.Text))
    End Sub

End Class
