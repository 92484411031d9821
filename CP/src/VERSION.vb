''' <summary>
''' Brings the SQL Server database schema and seed data up to the version this build expects,
''' running every pending migration step inside one transaction. ACTUALIZA_BASE_DATOS opens the
''' connection and transaction into the module fields cnnX and trs, then reads the stored version
''' and compares it with GalteMex.oVERSION.VERSION_CODIGO_FUENTE. If the database is behind, it asks
''' the user to confirm and then calls each step whose threshold is above the stored version, in
''' ascending order. The private VERSIONn subs and the external step modules all receive trs, and
''' each step records its own version number. The whole batch is committed once at the end.
''' </summary>
Public Module VERSION

    ''' <summary>
    ''' Opened in ACTUALIZA_BASE_DATOS and closed there after the commit. It is held at module level
    ''' only so that it outlives the transaction created on it.
    ''' </summary>
    Dim cnnX As SqlClient.SqlConnection
    ''' <summary>
    ''' The single transaction shared by every migration step. The private VERSIONn subs read it
    ''' from this field instead of taking a parameter, so they may only run after BeginTransaction
    ''' has assigned it.
    ''' </summary>
    Dim trs As SqlClient.SqlTransaction

#Region "private sub"

    ''' <summary>
    ''' Adds five permission rows under "SUELDOS Y JORNALES" / "LISTADOS" and then stamps version
    ''' 10. The stamp goes through the same transaction as the inserts, so the rows and the version
    ''' number commit together or not at all.
    ''' </summary>
    Private Sub VERSION10()
        GalteMex.oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "AREAS", True, False, False, False, True)
        GalteMex.oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "CATEGORIAS", True, False, False, False, True)
        GalteMex.oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "CONCEPTOS", True, False, False, False, True)
        GalteMex.oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "CONVENIOS", True, False, False, False, True)
        GalteMex.oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "LISTAS DE ACREDITACION", True, False, False, False, True)
        GalteMex.oVERSION.UPDATE_VERSION(trs, 10)
    End Sub

    ''' <summary>
    ''' Creates one object through its CREATE method and stamps version 9. The guard that calls it
    ''' is `version &lt; 9`, so a database at 7 or 8 also runs it.
    ''' </summary>
    Private Sub VERSION9()
        GalteMex.oSJ_LIQUIDACIONES_RECIBOS_FAMILIARES.CREATE(trs)
        GalteMex.oVERSION.UPDATE_VERSION(trs, 9)
    End Sub

    Private Sub VERSION7()
        GalteMex.oSJ_LIQUIDACIONES_PLANILLAS.CREATE(trs)
        GalteMex.oVERSION.UPDATE_VERSION(trs, 7)
    End Sub

    Private Sub VERSION6()
        GalteMex.oSJ_TIPOS_CALCULO.CREATE(trs)
        GalteMex.oVERSION.UPDATE_VERSION(trs, 6)
    End Sub

    ''' <summary>
    ''' Changes nothing except the stored version number. A database passing through this step still
    ''' records 5 before the later steps run.
    ''' </summary>
    Private Sub VERSION5()
        GalteMex.oVERSION.UPDATE_VERSION(trs, 5)
    End Sub


    ''' <summary>
    ''' Creates seven objects in a fixed order, then records version 4. A failure part way through
    ''' aborts the whole outer transaction, not just this step.
    ''' </summary>
    Private Sub VERSION4()
        GalteMex.oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO.CREATE(trs)
        GalteMex.oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD.CREATE(trs)
        GalteMex.oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE.CREATE(trs)
        GalteMex.oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO.CREATE(trs)
        GalteMex.oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE.CREATE(trs)
        GalteMex.oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO.CREATE(trs)
        GalteMex.oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO.CREATE(trs)
        GalteMex.oVERSION.UPDATE_VERSION(trs, 4)
    End Sub

    ''' <summary>
    ''' Creates eight objects in sequence, then records version 3, all within the caller's
    ''' transaction.
    ''' </summary>
    Private Sub VERSION3()
        GalteMex.oSJ_LIQUIDACIONES_CONCEPTOS_ACTIVO.CREATE(trs)
        GalteMex.oSJ_LIQUIDACIONES_CONCEPTOS_CANTIDAD.CREATE(trs)
        GalteMex.oSJ_LIQUIDACIONES_CONCEPTOS_IMPORTE.CREATE(trs)
        GalteMex.oSJ_LIQUIDACIONES_CONCEPTOS_INCLUIR.CREATE(trs)
        GalteMex.oSJ_LIQUIDACIONES_CONCEPTOS_MONTO.CREATE(trs)
        GalteMex.oSJ_LIQUIDACIONES_CONCEPTOS_PORCENTAJE.CREATE(trs)
        GalteMex.oSJ_LIQUIDACIONES_CONCEPTOS_PRECIO.CREATE(trs)
        GalteMex.oSJ_LIQUIDACIONES_CONCEPTOS_VALIDO.CREATE(trs)
        GalteMex.oVERSION.UPDATE_VERSION(trs, 3)
    End Sub

    ''' <summary>
    ''' Initializes data through INICIALIZA rather than CREATE, then records version 2. It runs only
    ''' for databases whose stored version is 0 or 1.
    ''' </summary>
    Private Sub Version2()
        'Agregado en la Version 2.102.4
        GalteMex.oSJ_TIPOS_CONCEPTO_SICOSS.INICIALIZA(trs)
        GalteMex.oVERSION.UPDATE_VERSION(trs, 2)
    End Sub

#Region "Routines"

#End Region

#End Region

    ''' <summary>
    ''' Entry point for the upgrade. Every failure, including a failing step, ends up in the Catch
    ''' block, which shows the error and terminates the process. Because Commit comes after the last
    ''' step, no partial upgrade is ever committed.
    ''' </summary>
    Public Sub ACTUALIZA_BASE_DATOS()
        Try
            Dim version As Integer = 0
            Dim app_actualizando As Boolean = False

            ' Connects with the application-wide connection string. This connection is used for
            ' the transaction that every step receives.
            cnnX = New SqlClient.SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            cnnX.Open()
            trs = cnnX.BeginTransaction()

            ' Reads the version currently recorded in the database. It stays the same throughout
            ' the run, so every guard below compares against the starting value, not against a
            ' version already raised by an earlier step.
            version = GalteMex.oVERSION.SELECT_VERSION()

            'SI LA VERSION DE LA APLICACION ES MAYOR QUE LA VERSION DE LA BASE
            If version < GalteMex.oVERSION.VERSION_CODIGO_FUENTE Then
                ' Answering No runs End, which terminates the application at once. The transaction
                ' is then never committed and the database is left unchanged.
                If MessageBox.Show("Ha instalado una versión más reciente y es necesario actualizar la base de datos." & vbCrLf & vbCrLf & _
                                   "Antes de continuar debe cerrar todas las intancias en ejecución del Sistema en esta PC o en la red." & vbCrLf & vbCrLf & _
                               "Continúa?", _
                               "ATENCION", _
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    End
                End If
                ' Set only on the upgrade path, so the success message after the commit appears
                ' only when steps actually ran.
                app_actualizando = True
                ' Progress window shown without blocking while the steps run; it is closed once
                ' the last step returns.
                frmVentanaMigrando.Show()

                ' Each guard uses the stored version as a strict lower bound, so the steps form an
                ' ordered chain. For example, a database at 5 skips Version2 through VERSION5 and
                ' starts at VERSION6. New steps must keep ascending thresholds so that older
                ' databases apply them in order.
                If version < 2 Then Call Version2()
                If version < 3 Then Call VERSION3()
                If version < 4 Then Call VERSION4()
                If version < 5 Then Call VERSION5()
                If version < 6 Then Call VERSION6()
                If version < 7 Then Call VERSION7()
                ' No step is numbered 8, so `< 9` covers databases at 7 and 8 alike. The same
                ' applies to every other gap in the numbering below.
                If version < 9 Then Call VERSION9()
                ' From here on the steps are methods in separate modules that take the transaction
                ' as an argument, not private subs that read the field.
                If version < 10 Then mVERSION0010.VERSION0010(trs)
                If version < 11 Then mVERSION0011.VERSION0011(trs)
                If version < 12 Then mVERSION0012.VERSION0012(trs)
                If version < 13 Then mVERSION0013.VERSION0013(trs)
                If version < 14 Then mVERSION0014.VERSION0014(trs)
                If version < 15 Then mVERSION0015.VERSION0015(trs)
                If version < 16 Then mVERSION0016.VERSION0016(trs)
                If version < 17 Then mVERSION0017.VERSION0017(trs)
                If version < 18 Then mVERSION0018.VERSION0018(trs)
                If version < 19 Then mVERSION0019.VERSION0019(trs)
                If version < 20 Then mVERSION0020.VERSION0020(trs)
                If version < 21 Then mVERSION0021.VERSION0021(trs)
                If version < 22 Then mVERSION0022.VERSION0022(trs)
                If version < 23 Then mVERSION0023.VERSION0023(trs)
                If version < 24 Then mVERSION0024.VERSION0024(trs)
                If version < 25 Then mVERSION0025.VERSION0025(trs)
                If version < 26 Then mVERSION0026.VERSION0026(trs)
                If version < 27 Then mVERSION0027.VERSION0027(trs)
                ' There is no step 28, so a database at 27 goes straight to this one.
                If version < 29 Then mVERSION0029.VERSION0029(trs)
                If version < 30 Then mVERSION0030.VERSION0030(trs)
                If version < 31 Then mVERSION0031.VERSION0031(trs)
                If version < 32 Then mVERSION0032.VERSION0032(trs)
                If version < 33 Then mVERSION0033.VERSION0033(trs)
                If version < 34 Then oVERSION0034.Actualizar(trs)
                If version < 35 Then oVERSION0035.Actualizar(trs)
                If version < 36 Then oVERSION0036.Actualizar(trs)
                If version < 37 Then oVERSION0037.Actualizar(trs)
                If version < 38 Then oVERSION0038.Actualizar(trs)
                ' Thresholds jump from 38 to 49, so a database anywhere from 38 to 48 starts here.
                If version < 49 Then oVERSION0049.ACTUALIZAR(trs)
                If version < 50 Then oVERSION0050.ACTUALIZAR(trs)
                If version < 52 Then oVERSION52.ACTUALIZAR(trs)
                If version < 53 Then oVERSION53.ACTUALIZAR(trs)
                If version < 54 Then oVERSION54.ACTUALIZAR(trs)
                If version < 55 Then oVERSION55.Actualizar(trs)
                If version < 56 Then oVERSION56.Actualizar(trs)
                If version < 57 Then oVERSION57.Actualizar(trs)
                If version < 58 Then oVERSION58.Actualizar(trs)
                If version < 59 Then oVERSION59.Actualizar(trs)
                If version < 60 Then oVERSION60.Actualizar(trs)
                If version < 61 Then oVERSION61.Actualizar(trs)
                If version < 62 Then oVERSION62.Actualizar(trs)
                If version < 63 Then oVERSION63.Actualizar(trs)
                If version < 64 Then oVERSION64.Actualizar(trs)
                If version < 65 Then oVERSION65.Actualizar(trs)
                If version < 66 Then oVERSION66.Actualizar(trs)
                If version < 67 Then oVERSION67.Actualizar(trs)
                If version < 68 Then oVERSION68.Actualizar(trs)
                If version < 69 Then oVERSION69.Actualizar(trs)
                If version < 70 Then oVERSION70.Actualizar(trs)
                If version < 71 Then oVERSION71.Actualizar(trs)
                If version < 72 Then oVERSION72.Actualizar(trs)
                If version < 73 Then oVERSION73.Actualizar(trs)
                If version < 74 Then oVERSION74.Actualizar(trs)
                If version < 75 Then oVERSION75.Actualizar(trs)
                If version < 76 Then oVERSION76.Actualizar(trs)
                If version < 77 Then oVERSION77.Actualizar(trs)
                If version < 78 Then oVERSION78.Actualizar(trs)
                If version < 79 Then oVERSION79.Actualizar(trs)
                If version < 80 Then oVERSION80.Actualizar(trs)
                If version < 81 Then oVERSION81.Actualizar(trs)
                If version < 82 Then oVERSION82.Actualizar(trs)
                If version < 83 Then oVERSION83.Actualizar(trs)
                If version < 84 Then oVERSION84.Actualizar(trs)
                If version < 85 Then oVERSION85.Actualizar(trs)
                If version < 86 Then oVERSION86.Actualizar(trs)
                If version < 87 Then oVERSION87.Actualizar(trs)
                If version < 88 Then oVERSION88.Actualizar(trs)
                If version < 89 Then oVERSION89.Actualizar(trs)
                ' The numbering jumps from 89 to 1000. For example, a database at 500 skips
                ' everything above and runs this step and all later ones.
                If version < 1000 Then oVERSION1000.Actualizar(trs)
                If version < 1001 Then oVERSION1001.Actualizar(trs)
                If version < 1002 Then oVERSION1002.Actualizar(trs)
                If version < 1003 Then oVERSION1003.Actualizar(trs)
                If version < 1004 Then oVERSION1004.Actualizar(trs)
                If version < 1005 Then oVERSION1005.Actualizar(trs)
                If version < 1077 Then oVERSION1077.Actualizar(trs)
                If version < 1078 Then oVERSION1078.Actualizar(trs)
                If version < 1079 Then oVERSION1079.Actualizar(trs)
                If version < 1093 Then oVERSION1093.Actualizar(trs)
                If version < 1094 Then oVERSION1094.Actualizar(trs)
                If version < 1095 Then oVERSION1095.Actualizar(trs)
                If version < 1096 Then oVERSION1096.Actualizar(trs)
                If version < 1197 Then oVERSION1197.Actualizar(trs)
                If version < 1198 Then oVERSION1198.Actualizar(trs)
                If version < 1199 Then oVERSION1199.Actualizar(trs)
                If version < 1200 Then oVERSION1200.Actualizar(trs)
                If version < 1201 Then oVERSION1201.Actualizar(trs)
                If version < 1202 Then oVERSION1202.Actualizar(trs)
                If version < 1203 Then oVERSION1203.Actualizar(trs)
                If version < 1210 Then oVERSION1210.Actualizar(trs)
                If version < 1211 Then oVERSION1211.Actualizar(trs)
                If version < 1232 Then oVERSION1232.Actualizar(trs)
                If version < 1233 Then oVERSION1233.Actualizar(trs)
                If version < 1234 Then oVERSION1234.Actualizar(trs)
                If version < 1235 Then oVERSION1235.Actualizar(trs)
                If version < 1236 Then oVERSION1236.Actualizar(trs)
                If version < 1237 Then oVERSION1237.Actualizar(trs)
                If version < 1238 Then oVERSION1238.Actualizar(trs)
                If version < 1239 Then oVERSION1239.Actualizar(trs)
                If version < 1240 Then oVERSION1240.Actualizar(trs)
                If version < 1241 Then oVERSION1241.Actualizar(trs)
                If version < 1242 Then oVERSION1242.Actualizar(trs)
                If version < 1243 Then oVERSION1243.Actualizar(trs)
                If version < 1244 Then oVERSION1244.Actualizar(trs)
                If version < 1245 Then oVERSION1245.Actualizar(trs)
                If version < 1246 Then oVERSION1246.Actualizar(trs)
                If version < 1247 Then oVERSION1247.Actualizar(trs)
                ' For example, a stored version of 1300 skips this line and runs only the 14 steps
                ' from 1301 through 1314.
                If version < 1300 Then oVERSION1300.Actualizar(trs)
                If version < 1301 Then oVERSION1301.Actualizar(trs)
                If version < 1302 Then oVERSION1302.Actualizar(trs)
                If version < 1303 Then oVERSION1303.Actualizar(trs)
                If version < 1304 Then oVERSION1304.Actualizar(trs)
                If version < 1305 Then oVERSION1305.Actualizar(trs)
                If version < 1306 Then oVERSION1306.Actualizar(trs)
                If version < 1307 Then oVERSION1307.Actualizar(trs)
                If version < 1308 Then oVERSION1308.Actualizar(trs)
                If version < 1309 Then oVERSION1309.Actualizar(trs)
                If version < 1310 Then oVERSION1310.Actualizar(trs)
                If version < 1311 Then oVERSION1311.Actualizar(trs)
                If version < 1312 Then oVERSION1312.Actualizar(trs)
                If version < 1313 Then oVERSION1313.Actualizar(trs)
                ' Last step in the chain. Any step added later goes after it with a higher
                ' threshold. It only runs when VERSION_CODIGO_FUENTE exceeds the stored version,
                ' because the whole chain sits inside that outer If.
                If version < 1314 Then oVERSION1314.Actualizar(trs)

                ' Refresh lets the window repaint one last time before it closes.
                frmVentanaMigrando.Refresh()
                frmVentanaMigrando.Close()
            End If

            ' The only commit. All steps and their version stamps become durable together here.
            trs.Commit()

            cnnX.Close()

            ' Shown after the commit and after the connection is closed, so the message appears
            ' only once the upgrade is saved.
            If app_actualizando = True Then
                MessageBox.Show("Se ha actualizado la base de datos a la versión " & GalteMex.oVERSION.VERSION_CODIGO_FUENTE & vbCrLf & vbCrLf & _
                                 "Ya puede continuar normalmente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If


        Catch ex As Exception


            ' The message shows only the exception text. End then stops the program before Commit
            ' could run, so the steps applied in this session are not saved.
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End Try


    End Sub

End Module
