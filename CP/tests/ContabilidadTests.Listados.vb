Imports GalteMex

''' <summary>Ledger listings: the chart of accounts and the general ledger accounts (mayores).</summary>
Partial Public Class ContabilidadTests

    ''' <summary>
    ''' The chart of accounts is read from the screen grid, then written to a workbook through the
    ''' save dialog.
    ''' </summary>
    <Fact>
    Public Sub ListadoDeCuentasEnPantallaYEnExcel()
        IniciarEmpresa()
        Cuentas({"1", "ACTIVO", "1", ""}, {"11", "CAJA", "1", "1"})
        ' This full path is what the save-dialog step types, and what the workbook is read back
        ' from.
        Dim archivo As String = IO.Path.Combine(oConfiguracionPATHs.PATH_ACTUAL, "CUENTAS.XLSX")
        Dim pantalla As New List(Of String)
        Contabilidad(Sub(f)
                     End Sub,
                     Menu("CuentasToolStripMenuItem"),
                     Sub(f)
                         pantalla = Columna(Campo(Of DataGridView)(f, "dg"), "DESCRIPCION")
                         ' The Excel button opens the save dialog, which the next step answers
                         ' before the click returns.
                         Try
                             Clic(f, "ExcelToolStripButton")
                         Catch ex As ComponentModel.Win32Exception
                             ' The job ends opening the saved book (Process.Start), which needs a desktop opener.
                         End Try
                         Salir(f)
                     End Sub,
                     Sub(d)
                         IvaTests.Todos(d).OfType(Of ComboBox).First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = archivo
                         ' The button text is compared with its accelerator "&" removed, so both
                         ' an English and a Spanish label match.
                         IvaTests.Todos(d).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Save" OrElse b.Text.Replace("&", "") = "Guardar").PerformClick()
                     End Sub)
        Assert.Equal({"ACTIVO", "CAJA"}, pantalla)
        Using libro As New ClosedXML.Excel.XLWorkbook(archivo)
            Dim hoja = libro.Worksheet(1)
            ' Row 1 carries the company name from IniciarEmpresa.
            Assert.Equal("EMPRESA CG SA", hoja.Cell(1, 1).GetString)
            ' Rows 7 to 9 hold the header and the two accounts, in chart order.
            Assert.Equal({"CODIGO/DESCRIPCION", "1/ACTIVO", "11/CAJA"}, Enumerable.Range(7, 3).Select(Function(n) hoja.Cell(n, 1).GetString & "/" & hoja.Cell(n, 2).GetString))
            ' Row 10 is empty, so nothing follows the last account.
            Assert.True(hoja.Cell(10, 1).IsEmpty)
        End Using
    End Sub

    ''' <summary>
    ''' From 01/04/2026, account 12's March debit of 500 becomes its opening balance. The April
    ''' collection of 200 brings it down to 300.
    ''' </summary>
    <Fact>
    Public Sub MayoresEnPantallaDanSaldoInicialYAcumulado()
        IniciarEmpresa()
        Cuentas({"1", "ACTIVO", "1", ""}, {"11", "CAJA", "1", "1"}, {"12", "DEUDORES", "1", "1"}, {"4", "INGRESOS", "3", ""}, {"41", "VENTAS", "3", "4"})
        Asiento(1, #3/31/2026#, "VENTA", {"12", 500D, 0D}, {"41", 0D, 500D})
        Asiento(2, #4/30/2026#, "COBRO", {"11", 200D, 0D}, {"12", 0D, 200D})
        Dim cuentasListadas, movimientos, saldos As New List(Of String)
        Dim final As String = ""
        Contabilidad(Sub(f)
                     End Sub,
                     Menu("MayoresToolStripMenuItem"),
                     Sub(f)
                         Campo(Of Control)(f, "txtFecha_desde").Text = "01/04/2026"
                         ' Unchecking 41 leaves only 11 and 12 of the imputable accounts to list.
                         Campo(Of ListView)(f, "lv").Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = "41").Checked = False
                         Clic(f, "PantallaToolStripButton")
                         Salir(f)
                     End Sub,
                     Sub(f)
                         Dim dg1 As DataGridView = Campo(Of DataGridView)(f, "dg1")
                         cuentasListadas = Columna(dg1, "CODIGO")
                         ' Making row 1 (account 12) current fills dg2 with that account's
                         ' movements.
                         dg1.CurrentCell = dg1.Rows(1).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                         movimientos = Columna(Campo(Of DataGridView)(f, "dg2"), "DESCRIPCION")
                         saldos = Columna(Campo(Of DataGridView)(f, "dg2"), "SALDO_ACUMULADO")
                         ' The final debit and credit are 500 (the opening balance) and 200 (the
                         ' collection).
                         final = Campo(Of Control)(f, "txtSaldo_final_debe").Text & "/" & Campo(Of Control)(f, "txtSaldo_final_haber").Text
                         f.Close()
                     End Sub)
        Assert.Equal({"11", "12"}, cuentasListadas)
        Assert.Equal({"SALDO INICIAL", "COBRO"}, movimientos)
        ' Each saldo goes through CDec and "0", so the grid's own number format does not matter.
        Assert.Equal({"500", "300"}, saldos.Select(Function(s) CDec(s).ToString("0")))
        Assert.Equal("500,00/200,00", final)
    End Sub

End Class
