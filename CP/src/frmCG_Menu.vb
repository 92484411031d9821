' Main menu window for the general accounting module, built as an MDI parent. On load it fills the
' title bar and status bar from shared settings and stores the active fiscal year in the shared
' CG_EJERCICIO. Menu items open child windows inside this form, while a few open as modal dialogs,
' and toolbar buttons call the matching menu handlers so both paths behave the same. Some handlers
' first check the user's permission through oSeguridad.INGRESO, and the chart of accounts also
' needs an active fiscal year. Renumbering journal entries is done directly here inside a single
' database transaction.
Imports CP.Module1
Imports System.Data.SqlClient
Imports GalteMex
Imports TellaNo
Imports Melrilia_Logger

Public Class frmCG_Menu

    Private Sub frmCG_Menu_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = "Contabilidad - " & Application.ProductName & " " & Application.ProductVersion

        ' Places the main window at the top-left corner of the screen.
        Me.Top = 0 : Me.Left = 0

        ' The update notice in the status bar shows only when the running version compares below
        ' the most recent one (VersionMenor).
        If VersionMenor(Application.ProductVersion, GalteMex.VERSION_CP_MAS_RECIENTE) Then
            ActualizacionToolStripStatusLabel2.Visible = True
        Else
            ActualizacionToolStripStatusLabel2.Visible = False
        End If

        ' The hardware key label appears only when the license control type is exactly "HARDKEY";
        ' any other value hides it.
        If GalteMex.oDatosLicencia.TIPO_CONTOL_LICENCIA = "HARDKEY" Then
            VERIFICAR_HARDKeyToolStripStatusLabel2.Visible = True
        Else
            VERIFICAR_HARDKeyToolStripStatusLabel2.Visible = False
        End If

        ' Shows where the data lives, as server\instance (database); for example SRV, SQLEXPRESS
        ' and CONTA give "SRV\SQLEXPRESS (CONTA)".
        NombreBaseDatosToolStripStatusLabel2.Text = oConfiguracionLocal.SERVIDOR_SQLSERVER & "\" & oConfiguracionLocal.INSTANCIA_SQLSERVER & " (" & oConfiguracionLocal.NOMBRE_BASE_DATOS & ")"

        EmpresaToolStripStatusLabel.Text = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)

        Me.UsuarioToolStripStatusLabel.Text = USUARIO

        ' Copies the company's configured fiscal year into the shared CG_EJERCICIO, which the
        ' chart of accounts handler and the renumbering query read later.
        CG_EJERCICIO = oConfiguracionLocalCUIT.CG_EJERCICIO

        ' -32768 is handled as "no active fiscal year": the status bar shows "????" and the chart
        ' of accounts refuses to open.
        If CG_EJERCICIO <> -32768 Then
            Me.EjercicioToolStripStatusLabel.Text = "EJERCICIO: " & CG_EJERCICIO
        Else
            Me.EjercicioToolStripStatusLabel.Text = "EJERCICIO: ????"
        End If

    End Sub

    ''' <summary>
    ''' Delegates to the menu handler so the toolbar button gets the same permission and fiscal year
    ''' checks.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles PlanCuentasToolStripButton1.Click
        ArchivosCuentasToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ArchivosCuentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivosCuentasToolStripMenuItem.Click

        ' Permission is checked before the fiscal year, so a user without access never sees the
        ' fiscal year error.
        If oSeguridad.INGRESO(USUARIO, "CONTABILIDAD GENERAL", "ARCHIVOS", "PLAN DE CUENTAS") = False Then
            Exit Sub
        End If

        If CG_EJERCICIO = -32768 Then
            MostrarError("No estableció el ejercicio activo.", "ARCHIVOS > CUENTAS", "", Nothing)
            Exit Sub
        End If

        ' Uses the form's default instance, so repeated clicks show and focus the same window
        ' instead of opening duplicates.
        With frmCG_Archivos_cuentas
            .MdiParent = Me
            .Show()
            .Focus()
        End With

    End Sub

    Private Sub SeguridadAdministracionDeUsuariosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SeguridadAdministracionDeUsuariosToolStripMenuItem.Click

        ' Opening user administration for the accounting module requires the ADMINISTRACION
        ' permission under the "LIQUIDACION IVA" area.
        If oSeguridad.INGRESO(USUARIO, "LIQUIDACION IVA", "SEGURIDAD", "ADMINISTRACION") = False Then
            Exit Sub
        End If

        oSeguridad.AbmUsuarios("CONTABILIDAD GENERAL")

    End Sub

    Private Sub SeguridadLoginToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SeguridadLoginToolStripMenuItem.Click

        ' The user label is refreshed only when Login returns True; if it fails, the previous name
        ' stays displayed.
        If oSeguridad.Login() = False Then
            Exit Sub
        End If

        Me.UsuarioToolStripStatusLabel.Text = USUARIO

    End Sub

    ''' <summary>
    ''' Unlike the chart of accounts, this window opens with no permission or fiscal year check.
    ''' </summary>
    Private Sub MovimientosAsientosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MovimientosAsientosToolStripMenuItem.Click

        With frmCG_Movimientos_asientos
            .MdiParent = Me
            .Show()
            .Focus()
        End With

    End Sub

    Private Sub AsientosToolStripButton1_Click(sender As Object, e As EventArgs) Handles AsientosToolStripButton1.Click
        MovimientosAsientosToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub SalirToolStripButton1_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton1.Click
        ' Closing the MDI parent also closes every child window open inside it.
        Me.Close()
    End Sub

    Private Sub CuentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CuentasToolStripMenuItem.Click

        With frmCG_Listados_archivos_cuentas
            .MdiParent = Me
            .Show()
            .Focus()
        End With

    End Sub

    Private Sub ImportarDesdeIVAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AsientosAutomaticosComprasVentasToolStripMenuItem.Click

        With frmCG_Movimientos_automaticos_li
            .MdiParent = Me
            .Show()
            .Focus()
        End With

    End Sub

    Private Sub PlantillasToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PlantillasToolStripMenuItem1.Click

        With frmCG_Archivos_plantillas
            .MdiParent = Me
            .Show()
            .Focus()
        End With

    End Sub

    Private Sub MovimientosRegistrosDePlantillaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MovimientosRegistrosDePlantillaToolStripMenuItem.Click

        With frmCG_Movimientos_registros_plantillas
            .MdiParent = Me
            .Show()
            .Focus()
        End With

    End Sub

    Private Sub RegistrosPlantillaToolStripButton1_Click(sender As Object, e As EventArgs) Handles RegistrosPlantillaToolStripButton1.Click
        MovimientosRegistrosDePlantillaToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub BalanceDeSumasYSaldosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadosMovimientosBalanceToolStripMenuItem.Click

        With frmListados_movimientos_balance
            .MdiParent = Me
            .Show()
            .Focus()
        End With

    End Sub

    Private Sub ListadosMovimientosDiarioToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ListadosMovimientosDiarioToolStripMenuItem1.Click

        With frmListados_movimientos_diario
            .MdiParent = Me
            .Show()
            .Focus()
        End With

    End Sub

    Private Sub AsientosAutomáticosDeSueldosYJornalesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AsientosAutomáticosDeSueldosYJornalesToolStripMenuItem.Click
        With frmCG_Movimientos_automaticos_sj
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub SalirToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem1.Click
        SalirToolStripButton1_Click(sender, e)
    End Sub

    Private Sub ArchivosActualizarTalbaDeIndicesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivosActualizarTalbaDeIndicesToolStripMenuItem.Click
        With frmCG_Archivos_tabla_indices_ipc
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Shown modally and disposed afterwards, so the next open gets a new default instance with
    ''' fresh values.
    ''' </summary>
    Private Sub ParámetrosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParámetrosToolStripMenuItem.Click
        With frmCG_Archivos_parametros
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub AsientosDeCierreYRefundiciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MovimientosAsientosCierreToolStripMenuItem.Click
        With frmCG_Movimientos_asientos_automaticos_cierre
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub MayoresToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MayoresToolStripMenuItem.Click
        With frmCG_Movimientos_mayores
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub MovimientosAjustePorInflaciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MovimientosAjustePorInflaciónToolStripMenuItem.Click
        With frmCG_Movimientos_automaticos_ajuste_por_inflacion
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub NumeraciónDeHojasLisasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NumeraciónDeHojasLisasToolStripMenuItem.Click
        With frmLI_Listados_numerar_hojas
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub AsientoDeAperturaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AsientoDeAperturaToolStripMenuItem.Click
        With frmCG_Movimientos_asientos_automaticos_apertura
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub RenumerarAsienosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RenumerarAsienosToolStripMenuItem.Click

        ' Running counter that gives entries consecutive numbers starting at 1 for the current
        ' company and fiscal year.
        Dim CONTADOR As Integer = 0

        Using CONEXION As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            CONEXION.Open()

            ' Sorting by date and then by the current number makes the new numbers follow the date
            ' order, and entries on the same day keep their previous relative order. For example,
            ' day A #5, day A #2 and day B #1 become 2, 1 and 3.
            Using DA As New SqlDataAdapter("SELECT * FROM CG_ASIENTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO ORDER BY FECHA, NUMERO", CONEXION)

                DA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                DA.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)

                Dim DT As New DataTable
                ' All rows are read before the transaction starts, because this adapter's command
                ' is not enlisted in the transaction.
                DA.Fill(DT)

                Dim TRANSACCION As SqlTransaction

                ' Every update runs in one transaction and is committed only after the loop. If
                ' any update throws, the connection is disposed without a commit and the pending
                ' transaction is rolled back, leaving the numbering as it was.
                TRANSACCION = CONEXION.BeginTransaction

                ' When the company has no entries in that fiscal year, the loop never runs, an
                ' empty transaction is committed and the completion message still appears.
                For I As Integer = 0 To DT.Rows.Count - 1

                    CONTADOR = CONTADOR + 1

                    ' SqlClient requires commands on a connection with a pending local transaction
                    ' to be given that transaction explicitly, which is why it is passed here.
                    Using COMANDO As New SqlCommand("UPDATE CG_ASIENTOS SET NUMERO = @NUMERO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", TRANSACCION.Connection, TRANSACCION)

                        COMANDO.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        COMANDO.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                        ' REGISTRO identifies the row being updated, while NUMERO is the only
                        ' value that changes.
                        COMANDO.Parameters.AddWithValue("@REGISTRO", DT.Rows(I).Item("REGISTRO"))
                        COMANDO.Parameters.AddWithValue("@NUMERO", CONTADOR)

                        COMANDO.ExecuteNonQuery()

                    End Using

                Next

                TRANSACCION.Commit()

            End Using

        End Using

        ' Reached only when the commit succeeded, because an exception earlier leaves the method
        ' before this point.
        MostrarInformacion("Proceso concluido.", "MOVIMIENTOS > RENUMERAR ASIENTOS")

    End Sub

    Private Sub ArchivosImputacionesContablesIVAToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ArchivosImputacionesContablesIVAToolStripMenuItem1.Click

        ' Checks the IMPUTACIONES CONTABLES permission under the "LIQUIDACION IVA" area before the
        ' window opens.
        If oSeguridad.INGRESO(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "IMPUTACIONES CONTABLES") = False Then
            Exit Sub
        End If

        With frmLI_Archivos_imputaciones_contables
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub LicenciaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LicenciaToolStripMenuItem.Click
        ' Modal dialog that is disposed after closing, so each open starts from a new instance.
        With frmAyudaInformacionSistema
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub MostrarActualizaciónDisponibleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MostrarActualizaciónDisponibleToolStripMenuItem.Click
        ' Opens the update dialog on request with a True argument, apart from the status bar
        ' notice set during load.
        MostrarDialogoActualizacionDisponible(True)
    End Sub

    Private Sub ImportacionAsientosXMLToolStripMenuItem1ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ImportacionAsientosXMLToolStripMenuItem1.Click
        ' Opens modally and is disposed afterwards, so it is not kept as an MDI child.
        With frmListados_contabilidad_imputaciones
            .ShowDialog()
            .Dispose()
        End With
    End Sub
End Class
