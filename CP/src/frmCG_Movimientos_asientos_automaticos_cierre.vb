' Lists the automatic closing entries of the current CUIT and fiscal year, both refundición and
' cierre, in the grid dg, and lets the user generate or delete them. Each generate button checks
' the database for an existing entry of its type and then asks the shared
' oCG_Movimientos_asientos_automaticos object to compute the entries into its dsASIENTOS dataset.
' After a confirmation dialog it saves them. Mostrar rebuilds the grid from dtREGISTROS and runs
' at construction and after every save. The grid's audit columns are visible only to supervisors.
Imports GalteMex
Imports Melrilia_Logger

Public Class frmCG_Movimientos_asientos_automaticos_cierre

    ''' <summary>
    ''' Receives the rows of both queries in Mostrar. It is the same instance on every refresh, so
    ''' the grid binding stays on this table.
    ''' </summary>
    Private dtREGISTROS As New DataTable
    Private bsREGISTROS As New BindingSource

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Creation date, modification date and user columns are shown only when USUARIO belongs to
        ' the SUPERVISORES group. Every other user gets them hidden.
        If oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") Then
            Me.dgcF_alta.Visible = True
            Me.dgcF_modi.Visible = True
            Me.dgcUsuario.Visible = True
        Else
            Me.dgcF_alta.Visible = False
            Me.dgcF_modi.Visible = False
            Me.dgcUsuario.Visible = False
        End If
        ' Loads the grid before the form is first displayed, so it opens already filled.
        Mostrar()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub RefundicionToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles RefundicionToolStripButton.Click
        ' COMPROBAR QUE NO EXISTA REFUNDICION EN EL EJERCICIO
        Using SqlConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            SqlConnection.Open()
            Using SqlCommand As New SqlClient.SqlCommand("SELECT * FROM CG_ASIENTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND TIPO_AUTOMATICO = @TIPO_AUTOMATICO", SqlConnection)
                SqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                SqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                SqlCommand.Parameters.AddWithValue("@TIPO_AUTOMATICO", CG_TiposAsientoAutomaticoENUM.Refundicion)
                ' ExecuteScalar returns the first column of the first matching row. When there is
                ' no row it returns Nothing, and CInt(Nothing) is 0, so generation continues.
                If CInt(SqlCommand.ExecuteScalar) > 0 Then
                    MostrarError("Asiento de refundición encotrado.", "MOVIMIENTOS > ASIENTOS DE CIERRE > Cálculos refundición")
                    Exit Sub
                End If
            End Using
        End Using
        ' COMPROBAR QUE EXISTA LA CUENTA PARA LOS RESULTADOS
        If oCG_TABLA_PARAMETROS.SELECT_CODIGO_RESULTADO = "" Then
            MostrarError("Falta establecer la cuenta de resultado.", "MOVIMIENTOS > ASIENTOS DE CIERRE > Cálculos refundición")
            Exit Sub
        End If
        ' Runs only after the empty-code check above. At this point the message can name a real
        ' code that is missing from the accounts table.
        If Not oCG_TABLA_CUENTAS.EXISTE(oCG_TABLA_PARAMETROS.SELECT_CODIGO_RESULTADO) Then
            MostrarError("La cuenta " & oCG_TABLA_PARAMETROS.SELECT_CODIGO_RESULTADO & " establecida como Resultados del ejercicio no existe en este ejercicio.", "MOVIMIENTOS > ASIENTOS DE CIERRE > Refundición")
            Exit Sub
        End If
        ' On failure CalcularRefundicion returns False and leaves its reason in LAST_ERROR. On
        ' success the computed entries sit in dsASIENTOS, which is checked next.
        If Not oCG_Movimientos_asientos_automaticos.CalcularRefundicion() Then
            MostrarError(oCG_Movimientos_asientos_automaticos.LAST_ERROR, "MOVIMIENTOS > ASIENTOS DE CIERRE > Cálculos refundición")
            Exit Sub
        End If
        If oCG_Movimientos_asientos_automaticos.dsASIENTOS.ASIENTOS.Count = 0 Then
            MostrarError("No se generaron asientos de cierre.", "MOVIMIENTOS > ASIENTOS DE CIERRE > Cálculos")
            Exit Sub
        End If
        ' Uses the default form instance. Disposing it afterwards makes the next My.Forms access
        ' create a fresh dialog with CANCELADO reset.
        With My.Forms.frmCG_Movimientos_automaticos_grabar
            .ShowDialog()
            If Not .CANCELADO Then
                ' Saves what was computed into dsASIENTOS. Mostrar then requeries, so the grid
                ' shows the stored entries rather than the computed ones.
                oCG_Movimientos_asientos_automaticos.GRABAR_ASIENTOS()
                Mostrar()
                MostrarInformacion("Los asientos han sido grabados.", "MOVIMIENTOS > ASIENTOS DE CIERRE > Cálculos")
            End If
            .Dispose()
        End With
    End Sub

    Private Sub SalirToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub BorrarToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles BorrarToolStripButton.Click
        If dg.CurrentRow Is Nothing Then
            MostrarError("Seleccione un registro.", "MOVIMIENTOS > ASIENTOS > Borrar")
            Exit Sub
        End If
        If MostrarPregunta("Está seguro que desea borrar el registro?", "MOVIMIENTOS > ASIENTOS > Borrar", MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' The entry's key is read from the dgcRegistro cell of the selected grid row.
        Dim lngREGISTRO As Integer = dg.CurrentRow.Cells("dgcRegistro").Value
        Using SqlConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            SqlConnection.Open()
            Dim SqlTransaction As SqlClient.SqlTransaction
            ' If DELETE throws, Commit is never reached. Disposing the connection then rolls back
            ' the pending transaction, so nothing is removed from the database or the grid.
            SqlTransaction = SqlConnection.BeginTransaction
            oCG_ASIENTOS.DELETE(SqlTransaction, lngREGISTRO)
            SqlTransaction.Commit()
        End Using
        ' The grid is updated locally instead of being requeried. Removing the bound row marks its
        ' DataRow as deleted, and AcceptChanges drops it from dtREGISTROS for good.
        dg.Rows.Remove(dg.CurrentRow)
        dtREGISTROS.AcceptChanges()
        MostrarInformacion("El registro ha sido borrado.", "MOVIMIENTOS > ASIENTOS > Borrar")
    End Sub

    Private Sub SaldosToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles SaldosToolStripButton1.Click
        ' COMPROBAR QUE NO EXISTA CIERRE EN EL EJERCICIO
        Using SqlConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            SqlConnection.Open()
            Using SqlCommand As New SqlClient.SqlCommand("SELECT * FROM CG_ASIENTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND TIPO_AUTOMATICO = @TIPO_AUTOMATICO", SqlConnection)
                SqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                SqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                SqlCommand.Parameters.AddWithValue("@TIPO_AUTOMATICO", CG_TiposAsientoAutomaticoENUM.Cierre)
                If CInt(SqlCommand.ExecuteScalar) > 0 Then
                    MostrarError("Asiento de cierre encotrado.", "MOVIMIENTOS > ASIENTOS DE CIERRE > saldos")
                    Exit Sub
                End If
            End Using
        End Using
        ' Same sequence as the refundición button: existence check, compute, dialog, save. Here
        ' the check uses CG_TiposAsientoAutomaticoENUM.Cierre, and no result account check is
        ' made.
        If Not oCG_Movimientos_asientos_automaticos.CalcularCierre() Then
            MostrarError(oCG_Movimientos_asientos_automaticos.LAST_ERROR, "MOVIMIENTOS > ASIENTOS DE CIERRE > Saldos")
            Exit Sub
        End If
        If oCG_Movimientos_asientos_automaticos.dsASIENTOS.ASIENTOS.Count = 0 Then
            MostrarError("No se generaron asientos de cierre.", "MOVIMIENTOS > ASIENTOS DE CIERRE > Saldos")
            Exit Sub
        End If
        With My.Forms.frmCG_Movimientos_automaticos_grabar
            .ShowDialog()
            If Not .CANCELADO Then
                oCG_Movimientos_asientos_automaticos.GRABAR_ASIENTOS()
                Mostrar()
                MostrarInformacion("Los asientos han sido grabados.", "MOVIMIENTOS > ASIENTOS DE CIERRE > Saldos")
            End If
            .Dispose()
        End With
    End Sub


    Private Sub Mostrar()
        ' Without clearing, every refresh would append both result sets again and duplicate all
        ' rows.
        dtREGISTROS.Clear()
        ' REFUNDICION
        Using SqlDataAdapter As New SqlClient.SqlDataAdapter(oCG_ASIENTOS.SQL & " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND TIPO_AUTOMATICO = @TIPO_AUTOMATICO", CADENA_CONEXION_SQLSERVER)
            SqlDataAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            SqlDataAdapter.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            SqlDataAdapter.SelectCommand.Parameters.AddWithValue("@TIPO_AUTOMATICO", CG_TiposAsientoAutomaticoENUM.Refundicion)
            SqlDataAdapter.Fill(dtREGISTROS)
        End Using
        ' CIERRES
        Using SqlDataAdapter As New SqlClient.SqlDataAdapter(oCG_ASIENTOS.SQL & " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND TIPO_AUTOMATICO = @TIPO_AUTOMATICO", CADENA_CONEXION_SQLSERVER)
            SqlDataAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            SqlDataAdapter.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            SqlDataAdapter.SelectCommand.Parameters.AddWithValue("@TIPO_AUTOMATICO", CG_TiposAsientoAutomaticoENUM.Cierre)
            ' Fill appends to the rows already loaded, so the table ends up holding the
            ' refundición entries followed by the cierre entries.
            SqlDataAdapter.Fill(dtREGISTROS)
        End Using
        ' MOSTRAR
        Dim bsREGISTROS As New BindingSource
        bsREGISTROS.DataSource = dtREGISTROS
        ' Sorting on NUMERO interleaves the two kinds of entry by entry number in the grid.
        ' Without it they would appear in query order.
        bsREGISTROS.Sort = "NUMERO"
        ' Only the columns defined in the designer appear, including the dgc audit columns whose
        ' visibility the constructor sets.
        dg.AutoGenerateColumns = False
        dg.DataSource = bsREGISTROS
    End Sub

    Private Sub frmCG_Movimientos_asientos_automaticos_cierre_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form just like the Salir button.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
