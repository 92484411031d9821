Imports GalteMex

''' <summary>
''' Imports journal entries from an XML file (frmListados_contabilidad_imputaciones): deserialize reads the file into
''' dsASIENTOS (ASIENTOS elements with NUMERO, FECHA, DESCRIPCION; IMPUTACIONES elements with NUMERO, RENGLON,
''' CODIGO_CUENTA, IMPORTE_DEBE, IMPORTE_HABER, DESCRIPCION), ControlErrores fills ERRORES, and GRABAR_ASIENTOS saves
''' every entry with the next ledger number of the open fiscal year.
''' </summary>
Public Class oCG_Movimientos_importacion_asientos_xml
    ''' <summary>
    ''' Shared state for the whole import: deserialize must run first, since ControlErrores, both
    ''' reports and GRABAR_ASIENTOS all read this dataset.
    ''' </summary>
    Public Shared dsASIENTOS As DataSetCG_Movimientos_imprtar_asientos_xml

    Public Shared Sub deserialize(ByVal archivo As String)
        ' A fresh dataset on each call, so loading a second file replaces the first instead of
        ' adding to it; IgnoreSchema keeps the typed dataset's own tables and reads only the
        ' elements that match them.
        dsASIENTOS = New DataSetCG_Movimientos_imprtar_asientos_xml
        dsASIENTOS.ReadXml(archivo, XmlReadMode.IgnoreSchema)
    End Sub

    ''' <summary>
    ''' One ERRORES row per fault: an entry without lines or outside the fiscal year, an unknown or non-imputable
    ''' account, an entry that does not balance.
    ''' </summary>
    Public Shared Sub ControlErrores()
        ' Cleared first, so running the check again does not repeat earlier messages.
        dsASIENTOS.ERRORES.Clear()
        Dim fecha_desde As Date = oCG_EJERCICIOS.SELECT_FECHA_DESDE
        Dim fecha_hasta As Date = oCG_EJERCICIOS.SELECT_FECHA_HASTA
        For Each asiento As DataSetCG_Movimientos_imprtar_asientos_xml.ASIENTOS1Row In dsASIENTOS.ASIENTOS1
            ' Reading through the indexer with ToString turns a missing NUMERO or DESCRIPCION into
            ' empty text, where the typed properties would throw on DBNull.
            Dim titulo As String = "Asiento " & asiento("NUMERO").ToString & " " & asiento("DESCRIPCION").ToString & ": "
            ' OrElse stops before asiento.FECHA is read when the date is null; both bounds are
            ' inclusive, so the first and last days of the fiscal year pass.
            If asiento.IsNull("FECHA") OrElse asiento.FECHA < fecha_desde OrElse asiento.FECHA > fecha_hasta Then
                AgregarError(titulo & "fecha fuera del ejercicio " & CG_EJERCICIO & ".")
            End If
            Dim debe As Decimal = 0
            Dim haber As Decimal = 0
            ' Lines are matched to the entry by NUMERO, for example with the filter "NUMERO = 7"
            ' for entry 7.
            Dim renglones() As DataRow = dsASIENTOS.IMPUTACIONES.Select("NUMERO = " & asiento.NUMERO)
            If renglones.Count = 0 Then
                AgregarError(titulo & "no tiene imputaciones.")
            End If
            For Each renglon As DataSetCG_Movimientos_imprtar_asientos_xml.IMPUTACIONESRow In renglones
                Dim codigo As String = renglon("CODIGO_CUENTA").ToString
                ' Because of the ElseIf, the imputable check only runs for codes that exist, so
                ' each line gives at most one account message.
                If Not oCG_TABLA_CUENTAS.EXISTE(codigo) Then
                    AgregarError(titulo & "cuenta " & codigo & " inexistente.")
                ElseIf Not oCG_TABLA_CUENTAS.SELECT_IMPUTABLE(oCG_TABLA_CUENTAS.REGISTRO(codigo)) Then
                    AgregarError(titulo & "cuenta " & codigo & " no imputable.")
                End If
                ' A null amount counts as zero in the totals, as GRABAR_ASIENTOS also stores it.
                If Not renglon.IsNull("IMPORTE_DEBE") Then debe += renglon.IMPORTE_DEBE
                If Not renglon.IsNull("IMPORTE_HABER") Then haber += renglon.IMPORTE_HABER
            Next
            ' Every fault is recorded and checking goes on, so one entry can produce several rows;
            ' debe 100 and haber 99.5 give "no balancea (debe 100.00, haber 99.50)".
            If debe <> haber Then
                AgregarError(titulo & "no balancea (debe " & Format(debe, "###,###,##0.00") & ", haber " & Format(haber, "###,###,##0.00") & ").")
            End If
        Next
    End Sub

    Private Shared Sub AgregarError(ByVal texto As String)
        Dim row As DataSetCG_Movimientos_imprtar_asientos_xml.ERRORESRow = dsASIENTOS.ERRORES.NewERRORESRow
        row.ERRORR = texto
        dsASIENTOS.ERRORES.AddERRORESRow(row)
    End Sub

    Public Shared Function CREATE_REPORT() As crCG_Listados_contabilidad_imputaciones
        Dim rep As New crCG_Listados_contabilidad_imputaciones
        rep.Database.Tables("ASIENTOS").SetDataSource(dsASIENTOS.ASIENTOS1)
        rep.Database.Tables("IMPUTACIONES").SetDataSource(dsASIENTOS.IMPUTACIONES)
        rep.VerifyDatabase()
        rep.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rep.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        Return rep
    End Function

    Public Shared Function CREATE_REPORT_ERRORES() As crCG_Listados_contabilidad_imputaciones_errores
        Dim rep As New crCG_Listados_contabilidad_imputaciones_errores
        rep.Database.Tables("ERRORES").SetDataSource(dsASIENTOS.ERRORES)
        rep.VerifyDatabase()
        rep.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rep.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        Return rep
    End Function

    ''' <summary>
    ''' Saves every entry in one transaction, in file order, each with MAX(NUMERO) + 1 of the fiscal year and its
    ''' lines renumbered from 1 in RENGLON order.
    ''' </summary>
    Public Shared Sub GRABAR_ASIENTOS()
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' All entries share this transaction; if any insert throws, Commit is never reached
            ' and disposing the connection rolls back every entry already written.
            Dim tr As SqlClient.SqlTransaction = cn.BeginTransaction
            For Each asiento As DataSetCG_Movimientos_imprtar_asientos_xml.ASIENTOS1Row In dsASIENTOS.ASIENTOS1
                Dim dsCG_ASIENTOS As New DataSetCG_ASIENTOS
                ' Lines are sorted by RENGLON and renumbered from 1, so file values 10, 20, 30 are
                ' stored as 1, 2, 3.
                Dim renglones() As DataRow = dsASIENTOS.IMPUTACIONES.Select("NUMERO = " & asiento.NUMERO, "RENGLON")
                For i As Integer = 0 To renglones.Count - 1
                    Dim renglon As DataSetCG_Movimientos_imprtar_asientos_xml.IMPUTACIONESRow = renglones(i)
                    Dim row As DataSetCG_ASIENTOS.CG_ASIENTOS_IMPUTACIONESRow = dsCG_ASIENTOS.CG_ASIENTOS_IMPUTACIONES.NewCG_ASIENTOS_IMPUTACIONESRow
                    row.RENGLON = i + 1
                    row.REGISTRO_CUENTA = oCG_TABLA_CUENTAS.REGISTRO(renglon.CODIGO_CUENTA)
                    row.IMPORTE_DEBE = If(renglon.IsNull("IMPORTE_DEBE"), 0D, renglon.IMPORTE_DEBE)
                    row.IMPORTE_HABER = If(renglon.IsNull("IMPORTE_HABER"), 0D, renglon.IMPORTE_HABER)
                    row.DESCRIPCION = renglon("DESCRIPCION").ToString
                    dsCG_ASIENTOS.CG_ASIENTOS_IMPUTACIONES.AddCG_ASIENTOS_IMPUTACIONESRow(row)
                Next

                Dim numero As Integer
                ' MAX is read again for each entry inside the same transaction, so it sees the
                ' entries just inserted and numbers them consecutively (a maximum of 41 gives 42,
                ' then 43). UPDLOCK with HOLDLOCK keeps the lock until commit, so a concurrent
                ' save waits instead of taking the same number.
                Using cm As New SqlClient.SqlCommand("SELECT MAX(NUMERO) FROM CG_ASIENTOS WITH (UPDLOCK, HOLDLOCK) WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO", tr.Connection, tr)
                    cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cm.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                    Dim maximo As Object = cm.ExecuteScalar
                    ' A fiscal year with no entries yet yields NULL, so numbering starts at 1.
                    numero = If(maximo Is Nothing OrElse maximo Is DBNull.Value, 1, CInt(maximo) + 1)
                End Using

                oCG_ASIENTOS.INSERT(tr, numero, asiento.FECHA, asiento.DESCRIPCION, mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.ArchivoXML, asiento.FECHA, dsCG_ASIENTOS)
            Next
            tr.Commit()
        End Using
    End Sub
End Class
