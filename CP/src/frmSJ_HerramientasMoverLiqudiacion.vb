' Re-keys every row of one liquidación, picked by REGISTRO_CUIT plus the year, month and number
' parsed from txtPeriodo_origen, to the year, month and number parsed from txtPeriodo_destino,
' across 24 SJ_ tables. The search button can fill the origin box, while the destination is read
' as typed. cmdIniciar_Click runs its checks first, then asks for confirmation. It then opens one
' connection and one transaction and runs the same parameterized UPDATE against each table in
' turn. AgregarParametros builds that statement's seven parameters for each command from the two
' text boxes and REGISTRO_CUIT. An exception in any update rolls back all of them and shows the
' error instead of the success message.
Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' The form keeps no fields of its own; the only state the move works from is the text of
''' txtPeriodo_origen and txtPeriodo_destino, read again by every check and by every command's
''' parameters.
''' </summary>
Public Class frmSJ_HerramientasMoverLiqudiacion

    ''' <summary>
    ''' Only the origin box is filled from the search; the destination period is never set here and
    ''' comes from whatever the user typed in its box.
    ''' </summary>
    Private Sub cmdBuscarPeriodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarPeriodo.Click
        Dim l_periodo As String
        l_periodo = oSJ_Buscar_periodo.Buscar(True, True)
        ' An empty result leaves the origin box and the focus as they were, so dismissing the
        ' search changes nothing on the form.
        If l_periodo <> "" Then
            txtPeriodo_origen.Text = l_periodo
            ' Focus is put on the origin box before SendTab, so SendTab runs with that box as the
            ' active control.
            txtPeriodo_origen.Focus()
            SendTab()
        End If

    End Sub

    ''' <summary>
    ''' Adds the seven named parameters that every UPDATE in cmdIniciar_Click expects: the three
    ''' destination key parts used by SET, and REGISTRO_CUIT plus the three origin key parts used by
    ''' WHERE. It has to be called once for each new SqlCommand, because each command owns its own
    ''' Parameters collection and a SqlParameter cannot sit in two collections at once. SqlClient
    ''' binds by parameter name, so the order of these Add calls does not matter to the statements.
    ''' </summary>
    Private Sub AgregarParametros(ByVal p_command As SqlCommand)
        ' GetAnioPeriodo, GetMesPeriodo and GetLiquidacionPeriodo each split one key part out of
        ' the period text; AddWithValue then infers the SQL type from whatever .NET type each
        ' helper returns.
        p_command.Parameters.AddWithValue("@ANIO_DESTINO", GetAnioPeriodo(Me.txtPeriodo_destino.Text))
        p_command.Parameters.AddWithValue("@MES_DESTINO", GetMesPeriodo(Me.txtPeriodo_destino.Text))
        p_command.Parameters.AddWithValue("@LIQUIDACION_DESTINO", GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text))
        ' REGISTRO_CUIT confines every UPDATE to one registro, so rows of another registro that
        ' happen to share the origin year, month and liquidación keep their key.
        p_command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        ' The origin values are recomputed from the text box on every call; since the handler runs
        ' on the UI thread, the text cannot change between the 24 commands, so all of them match
        ' the same origin key.
        p_command.Parameters.AddWithValue("@ANIO_ORIGEN", GetAnioPeriodo(Me.txtPeriodo_origen.Text))
        p_command.Parameters.AddWithValue("@MES_ORIGEN", GetMesPeriodo(Me.txtPeriodo_origen.Text))
        p_command.Parameters.AddWithValue("@LIQUIDACION_ORIGEN", GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text))
    End Sub

    ''' <summary>
    ''' Passes four gates in order before any data is touched: destination text accepted by
    ''' PeriodoOk, origin found by EXISTE, destination not found by EXISTE, and an explicit Yes.
    ''' Each failed gate shows a message, focuses the box at fault where there is one, and returns
    ''' before a connection is opened.
    ''' </summary>
    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click
        Dim myTrx As SqlTransaction
        Dim l_sqls As String

        ' Only the destination text goes through PeriodoOk; the origin text is checked solely by
        ' the EXISTE lookup that follows.
        If Not PeriodoOk(Me.txtPeriodo_destino.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPeriodo_destino.Focus()
            Return
        End If

        'Si el periodo de origen de la liquidacio existe
        If Not oSJ_LIQUIDACIONES.EXISTE(GetAnioPeriodo(Me.txtPeriodo_origen.Text), GetMesPeriodo(Me.txtPeriodo_origen.Text), GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text)) Then
            ' Reached when EXISTE returns False for the origin parts, so there is no liquidación
            ' to move and nothing is updated.
            MessageBox.Show("La liquidación indicada como orígen no existe.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPeriodo_origen.Focus()
            Return
        End If

        'Si el periodo de destino de la liquidacio existe
        If oSJ_LIQUIDACIONES.EXISTE(GetAnioPeriodo(Me.txtPeriodo_destino.Text), GetMesPeriodo(Me.txtPeriodo_destino.Text), GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text)) Then
            ' The destination has to be unused so the moved rows take a key that no existing
            ' liquidación already holds; otherwise they would end up sharing that key with the
            ' destination's own rows.
            MessageBox.Show("La liquidación indicada como destino ya existe. Debe indicar una liquidación nueva.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPeriodo_destino.Focus()
            Return
        End If

        ' MessageBoxDefaultButton.Button2 makes No the default button, so pressing Enter cancels;
        ' the update runs only when Yes is chosen.
        If MessageBox.Show("Ejecute esta tarea únicamente si comprendiendo los alcances técnicos de lo qaue está a punto de producir." & vbNewLine & vbNewLine & _
                           "Está seguro que desea mover la liquidación?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Return
        End If

        ' The wait cursor is reset on both ways out of the Try below: inside the Catch before its
        ' Return, and after the Using block once the commit has succeeded.
        Me.Cursor = Cursors.WaitCursor

        ' The Using disposes, and so closes, the connection on every exit from the block,
        ' including the Return inside the Catch.
        Using myConnection As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)

            myConnection.Open()
            ' One transaction spans all 24 updates, so at the Commit every table's rows take the
            ' destination key together, while an exception leaves none of them moved.
            myTrx = myConnection.BeginTransaction()

            Try
                ' Every statement in this sequence has this same shape and differs only in the
                ' table name: SET writes the three destination parts and WHERE matches
                ' REGISTRO_CUIT plus the three origin parts. Example: with origin liquidación 1
                ' and destination liquidación 2 in the same year and month, every row of this
                ' registro keyed to liquidación 1 becomes liquidación 2, and liquidación 1 rows
                ' under another REGISTRO_CUIT stay as they are.
                l_sqls = "UPDATE SJ_LIQUIDACIONES " & _
                            "SET ANIO = @ANIO_DESTINO, " & _
                               "MES = @MES_DESTINO, " & _
                               "LIQUIDACION = @LIQUIDACION_DESTINO " & _
                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                           "AND ANIO = @ANIO_ORIGEN " & _
                           "AND MES = @MES_ORIGEN " & _
                           "AND LIQUIDACION = @LIQUIDACION_ORIGEN"

                'Envio la consulta a la base
                Using myCommand As SqlCommand = New SqlCommand(l_sqls, myConnection, myTrx)
                    ' The command was created with myTrx; SqlClient refuses to execute a command
                    ' on a connection with a pending transaction unless the command's Transaction
                    ' is set to that transaction.
                    AgregarParametros(myCommand)
                    ' The affected-row count is discarded, so a table holding no rows for the
                    ' origin key is not an error and the run simply continues with the next table.
                    myCommand.ExecuteNonQuery()
                End Using

                ' The eight CONCEPTOS tables follow, one statement each, all written against the
                ' same seven parameter names.
                l_sqls = "UPDATE SJ_LIQUIDACIONES_CONCEPTOS_ACTIVO " & _
                            "SET ANIO = @ANIO_DESTINO, " & _
                               "MES = @MES_DESTINO, " & _
                               "LIQUIDACION = @LIQUIDACION_DESTINO " & _
                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                           "AND ANIO = @ANIO_ORIGEN " & _
                           "AND MES = @MES_ORIGEN " & _
                           "AND LIQUIDACION = @LIQUIDACION_ORIGEN"

                'Envio la consulta a la base
                Using myCommand As SqlCommand = New SqlCommand(l_sqls, myConnection, myTrx)
                    ' A new command and a new parameter set for this table; the previous command
                    ' was disposed by its own Using and its parameters are not carried over.
                    AgregarParametros(myCommand)
                    myCommand.ExecuteNonQuery()
                End Using

                l_sqls = "UPDATE SJ_LIQUIDACIONES_CONCEPTOS_CANTIDAD " & _
                            "SET ANIO = @ANIO_DESTINO, " & _
                               "MES = @MES_DESTINO, " & _
                               "LIQUIDACION = @LIQUIDACION_DESTINO " & _
                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                           "AND ANIO = @ANIO_ORIGEN " & _
                           "AND MES = @MES_ORIGEN " & _
                           "AND LIQUIDACION = @LIQUIDACION_ORIGEN"

                'Envio la consulta a la base
                Using myCommand As SqlCommand = New SqlCommand(l_sqls, myConnection, myTrx)
                    AgregarParametros(myCommand)
                    myCommand.ExecuteNonQuery()
                End Using

                l_sqls = "UPDATE SJ_LIQUIDACIONES_CONCEPTOS_IMPORTE " & _
                            "SET ANIO = @ANIO_DESTINO, " & _
                               "MES = @MES_DESTINO, " & _
                               "LIQUIDACION = @LIQUIDACION_DESTINO " & _
                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                           "AND ANIO = @ANIO_ORIGEN " & _
                           "AND MES = @MES_ORIGEN " & _
                           "AND LIQUIDACION = @LIQUIDACION_ORIGEN"

                'Envio la consulta a la base
                Using myCommand As SqlCommand = New SqlCommand(l_sqls, myConnection, myTrx)
                    AgregarParametros(myCommand)
                    myCommand.ExecuteNonQuery()
                End Using

                l_sqls = "UPDATE SJ_LIQUIDACIONES_CONCEPTOS_INCLUIR " & _
                            "SET ANIO = @ANIO_DESTINO, " & _
                               "MES = @MES_DESTINO, " & _
                               "LIQUIDACION = @LIQUIDACION_DESTINO " & _
                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                           "AND ANIO = @ANIO_ORIGEN " & _
                           "AND MES = @MES_ORIGEN " & _
                           "AND LIQUIDACION = @LIQUIDACION_ORIGEN"

                'Envio la consulta a la base
                Using myCommand As SqlCommand = New SqlCommand(l_sqls, myConnection, myTrx)
                    AgregarParametros(myCommand)
                    myCommand.ExecuteNonQuery()
                End Using

                l_sqls = "UPDATE SJ_LIQUIDACIONES_CONCEPTOS_MONTO " & _
                            "SET ANIO = @ANIO_DESTINO, " & _
                               "MES = @MES_DESTINO, " & _
                               "LIQUIDACION = @LIQUIDACION_DESTINO " & _
                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                           "AND ANIO = @ANIO_ORIGEN " & _
                           "AND MES = @MES_ORIGEN " & _
                           "AND LIQUIDACION = @LIQUIDACION_ORIGEN"

                'Envio la consulta a la base
                Using myCommand As SqlCommand = New SqlCommand(l_sqls, myConnection, myTrx)
                    AgregarParametros(myCommand)
                    myCommand.ExecuteNonQuery()
                End Using

                l_sqls = "UPDATE SJ_LIQUIDACIONES_CONCEPTOS_PORCENTAJE " & _
                            "SET ANIO = @ANIO_DESTINO, " & _
                               "MES = @MES_DESTINO, " & _
                               "LIQUIDACION = @LIQUIDACION_DESTINO " & _
                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                           "AND ANIO = @ANIO_ORIGEN " & _
                           "AND MES = @MES_ORIGEN " & _
                           "AND LIQUIDACION = @LIQUIDACION_ORIGEN"

                'Envio la consulta a la base
                Using myCommand As SqlCommand = New SqlCommand(l_sqls, myConnection, myTrx)
                    AgregarParametros(myCommand)
                    myCommand.ExecuteNonQuery()
                End Using

                l_sqls = "UPDATE SJ_LIQUIDACIONES_CONCEPTOS_PRECIO " & _
                            "SET ANIO = @ANIO_DESTINO, " & _
                               "MES = @MES_DESTINO, " & _
                               "LIQUIDACION = @LIQUIDACION_DESTINO " & _
                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                           "AND ANIO = @ANIO_ORIGEN " & _
                           "AND MES = @MES_ORIGEN " & _
                           "AND LIQUIDACION = @LIQUIDACION_ORIGEN"

                'Envio la consulta a la base
                Using myCommand As SqlCommand = New SqlCommand(l_sqls, myConnection, myTrx)
                    AgregarParametros(myCommand)
                    myCommand.ExecuteNonQuery()
                End Using

                l_sqls = "UPDATE SJ_LIQUIDACIONES_CONCEPTOS_VALIDO " & _
                            "SET ANIO = @ANIO_DESTINO, " & _
                               "MES = @MES_DESTINO, " & _
                               "LIQUIDACION = @LIQUIDACION_DESTINO " & _
                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                           "AND ANIO = @ANIO_ORIGEN " & _
                           "AND MES = @MES_ORIGEN " & _
                           "AND LIQUIDACION = @LIQUIDACION_ORIGEN"

                'Envio la consulta a la base
                Using myCommand As SqlCommand = New SqlCommand(l_sqls, myConnection, myTrx)
                    AgregarParametros(myCommand)
                    myCommand.ExecuteNonQuery()
                End Using

                ' The eight LEGAJOS_CONCEPTOS tables come next, with the same eight suffixes as
                ' the CONCEPTOS group above.
                l_sqls = "UPDATE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO " & _
                            "SET ANIO = @ANIO_DESTINO, " & _
                               "MES = @MES_DESTINO, " & _
                               "LIQUIDACION = @LIQUIDACION_DESTINO " & _
                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                           "AND ANIO = @ANIO_ORIGEN " & _
                           "AND MES = @MES_ORIGEN " & _
                           "AND LIQUIDACION = @LIQUIDACION_ORIGEN"

                'Envio la consulta a la base
                Using myCommand As SqlCommand = New SqlCommand(l_sqls, myConnection, myTrx)
                    AgregarParametros(myCommand)
                    myCommand.ExecuteNonQuery()
                End Using

                ' Like each statement here, a failure in this update jumps straight to the Catch,
                ' and the rows already moved in earlier tables are rolled back with it.
                l_sqls = "UPDATE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD " & _
                            "SET ANIO = @ANIO_DESTINO, " & _
                               "MES = @MES_DESTINO, " & _
                               "LIQUIDACION = @LIQUIDACION_DESTINO " & _
                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                           "AND ANIO = @ANIO_ORIGEN " & _
                           "AND MES = @MES_ORIGEN " & _
                           "AND LIQUIDACION = @LIQUIDACION_ORIGEN"

                'Envio la consulta a la base
                Using myCommand As SqlCommand = New SqlCommand(l_sqls, myConnection, myTrx)
                    AgregarParametros(myCommand)
                    myCommand.ExecuteNonQuery()
                End Using

                l_sqls = "UPDATE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE " & _
                            "SET ANIO = @ANIO_DESTINO, " & _
                               "MES = @MES_DESTINO, " & _
                               "LIQUIDACION = @LIQUIDACION_DESTINO " & _
                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                           "AND ANIO = @ANIO_ORIGEN " & _
                           "AND MES = @MES_ORIGEN " & _
                           "AND LIQUIDACION = @LIQUIDACION_ORIGEN"

                'Envio la consulta a la base
                Using myCommand As SqlCommand = New SqlCommand(l_sqls, myConnection, myTrx)
                    AgregarParametros(myCommand)
                    myCommand.ExecuteNonQuery()
                End Using

                l_sqls = "UPDATE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR " & _
                            "SET ANIO = @ANIO_DESTINO, " & _
                               "MES = @MES_DESTINO, " & _
                               "LIQUIDACION = @LIQUIDACION_DESTINO " & _
                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                           "AND ANIO = @ANIO_ORIGEN " & _
                           "AND MES = @MES_ORIGEN " & _
                           "AND LIQUIDACION = @LIQUIDACION_ORIGEN"

                'Envio la consulta a la base
                Using myCommand As SqlCommand = New SqlCommand(l_sqls, myConnection, myTrx)
                    AgregarParametros(myCommand)
                    myCommand.ExecuteNonQuery()
                End Using

                l_sqls = "UPDATE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO " & _
                            "SET ANIO = @ANIO_DESTINO, " & _
                               "MES = @MES_DESTINO, " & _
                               "LIQUIDACION = @LIQUIDACION_DESTINO " & _
                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                           "AND ANIO = @ANIO_ORIGEN " & _
                           "AND MES = @MES_ORIGEN " & _
                           "AND LIQUIDACION = @LIQUIDACION_ORIGEN"

                'Envio la consulta a la base
                Using myCommand As SqlCommand = New SqlCommand(l_sqls, myConnection, myTrx)
                    AgregarParametros(myCommand)
                    myCommand.ExecuteNonQuery()
                End Using

                l_sqls = "UPDATE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE " & _
                            "SET ANIO = @ANIO_DESTINO, " & _
                               "MES = @MES_DESTINO, " & _
                               "LIQUIDACION = @LIQUIDACION_DESTINO " & _
                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                           "AND ANIO = @ANIO_ORIGEN " & _
                           "AND MES = @MES_ORIGEN " & _
                           "AND LIQUIDACION = @LIQUIDACION_ORIGEN"

                'Envio la consulta a la base
                Using myCommand As SqlCommand = New SqlCommand(l_sqls, myConnection, myTrx)
                    AgregarParametros(myCommand)
                    myCommand.ExecuteNonQuery()
                End Using

                l_sqls = "UPDATE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO " & _
                            "SET ANIO = @ANIO_DESTINO, " & _
                               "MES = @MES_DESTINO, " & _
                               "LIQUIDACION = @LIQUIDACION_DESTINO " & _
                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                           "AND ANIO = @ANIO_ORIGEN " & _
                           "AND MES = @MES_ORIGEN " & _
                           "AND LIQUIDACION = @LIQUIDACION_ORIGEN"

                'Envio la consulta a la base
                Using myCommand As SqlCommand = New SqlCommand(l_sqls, myConnection, myTrx)
                    AgregarParametros(myCommand)
                    myCommand.ExecuteNonQuery()
                End Using

                l_sqls = "UPDATE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO " & _
                            "SET ANIO = @ANIO_DESTINO, " & _
                               "MES = @MES_DESTINO, " & _
                               "LIQUIDACION = @LIQUIDACION_DESTINO " & _
                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                           "AND ANIO = @ANIO_ORIGEN " & _
                           "AND MES = @MES_ORIGEN " & _
                           "AND LIQUIDACION = @LIQUIDACION_ORIGEN"

                'Envio la consulta a la base
                Using myCommand As SqlCommand = New SqlCommand(l_sqls, myConnection, myTrx)
                    AgregarParametros(myCommand)
                    myCommand.ExecuteNonQuery()
                End Using

                ' LISTAS_PAGO and LISTAS_PAGO_DETALLE both hold the key columns themselves, so
                ' each is re-keyed by its own statement rather than through the other table.
                l_sqls = "UPDATE SJ_LIQUIDACIONES_LISTAS_PAGO " & _
                            "SET ANIO = @ANIO_DESTINO, " & _
                               "MES = @MES_DESTINO, " & _
                               "LIQUIDACION = @LIQUIDACION_DESTINO " & _
                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                           "AND ANIO = @ANIO_ORIGEN " & _
                           "AND MES = @MES_ORIGEN " & _
                           "AND LIQUIDACION = @LIQUIDACION_ORIGEN"

                'Envio la consulta a la base
                Using myCommand As SqlCommand = New SqlCommand(l_sqls, myConnection, myTrx)
                    AgregarParametros(myCommand)
                    myCommand.ExecuteNonQuery()
                End Using

                l_sqls = "UPDATE SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE " & _
                            "SET ANIO = @ANIO_DESTINO, " & _
                               "MES = @MES_DESTINO, " & _
                               "LIQUIDACION = @LIQUIDACION_DESTINO " & _
                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                           "AND ANIO = @ANIO_ORIGEN " & _
                           "AND MES = @MES_ORIGEN " & _
                           "AND LIQUIDACION = @LIQUIDACION_ORIGEN"

                'Envio la consulta a la base
                Using myCommand As SqlCommand = New SqlCommand(l_sqls, myConnection, myTrx)
                    AgregarParametros(myCommand)
                    myCommand.ExecuteNonQuery()
                End Using

                ' PLANILLAS is re-keyed with the same origin and destination parameters as the
                ' tables before it.
                l_sqls = "UPDATE SJ_LIQUIDACIONES_PLANILLAS " & _
                            "SET ANIO = @ANIO_DESTINO, " & _
                               "MES = @MES_DESTINO, " & _
                               "LIQUIDACION = @LIQUIDACION_DESTINO " & _
                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                           "AND ANIO = @ANIO_ORIGEN " & _
                           "AND MES = @MES_ORIGEN " & _
                           "AND LIQUIDACION = @LIQUIDACION_ORIGEN"

                'Envio la consulta a la base
                Using myCommand As SqlCommand = New SqlCommand(l_sqls, myConnection, myTrx)
                    AgregarParametros(myCommand)
                    myCommand.ExecuteNonQuery()
                End Using

                ' The four RECIBOS tables close the sequence; an exception in any of them still
                ' undoes every update made above.
                l_sqls = "UPDATE SJ_LIQUIDACIONES_RECIBOS " & _
                            "SET ANIO = @ANIO_DESTINO, " & _
                               "MES = @MES_DESTINO, " & _
                               "LIQUIDACION = @LIQUIDACION_DESTINO " & _
                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                           "AND ANIO = @ANIO_ORIGEN " & _
                           "AND MES = @MES_ORIGEN " & _
                           "AND LIQUIDACION = @LIQUIDACION_ORIGEN"

                'Envio la consulta a la base
                Using myCommand As SqlCommand = New SqlCommand(l_sqls, myConnection, myTrx)
                    AgregarParametros(myCommand)
                    myCommand.ExecuteNonQuery()
                End Using

                l_sqls = "UPDATE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                            "SET ANIO = @ANIO_DESTINO, " & _
                               "MES = @MES_DESTINO, " & _
                               "LIQUIDACION = @LIQUIDACION_DESTINO " & _
                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                           "AND ANIO = @ANIO_ORIGEN " & _
                           "AND MES = @MES_ORIGEN " & _
                           "AND LIQUIDACION = @LIQUIDACION_ORIGEN"

                'Envio la consulta a la base
                Using myCommand As SqlCommand = New SqlCommand(l_sqls, myConnection, myTrx)
                    AgregarParametros(myCommand)
                    myCommand.ExecuteNonQuery()
                End Using

                l_sqls = "UPDATE SJ_LIQUIDACIONES_RECIBOS_FAMILIARES " & _
                            "SET ANIO = @ANIO_DESTINO, " & _
                               "MES = @MES_DESTINO, " & _
                               "LIQUIDACION = @LIQUIDACION_DESTINO " & _
                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                           "AND ANIO = @ANIO_ORIGEN " & _
                           "AND MES = @MES_ORIGEN " & _
                           "AND LIQUIDACION = @LIQUIDACION_ORIGEN"

                'Envio la consulta a la base
                Using myCommand As SqlCommand = New SqlCommand(l_sqls, myConnection, myTrx)
                    AgregarParametros(myCommand)
                    myCommand.ExecuteNonQuery()
                End Using

                l_sqls = "UPDATE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS " & _
                            "SET ANIO = @ANIO_DESTINO, " & _
                               "MES = @MES_DESTINO, " & _
                               "LIQUIDACION = @LIQUIDACION_DESTINO " & _
                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                           "AND ANIO = @ANIO_ORIGEN " & _
                           "AND MES = @MES_ORIGEN " & _
                           "AND LIQUIDACION = @LIQUIDACION_ORIGEN"

                'Envio la consulta a la base
                Using myCommand As SqlCommand = New SqlCommand(l_sqls, myConnection, myTrx)
                    AgregarParametros(myCommand)
                    myCommand.ExecuteNonQuery()
                End Using

                ' Commit is reached only after all 24 ExecuteNonQuery calls have returned without
                ' throwing, and it makes every update permanent as a single unit.
                myTrx.Commit()

            Catch ex As Exception
                ' Rollback undoes every update already run in this transaction, including those on
                ' tables before the one that threw.
                myTrx.Rollback()
                ' The cursor is reset here because the Return below leaves before the reset that
                ' follows the Using block.
                Me.Cursor = Cursors.Default
                ' The exception text is shown after a fixed line, so the database's own error
                ' message reaches the user.
                MessageBox.Show("El proceso no pudo completarse." & vbNewLine & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Returning from inside the Using still disposes the connection, and it skips the
                ' success message below.
                Return
            End Try

        End Using

        ' This runs once the connection's Using block has ended, after the commit path only.
        Me.Cursor = Cursors.Default
        ' Shown only when the Catch did not run, so this message always follows a completed commit
        ' of all 24 updates.
        MessageBox.Show("El proceso ha concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub


End Class
