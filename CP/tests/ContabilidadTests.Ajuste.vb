Imports GalteMex

Partial Public Class ContabilidadTests

    ''' <summary>
    ''' Movimientos > Ajuste por inflación, direct method (C10): each month's net of the monetary accounts is
    ''' restated by the price index from its month to the closing one, against the RECPAM account.
    ''' </summary>
    <Fact>
    Public Sub AjustePorInflacionMetodoDirectoGrabaSuAsiento()
        ' IniciarEmpresa leaves a fresh company with fiscal year 2026. Cuentas then saves the
        ' accounts under that year, because it sets CG_EJERCICIO to 2026 itself.
        IniciarEmpresa()
        ' Each row is code, description, type byte and parent code. Cuentas saves the two
        ' children, 11 and 41, as imputable and their parents as not imputable.
        Cuentas({"1", "ACTIVO", "1", ""}, {"11", "CAJA", "1", "1"}, {"4", "RESULTADOS", "3", ""}, {"41", "RECPAM", "3", "4"})
        Transaccion(Sub(tr)
                        ' Capital is not monetary; the RECPAM account and the indexes as the ledger's forms save them.
                        oCG_TABLA_CUENTAS.INSERT(tr, "3", "CAPITAL", mCG_TIPOS.CG_TiposCuentaENUM.PatrimonioNeto, Integer.MinValue, True, mCG_TIPOS.CG_TiposValorCuentaENUM.Otros, False, Integer.MinValue)
                        ' The parameters row is inserted in the same transaction, before the
                        ' update that sets its RECPAM code to 41.
                        oCG_TABLA_PARAMETROS.INSERT(tr)
                        oCG_TABLA_PARAMETROS.UPDATE_CODIGO_RECPAM(tr, "41")
                        ' The indexes for January to March 2026 are 100, 110 and 125. March is the
                        ' closing period, so each month's net is carried to 125.
                        oCG_TABLA_INDICES_PRECIO.INSERT(tr, 2026, 1, 100D)
                        oCG_TABLA_INDICES_PRECIO.INSERT(tr, 2026, 2, 110D)
                        oCG_TABLA_INDICES_PRECIO.INSERT(tr, 2026, 3, 125D)
                    End Sub)
        ' Each line is account code, debit and credit. Cash nets 1000 in January and 400 in
        ' February. January's 1000 gains 1000 × 0,25 = 250, and February's 400 gains 400 × 15/110
        ' ≈ 54,55.
        Asiento(1, #1/15/2026#, "APORTE", {"11", 1000D, 0D}, {"3", 0D, 1000D})
        Asiento(2, #2/10/2026#, "APORTE", {"11", 400D, 0D}, {"3", 0D, 400D})
        Dim lineas As New List(Of String)
        ' The fiscal-year list needs nothing here. The later steps answer, in order, the menu item
        ' and the forms that open after it.
        Contabilidad(Sub(f)
                     End Sub,
                     Menu("MovimientosAjustePorInflaciónToolStripMenuItem"),
                     Sub(f)
                         Campo(Of Control)(f, "txtPeriodo_inicio").Text = "01/2026"
                         Campo(Of Control)(f, "txtPeriodo_cierre").Text = "03/2026"
                         Campo(Of RadioButton)(f, "optDirecto").Checked = True
                         Clic(f, "cmdCalcular")
                         Salir(f)
                     End Sub,
                     Sub(f)
                         ' The dg2 rows are bound to IMPUTACIONES rows, so code and amounts come
                         ' from the data rows rather than from the formatted cells.
                         For Each r As DataGridViewRow In Campo(Of DataGridView)(f, "dg2").Rows
                             Dim i As DataSetCG_Movimientos_automaticos_cierre.IMPUTACIONESRow = CType(r.DataBoundItem, DataRowView).Row
                             ' Joining a Decimal into a String uses the current culture. The
                             ' assertion expects that culture to give a decimal comma.
                             lineas.Add(i.CODIGO & " " & i.IMPORTE_DEBE & " " & i.IMPORTE_HABER)
                         Next
                         Clic(f, "cmdGrabar")
                     End Sub)
        ' 1000 x (125 / 100 - 1) + 400 x (125 / 110 - 1) = 304,55
        Assert.Equal({"11 304,55 0", "41 0 304,55"}, lineas)
        Assert.Contains("Los asientos han sido grabados.", Mensajes)
        ' There are three entries: the two contributions plus the adjustment entry saved by
        ' cmdGrabar.
        Assert.Equal(3, oCG_ASIENTOS.SELECT_COUNT())
        ' The join on company, fiscal year and account registro limits the sum to credits booked
        ' to code 41.
        Assert.Equal(304.55D, CDec(Escalar("SELECT SUM(I.IMPORTE_HABER) FROM CG_ASIENTOS_IMPUTACIONES I JOIN CG_TABLA_CUENTAS C ON C.REGISTRO_CUIT = I.REGISTRO_CUIT AND C.EJERCICIO = I.EJERCICIO AND C.REGISTRO = I.REGISTRO_CUENTA WHERE I.REGISTRO_CUIT = @REGISTRO_CUIT AND C.CODIGO = '41'")))
    End Sub

End Class
