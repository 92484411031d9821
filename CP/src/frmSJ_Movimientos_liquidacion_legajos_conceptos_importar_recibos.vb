' Copies the per-employee values of one payroll concept from the receipt table
' SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS into the variable-concept tables for the active year, month
' and liquidation. The caller sets PARAMETRO_CODIGO and PARAMETRO_CAMPO before showing the form.
' Either import button checks the field, asks for confirmation, runs Importar with the Manual
' calculation type, and then hides the form with CANCELADO cleared. Importar reads the matching
' receipt rows and, for each LEGAJO, inserts or updates through the helper object for that field,
' all inside one SQL transaction that is committed at the end. Salir or Escape hides the form with
' CANCELADO set.
Imports GalteMex
Imports GalteMex.mSJ_TIPOS
Imports Melrilia_Logger

Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_recibos

    ''' <summary>
    ''' Result flag read after the form is hidden. It starts True and is set False only after
    ''' Importar returns without throwing. An exception or Salir therefore leaves it True, unless an
    ''' earlier successful run on the same instance already set it False and nothing reset it.
    ''' </summary>
    Public CANCELADO As Boolean = True
    Public PARAMETRO_CODIGO As Integer
    ''' <summary>
    ''' Name of the receipt field to import. Importar has branches for ACTIVO, IMPORTE, PORCENTAJE,
    ''' PRECIO, CANTIDAD and MONTO, and the button handlers reject INCLUIR and VALIDO. Any other
    ''' value matches no Case, so nothing is written and the transaction is committed with no
    ''' changes.
    ''' </summary>
    Public PARAMETRO_CAMPO As String = ""

    ''' <summary>
    ''' Import entry point. It validates the field, confirms with the user, imports only receipt
    ''' rows whose calculation type is Manual, reports completion and hides the form as accepted.
    ''' </summary>
    Private Sub ImportarConceptosManualesToolStripButton1_Click(sender As Object, e As EventArgs) Handles ImportarConceptosManualesToolStripButton1.Click

        ' INCLUIR and VALIDO have no branch in Importar. This guard stops them before the
        ' confirmation dialog is even shown.
        If PARAMETRO_CAMPO = "INCLUIR" Or PARAMETRO_CAMPO = "VALIDO" Then
            ' After the error message the form stays visible and CANCELADO keeps its current
            ' value, so the user can still leave through Salir.
            MostrarError("Este campo no puede ser procesado.", "MOVIMIENTOS > CONCEPTOS VARIABLES > Importar desde recibos")
            Return
        End If

        ' The import runs unless the answer is No. The dialog focuses its second button by
        ' default, so pressing Enter straight away picks that button instead of the first. The
        ' text interpolates the code and field so the user can check what will be overwritten.
        If MostrarPregunta("El sistema importa todos los registros de conceptos variables del código " & PARAMETRO_CODIGO & " para el campo " & PARAMETRO_CAMPO & " que son manuales, si ya existía en conceptos varialbes el registro es reemplazado caso contrario es insertado." & vbNewLine & "Ignorar y continuar?", "MOVIMIENTOS > CONCEPTOS VARIABLES > Importar desde recibos", DefaultButton:=MessageBoxDefaultButton.Button2) = DialogResult.No Then Return

        ' Importar runs synchronously on the UI thread. If it throws, the exception leaves this
        ' handler here, so the success message, CANCELADO = False and Hide are all skipped.
        Importar(TiposSJCalculoCampoENUM.Manual)

        MostrarInformacion("Proceso concluido.", "MOVIMIENTOS > CONCEPTOS VARIABLES > Importar desde recibos")

        ' Reached only when Importar finished and committed, so the caller can treat False as
        ' "data was imported".
        CANCELADO = False

        ' Hide rather than Close keeps the instance alive, so its public fields stay readable to
        ' whoever showed the form.
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Leaves without touching the database. Setting CANCELADO explicitly overrides a False left by
    ''' an earlier successful import on the same instance.
    ''' </summary>
    Private Sub SalirToolStripButton1_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton1.Click

        CANCELADO = True

        Me.Hide()

    End Sub

    ''' <summary>
    ''' Keyboard shortcut for leaving the form. In WinForms, a form-level KeyDown sees keys pressed
    ''' while a child control has focus only when the form's KeyPreview is enabled.
    ''' </summary>
    Private Sub frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_recibos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' Reuses the Salir handler, so Escape and the button set the same flag and hide the form
        ' the same way.
        If e.KeyCode = Keys.Escape Then SalirToolStripButton1_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Imports one field (PARAMETRO_CAMPO) of concept PARAMETRO_CODIGO for the active period. Its
    ''' result is side effects in the database, not a return value. Each branch selects LEGAJO, plus
    ''' the field's value except for ACTIVO, from the receipt rows whose CALCULO_&lt;field&gt;
    ''' column equals tipo_calculo. For each row it then calls EXISTE on the matching helper and,
    ''' under the shared transaction tr, either INSERT or UPDATE. The note written with each row is
    ''' "IMPORTADO DESDE RECIBOS " followed by the description of tipo_calculo.
    ''' </summary>
    Private Sub Importar(tipo_calculo As TiposSJCalculoCampoENUM)

        ' Wait cursor while the rows are processed. The Finally block below restores it, even on
        ' failure.
        Me.Cursor = Cursors.WaitCursor
        ' This block has no Catch, so SQL or helper exceptions propagate to the click handler.
        ' When the connection's Using block is left without Commit, disposing the connection
        ' discards the uncommitted transaction tr. In that case none of the inserts or updates
        ' made under it are kept.
        Try

        '------------------------------------------------------------------------------
        Dim dt As New DataTable
        '------------------------------------------------------------------------------
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            '------------------------------------------------------------------------------
            cn.Open()
            '------------------------------------------------------------------------------
            Dim tr As SqlClient.SqlTransaction = cn.BeginTransaction
            '------------------------------------------------------------------------------

            Select Case PARAMETRO_CAMPO

                ' ACTIVO carries no numeric value. Only LEGAJO is selected, and the presence of a
                ' matching receipt row is what gets imported for each employee.
                Case "ACTIVO"
                    '------------------------------------------------------------------------------
                    Using da As New SqlClient.SqlDataAdapter("SELECT LEGAJO " &
                                                             "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                                             "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO AND CALCULO_ACTIVO = " & tipo_calculo, CADENA_CONEXION_SQLSERVER)
                        '----------------------------------------------------------------------------------------------------------------------------------------------------
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        ' The adapter is built from the connection string, not from cn, so it
                        ' opens its own connection and this SELECT is not part of tr. Only the
                        ' INSERT and UPDATE calls in the loop receive tr.
                        da.SelectCommand.Parameters.AddWithValue("@ANIO", SJ_ANIO_ACTIVADO)
                        da.SelectCommand.Parameters.AddWithValue("@MES", SJ_MES_ACTIVADO)
                        da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", SJ_LIQUIDACION_ACTIVADO)
                        ' tipo_calculo is appended to the SQL as its numeric enum value. With
                        ' Manual, only receipt rows whose CALCULO_ACTIVO holds that number are
                        ' read. If the query returns no rows, the loop body never runs, and the
                        ' commit below still succeeds with no changes.
                        da.SelectCommand.Parameters.AddWithValue("@CODIGO", PARAMETRO_CODIGO)
                        '----------------------------------------------------------------------------------------------------------------------------------------------------
                        da.Fill(dt)
                        '----------------------------------------------------------------------------------------------------------------------------------------------------
                    End Using
                    '------------------------------------------------------------------------------
                    For index As Int32 = 0 To dt.Rows.Count - 1
                        '------------------------------------------------------------------------------
                        If Not oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.EXISTE(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, dt.Rows(index).Item("LEGAJO"), PARAMETRO_CODIGO) Then
                            '------------------------------------------------------------------------------
                            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.INSERT(tr, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO,
                                                                                  SJ_LIQUIDACION_ACTIVADO, dt.Rows(index).Item("LEGAJO"), PARAMETRO_CODIGO,
                                                                                  oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(PARAMETRO_CODIGO),
                                                                                  "IMPORTADO DESDE RECIBOS " & oSJ_TIPOS_CALCULO.SELECT_DESCRIPCION(tipo_calculo))
                            '------------------------------------------------------------------------------
                        Else
                            '------------------------------------------------------------------------------
                            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.UPDATE(tr, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO,
                                                                                  SJ_LIQUIDACION_ACTIVADO, dt.Rows(index).Item("LEGAJO"), PARAMETRO_CODIGO,
                                                                                  oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(PARAMETRO_CODIGO),
                                                                                  "IMPORTADO DESDE RECIBOS " & oSJ_TIPOS_CALCULO.SELECT_DESCRIPCION(tipo_calculo))
                            '------------------------------------------------------------------------------
                        End If
                        '------------------------------------------------------------------------------
                    Next
                    '------------------------------------------------------------------------------

                Case "IMPORTE"
                    '------------------------------------------------------------------------------
                    Using da As New SqlClient.SqlDataAdapter("SELECT LEGAJO, IMPORTE " &
                                                             "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                                             "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO AND CALCULO_IMPORTE = " & tipo_calculo, CADENA_CONEXION_SQLSERVER)
                        '----------------------------------------------------------------------------------------------------------------------------------------------------
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        ' Same period filter as the other branches. It binds the company
                        ' identifier and the globally activated year, month and liquidation, so
                        ' only the receipts of the liquidation currently selected elsewhere in the
                        ' program are read.
                        da.SelectCommand.Parameters.AddWithValue("@ANIO", SJ_ANIO_ACTIVADO)
                        da.SelectCommand.Parameters.AddWithValue("@MES", SJ_MES_ACTIVADO)
                        da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", SJ_LIQUIDACION_ACTIVADO)
                        ' Each row's IMPORTE is passed unchanged to INSERT or UPDATE. Example:
                        ' code 100 returns rows for three employees, two of whom already have an
                        ' entry in the IMPORTE variable-concept table. Those two are updated with
                        ' their receipt amounts, the third is inserted, and all three get the same
                        ' description and note.
                        da.SelectCommand.Parameters.AddWithValue("@CODIGO", PARAMETRO_CODIGO)
                        '----------------------------------------------------------------------------------------------------------------------------------------------------
                        da.Fill(dt)
                        '----------------------------------------------------------------------------------------------------------------------------------------------------
                    End Using
                    '------------------------------------------------------------------------------
                    For index As Int32 = 0 To dt.Rows.Count - 1
                        '------------------------------------------------------------------------------
                        If Not oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.EXISTE(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, dt.Rows(index).Item("LEGAJO"), PARAMETRO_CODIGO) Then
                            '------------------------------------------------------------------------------
                            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.INSERT(tr, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO,
                                                                                   SJ_LIQUIDACION_ACTIVADO, dt.Rows(index).Item("LEGAJO"), PARAMETRO_CODIGO,
                                                                                   oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(PARAMETRO_CODIGO), dt.Rows(index).Item("IMPORTE"),
                                                                                   "IMPORTADO DESDE RECIBOS " & oSJ_TIPOS_CALCULO.SELECT_DESCRIPCION(tipo_calculo))
                            '------------------------------------------------------------------------------
                        Else
                            '------------------------------------------------------------------------------
                            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.UPDATE(tr, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO,
                                                                                   SJ_LIQUIDACION_ACTIVADO, dt.Rows(index).Item("LEGAJO"), PARAMETRO_CODIGO,
                                                                                   oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(PARAMETRO_CODIGO), dt.Rows(index).Item("IMPORTE"),
                                                                                   "IMPORTADO DESDE RECIBOS " & oSJ_TIPOS_CALCULO.SELECT_DESCRIPCION(tipo_calculo))
                            '------------------------------------------------------------------------------
                        End If
                        '------------------------------------------------------------------------------
                    Next
                    '------------------------------------------------------------------------------

                Case "PORCENTAJE"
                    '------------------------------------------------------------------------------
                    Using da As New SqlClient.SqlDataAdapter("SELECT LEGAJO, PORCENTAJE " &
                                                             "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                                             "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO AND CALCULO_PORCENTAJE = " & tipo_calculo, CADENA_CONEXION_SQLSERVER)
                        '----------------------------------------------------------------------------------------------------------------------------------------------------
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        ' The PORCENTAJE branch repeats the IMPORTE pattern, but filters on
                        ' CALCULO_PORCENTAJE and copies the PORCENTAJE column into the percentage
                        ' variable-concept table.
                        da.SelectCommand.Parameters.AddWithValue("@ANIO", SJ_ANIO_ACTIVADO)
                        da.SelectCommand.Parameters.AddWithValue("@MES", SJ_MES_ACTIVADO)
                        da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", SJ_LIQUIDACION_ACTIVADO)
                        ' EXISTE is called without tr and decides per employee whether INSERT or
                        ' UPDATE runs. So for every LEGAJO returned, the row ends up in the target
                        ' table with the receipt's value.
                        da.SelectCommand.Parameters.AddWithValue("@CODIGO", PARAMETRO_CODIGO)
                        '----------------------------------------------------------------------------------------------------------------------------------------------------
                        da.Fill(dt)
                        '----------------------------------------------------------------------------------------------------------------------------------------------------
                    End Using
                    '------------------------------------------------------------------------------
                    For index As Int32 = 0 To dt.Rows.Count - 1
                        '------------------------------------------------------------------------------
                        If Not oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.EXISTE(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, dt.Rows(index).Item("LEGAJO"), PARAMETRO_CODIGO) Then
                            '------------------------------------------------------------------------------
                            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.INSERT(tr, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO,
                                                                                      SJ_LIQUIDACION_ACTIVADO, dt.Rows(index).Item("LEGAJO"), PARAMETRO_CODIGO,
                                                                                      oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(PARAMETRO_CODIGO), dt.Rows(index).Item("PORCENTAJE"),
                                                                                      "IMPORTADO DESDE RECIBOS " & oSJ_TIPOS_CALCULO.SELECT_DESCRIPCION(tipo_calculo))
                            '------------------------------------------------------------------------------
                        Else
                            '------------------------------------------------------------------------------
                            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.UPDATE(tr, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO,
                                                                                      SJ_LIQUIDACION_ACTIVADO, dt.Rows(index).Item("LEGAJO"), PARAMETRO_CODIGO,
                                                                                      oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(PARAMETRO_CODIGO), dt.Rows(index).Item("PORCENTAJE"),
                                                                                      "IMPORTADO DESDE RECIBOS " & oSJ_TIPOS_CALCULO.SELECT_DESCRIPCION(tipo_calculo))
                            '------------------------------------------------------------------------------
                        End If
                        '------------------------------------------------------------------------------
                    Next
                    '------------------------------------------------------------------------------

                Case "PRECIO"
                    '------------------------------------------------------------------------------
                    Using da As New SqlClient.SqlDataAdapter("SELECT LEGAJO, PRECIO " &
                                                             "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                                             "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO AND CALCULO_PRECIO = " & tipo_calculo, CADENA_CONEXION_SQLSERVER)
                        '----------------------------------------------------------------------------------------------------------------------------------------------------
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        ' The PRECIO branch filters on CALCULO_PRECIO and writes the PRECIO column
                        ' through the price helper. The existence check, description lookup and
                        ' note are built the same way as in the other branches.
                        da.SelectCommand.Parameters.AddWithValue("@ANIO", SJ_ANIO_ACTIVADO)
                        da.SelectCommand.Parameters.AddWithValue("@MES", SJ_MES_ACTIVADO)
                        da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", SJ_LIQUIDACION_ACTIVADO)
                        ' dt is declared once before the Select Case. Only one Case runs per call,
                        ' so it holds just the rows of the selected field.
                        da.SelectCommand.Parameters.AddWithValue("@CODIGO", PARAMETRO_CODIGO)
                        '----------------------------------------------------------------------------------------------------------------------------------------------------
                        da.Fill(dt)
                        '----------------------------------------------------------------------------------------------------------------------------------------------------
                    End Using
                    '------------------------------------------------------------------------------
                    For index As Int32 = 0 To dt.Rows.Count - 1
                        '------------------------------------------------------------------------------
                        If Not oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.EXISTE(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, dt.Rows(index).Item("LEGAJO"), PARAMETRO_CODIGO) Then
                            '------------------------------------------------------------------------------
                            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.INSERT(tr, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO,
                                                                                  SJ_LIQUIDACION_ACTIVADO, dt.Rows(index).Item("LEGAJO"), PARAMETRO_CODIGO,
                                                                                  oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(PARAMETRO_CODIGO), dt.Rows(index).Item("PRECIO"),
                                                                                  "IMPORTADO DESDE RECIBOS " & oSJ_TIPOS_CALCULO.SELECT_DESCRIPCION(tipo_calculo))
                            '------------------------------------------------------------------------------
                        Else
                            '------------------------------------------------------------------------------
                            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.UPDATE(tr, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO,
                                                                                  SJ_LIQUIDACION_ACTIVADO, dt.Rows(index).Item("LEGAJO"), PARAMETRO_CODIGO,
                                                                                  oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(PARAMETRO_CODIGO), dt.Rows(index).Item("PRECIO"),
                                                                                  "IMPORTADO DESDE RECIBOS " & oSJ_TIPOS_CALCULO.SELECT_DESCRIPCION(tipo_calculo))
                            '------------------------------------------------------------------------------
                        End If
                        '------------------------------------------------------------------------------
                    Next
                    '------------------------------------------------------------------------------

                Case "CANTIDAD"
                    '------------------------------------------------------------------------------
                    Using da As New SqlClient.SqlDataAdapter("SELECT LEGAJO, CANTIDAD " &
                                                             "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                                             "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO AND CALCULO_CANTIDAD = " & tipo_calculo, CADENA_CONEXION_SQLSERVER)
                        '----------------------------------------------------------------------------------------------------------------------------------------------------
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        ' The CANTIDAD branch filters on CALCULO_CANTIDAD and copies the CANTIDAD
                        ' column into the quantity variable-concept table. Rows of other fields
                        ' for the same receipt concept are not touched.
                        da.SelectCommand.Parameters.AddWithValue("@ANIO", SJ_ANIO_ACTIVADO)
                        da.SelectCommand.Parameters.AddWithValue("@MES", SJ_MES_ACTIVADO)
                        da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", SJ_LIQUIDACION_ACTIVADO)
                        ' SELECT_DESCRIPCION on the concept and on the calculation type is
                        ' evaluated again for every row inside the loop. The INSERT and UPDATE
                        ' arguments therefore contain the lookups as they return at that moment.
                        da.SelectCommand.Parameters.AddWithValue("@CODIGO", PARAMETRO_CODIGO)
                        '----------------------------------------------------------------------------------------------------------------------------------------------------
                        da.Fill(dt)
                        '----------------------------------------------------------------------------------------------------------------------------------------------------
                    End Using
                    '------------------------------------------------------------------------------
                    For index As Int32 = 0 To dt.Rows.Count - 1
                        '------------------------------------------------------------------------------
                        If Not oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.EXISTE(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, dt.Rows(index).Item("LEGAJO"), PARAMETRO_CODIGO) Then
                            '------------------------------------------------------------------------------
                            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.INSERT(tr, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO,
                                                                                    SJ_LIQUIDACION_ACTIVADO, dt.Rows(index).Item("LEGAJO"), PARAMETRO_CODIGO,
                                                                                    oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(PARAMETRO_CODIGO), dt.Rows(index).Item("CANTIDAD"),
                                                                                    "IMPORTADO DESDE RECIBOS " & oSJ_TIPOS_CALCULO.SELECT_DESCRIPCION(tipo_calculo))
                            '------------------------------------------------------------------------------
                        Else
                            '------------------------------------------------------------------------------
                            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.UPDATE(tr, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO,
                                                                                    SJ_LIQUIDACION_ACTIVADO, dt.Rows(index).Item("LEGAJO"), PARAMETRO_CODIGO,
                                                                                    oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(PARAMETRO_CODIGO), dt.Rows(index).Item("CANTIDAD"),
                                                                                    "IMPORTADO DESDE RECIBOS " & oSJ_TIPOS_CALCULO.SELECT_DESCRIPCION(tipo_calculo))
                            '------------------------------------------------------------------------------
                        End If
                        '------------------------------------------------------------------------------
                    Next
                    '------------------------------------------------------------------------------

                Case "MONTO"
                    '------------------------------------------------------------------------------
                    Using da As New SqlClient.SqlDataAdapter("SELECT LEGAJO, MONTO " &
                                                             "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                                             "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO AND CALCULO_MONTO = " & tipo_calculo, CADENA_CONEXION_SQLSERVER)
                        '----------------------------------------------------------------------------------------------------------------------------------------------------
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        ' The MONTO branch filters on CALCULO_MONTO and writes the MONTO column
                        ' through the amount helper, using the same insert-or-update rule as the
                        ' other branches.
                        da.SelectCommand.Parameters.AddWithValue("@ANIO", SJ_ANIO_ACTIVADO)
                        da.SelectCommand.Parameters.AddWithValue("@MES", SJ_MES_ACTIVADO)
                        da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", SJ_LIQUIDACION_ACTIVADO)
                        ' After the loop of whichever branch ran, tr.Commit makes all of that
                        ' branch's inserts and updates permanent together. If any call fails
                        ' before the commit, none of the writes made under tr are kept.
                        da.SelectCommand.Parameters.AddWithValue("@CODIGO", PARAMETRO_CODIGO)
                        '----------------------------------------------------------------------------------------------------------------------------------------------------
                        da.Fill(dt)
                        '----------------------------------------------------------------------------------------------------------------------------------------------------
                    End Using
                    '------------------------------------------------------------------------------
                    For index As Int32 = 0 To dt.Rows.Count - 1
                        '------------------------------------------------------------------------------
                        If Not oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.EXISTE(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, dt.Rows(index).Item("LEGAJO"), PARAMETRO_CODIGO) Then
                            '------------------------------------------------------------------------------
                            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.INSERT(tr, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO,
                                                                                 SJ_LIQUIDACION_ACTIVADO, dt.Rows(index).Item("LEGAJO"), PARAMETRO_CODIGO,
                                                                                 oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(PARAMETRO_CODIGO), dt.Rows(index).Item("MONTO"),
                                                                                 "IMPORTADO DESDE RECIBOS " & oSJ_TIPOS_CALCULO.SELECT_DESCRIPCION(tipo_calculo))
                            '------------------------------------------------------------------------------
                        Else
                            '------------------------------------------------------------------------------
                            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.UPDATE(tr, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO,
                                                                                 SJ_LIQUIDACION_ACTIVADO, dt.Rows(index).Item("LEGAJO"), PARAMETRO_CODIGO,
                                                                                 oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(PARAMETRO_CODIGO), dt.Rows(index).Item("MONTO"),
                                                                                 "IMPORTADO DESDE RECIBOS " & oSJ_TIPOS_CALCULO.SELECT_DESCRIPCION(tipo_calculo))
                            '------------------------------------------------------------------------------
                        End If
                        '------------------------------------------------------------------------------
                    Next
                    '------------------------------------------------------------------------------

            End Select

            '------------------------------------------------------------------------------
            tr.Commit()
            '------------------------------------------------------------------------------
        End Using
        '------------------------------------------------------------------------------

        Finally
        ' Runs on both success and exception, so the cursor is never left as the wait cursor,
        ' whether or not the import ends up committed.
        Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Second import button. It performs the same steps as
    ''' ImportarConceptosManualesToolStripButton1_Click, including the same guard, confirmation
    ''' text, Manual calculation type and hide with CANCELADO = False.
    ''' </summary>
    Private Sub ImportarConceptosVariablesToolStripButton1_Click(sender As Object, e As EventArgs) Handles ImportarConceptosVariablesToolStripButton1.Click

        ' Same rejection of INCLUIR and VALIDO, which Importar would otherwise silently skip
        ' because no Case handles them.
        If PARAMETRO_CAMPO = "INCLUIR" Or PARAMETRO_CAMPO = "VALIDO" Then
            MostrarError("Este campo no puede ser procesado.", "MOVIMIENTOS > CONCEPTOS VARIABLES > Importar desde recibos")
            Return
        End If

        ' Answering No returns before any database work, leaving CANCELADO and the form's
        ' visibility unchanged.
        If MostrarPregunta("El sistema importa todos los registros de conceptos variables del código " & PARAMETRO_CODIGO & " para el campo " & PARAMETRO_CAMPO & " que son manuales, si ya existía en conceptos varialbes el registro es reemplazado caso contrario es insertado." & vbNewLine & "Ignorar y continuar?", "MOVIMIENTOS > CONCEPTOS VARIABLES > Importar desde recibos", DefaultButton:=MessageBoxDefaultButton.Button2) = DialogResult.No Then Return

        ' Passes Manual as well, so this button also reads only receipt rows whose CALCULO_<field>
        ' column holds the Manual value.
        Importar(TiposSJCalculoCampoENUM.Manual)

        ' Shown only after Importar returned normally, which means the transaction was committed.
        MostrarInformacion("Proceso concluido.", "MOVIMIENTOS > CONCEPTOS VARIABLES > Importar desde recibos")

        ' Clearing the flag after the message tells the caller that the variable-concept data
        ' changed and may need reloading.
        CANCELADO = False

        ' Hiding also ends ShowDialog when the form was opened modally, returning control to the
        ' code that set the parameters.
        Me.Hide()

    End Sub

End Class
