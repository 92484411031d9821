Imports GalteMex

''' <summary>
''' Payroll listings over the class's shared data and its liquidation of 11/2026: the F931 file for teachers,
''' the SICORE file, categories to Microsoft Excel, the comparison of two liquidations, a template export to
''' Microsoft Excel, a user report printed and the monthly concept listing sent by mail (its SMTP settings, pointed at
''' the sink, stay). Each test leaves the shared data as it found it otherwise.
''' </summary>
Partial Public Class SueldosTests

    ''' <summary>The period 2026/mes liquidation 1 made the active one, as NuevoPeriodo does.</summary>
    Private Shared Sub PeriodoActivo(mes As Short)
        SJ_ANIO_ACTIVADO = 2026
        SJ_MES_ACTIVADO = mes
        SJ_LIQUIDACION_ACTIVADO = 1
        oConfiguracionLocalCUIT.SJ_ANIO = 2026
        oConfiguracionLocalCUIT.SJ_MES = mes
        oConfiguracionLocalCUIT.SJ_LIQUIDACION = 1
        oConfiguracionLocalCUIT.Grabar()
    End Sub

    ''' <summary>Listados > DDJJ - F931 v.42 - Docentes: Generar writes one line per employee (CUIL, name).</summary>
    <Fact>
    Public Sub SicossF931DocentesDelPeriodo()
        BorrarArchivos()
        Liquidado("ListadosF931Docenesv42ToolStripMenuItem2",
            Sub(f931)
                Elegir(f931, "GenerarToolStripButton1")
                Siguiente(f931, Nothing)
            End Sub,
            Sub(guardar) Aceptar(guardar))
        Dim sicoss() As String = Texto("SICOSS_2026_11")
        Assert.Equal(2, sicoss.Length)
        Assert.StartsWith("20201234566PEREZ JUAN", sicoss(0))
        Assert.StartsWith("27276543216GOMEZ ANA", sicoss(1))
        ' Legajo 2 hired after the period, with its egreso later still: no line for it.
        Try
            Ejecutar("UPDATE SJ_TABLA_LEGAJOS SET FECHA_INGRESO = @P0, FECHA_EGRESO = @P1 WHERE REGISTRO_CUIT = @C AND LEGAJO = 2", #12/1/2026#, #12/31/2026#)
            EnMenu("ListadosF931Docenesv42ToolStripMenuItem2", Sub(f931) Elegir(f931, "GenerarToolStripButton1"), AddressOf Aceptar)
            Assert.StartsWith("20201234566PEREZ JUAN", Texto("SICOSS_2026_11").Single)
        Finally
            Ejecutar("UPDATE SJ_TABLA_LEGAJOS SET FECHA_INGRESO = @P0, FECHA_EGRESO = NULL WHERE REGISTRO_CUIT = @C AND LEGAJO = 2", #3/1/2020#)
        End Try
    End Sub

    ''' <summary>
    ''' Listados > DDJJ - SICORE: with concept 2 an income-tax withholding (type 90), the active period's
    ''' withholdings are processed and exported to SICORE_202611, one record per employee (CUIL, amount).
    ''' </summary>
    <Fact>
    Public Sub SicoreDelPeriodo()
        Try
            SinRecibos()
            Ejecutar("UPDATE SJ_TABLA_CONCEPTOS SET TIPO_GANANCIAS = 90 WHERE CODIGO = 2")
            Liquidado("ListadosMovimientosSICOREToolStripMenuItem",
                Sub(sicore)
                    Elegir(sicore, "ProcesarToolStripButton")
                    Elegir(sicore, "ExportarToolStripButton")
                    Siguiente(sicore, Nothing)
                End Sub,
                Sub(guardar) Aceptar(guardar))
            Dim registros() As String = Texto("SICORE_202611")
            Assert.Equal(2, registros.Length)
            Assert.StartsWith("0730/11/2026", registros(0))
            Assert.Contains("20201234566", registros(0))
            Assert.Contains("20000.00", registros(0))
            Assert.Contains("27276543216", registros(1))
            Assert.Contains("45000.00", registros(1))
        Finally
            Ejecutar("UPDATE SJ_TABLA_CONCEPTOS SET TIPO_GANANCIAS = 0 WHERE CODIGO = 2")
            SinRecibos()
        End Try
    End Sub

    ''' <summary>
    ''' Listados > Archivos > Categorías > Microsoft Excel, not grouped and grouped by agreement: the category
    ''' under the headers, with its agreement.
    ''' </summary>
    <Fact>
    Public Sub CategoriasAMicrosoftExcel()
        ' The agreement's description is longer than a sheet name may be.
        Ejecutar("UPDATE SJ_TABLA_CONVENIOS SET DESCRIPCION = 'EMPLEADOS DE COMERCIO Y ACTIVIDADES AFINES' WHERE CODIGO = 130")
        Try
            For Each pestania In {0, 1}
                EnMenu("CategoríasToolStripMenuItem1",
                       Sub(categorias)
                           Buscar(Of TabControl)(categorias, "tc").SelectedIndex = pestania
                           Exportar(categorias, "ExportarExcelToolStripButton")
                       End Sub,
                       AddressOf Guardar)
            Next
        Finally
            Ejecutar("UPDATE SJ_TABLA_CONVENIOS SET DESCRIPCION = 'EMPLEADOS DE COMERCIO' WHERE CODIGO = 130")
        End Try
        Assert.Contains(Libro("CATEGORIAS."), Function(fila) fila.Contains("ADMINISTRATIVO A") AndAlso fila.Contains("EMPLEADOS DE COMERCIO"))
        Dim agrupado() As String = Libro("CATEGORIAS AGRUPADO POR CONVENIO")
        Assert.Contains("CONVENIO: 130 - EMPLEADOS DE COMERCIO Y ACTIVIDADES AFINES", agrupado)
        Assert.Contains(agrupado, Function(fila) fila.Contains("ADMINISTRATIVO A"))
    End Sub

    ''' <summary>
    ''' Listados > Comparación de períodos: the active liquidation (11/2026, legajos 1 and 2) against 10/2026, where
    ''' only legajo 1 was liquidated, with 35000 as its concept 2: legajo 2 is an alta, legajo 1 a change (neto and
    ''' concept 2).
    ''' </summary>
    <Fact>
    Public Sub ComparacionDeDosLiquidaciones()
        Dim altas, bajas, cambios, campos, conceptos As String()
        Try
            SinRecibos()
            ContabilidadTests.Transaccion(Sub(tr) oSJ_LIQUIDACIONES.INSERT(tr, 2026, 10, 1, "OCTUBRE", #10/31/2026#, "MENSUAL", "TODOS", #11/4/2026#, "", "", False, 0, #10/1/2026#, #10/31/2026#, #11/4/2026#))
            PeriodoActivo(10)
            ContabilidadTests.Transaccion(Sub(tr) oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.INSERT(tr, 2026, 10, 1, 1, 2, "ADICIONAL FIJO", 35000, ""))
            Liquidado(Nothing)
            ContabilidadTests.Transaccion(Sub(tr) oSJ_LIQUIDACIONES_RECIBOS.DELETE(tr, 2026, 10, 1, 2))
            PeriodoActivo(11)
            Liquidado("ComparaciónDePeríodosToolStripMenuItem",
                Sub(comparacion)
                    Buscar(Of MaskedTextBox)(comparacion, "txtPeriodo").Text = "10/2026-01"
                    Elegir(comparacion, "CompararToolStripButton")
                    altas = Grilla(comparacion, "dgPadronAltas")
                    bajas = Grilla(comparacion, "dgPadronBajas")
                    cambios = Grilla(comparacion, "dgPadronModificaciones1")
                    campos = Grilla(comparacion, "dgPadronModificaciones2")
                    conceptos = Grilla(comparacion, "dgConceptos_modificaciones1")
                    Siguiente(comparacion, Nothing)
                End Sub)
            Assert.Contains("Comparación concluída.", Mensajes)
            Assert.StartsWith("2|GOMEZ ANA|", altas.Single)
            Assert.Empty(bajas)
            Assert.StartsWith("1|PEREZ JUAN|", cambios.Single)
            Assert.Contains(campos, Function(c) c.StartsWith("NETO|"))
            Assert.StartsWith("2|ADICIONAL FIJO", conceptos.Single)
        Finally
            If oSJ_LIQUIDACIONES_RECIBOS.EXISTE(2026, 10, 1, 1) Then ContabilidadTests.Transaccion(Sub(tr) oSJ_LIQUIDACIONES_RECIBOS.DELETE(tr, 2026, 10, 1, 1))
            If oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.EXISTE(2026, 10, 1, 1, 2) Then oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.DELETE(2026, 10, 1, 1, 2)
            oSJ_LIQUIDACIONES.DELETE(2026, 10, 1)
            PeriodoActivo(11)
            SinRecibos()
        End Try
    End Sub

    ''' <summary>
    ''' Listados > Exportar a Microsoft Excel: a template with the fields LEGAJO and NOMBRE and the amounts of the concept
    ''' type OTRO (concept 2 made of that type meanwhile) is saved, and exported for the active liquidation, one row per employee. Mono leaves the MDI parent disabled after each dialog
    ''' (Me.Hide): it is enabled again before the next click.
    ''' </summary>
    <Fact>
    Public Sub PlantillaExportadaAMicrosoftExcel()
        Dim tipo As Object = Consultar("SELECT TIPO FROM SJ_TABLA_CONCEPTOS WHERE CODIGO = 2").Single()(0)
        Try
            Ejecutar("UPDATE SJ_TABLA_CONCEPTOS SET TIPO = @P0 WHERE CODIGO = 2", CByte(mSJ_TIPOS.SJ_TiposConceptoENUM.Otro))
            Liquidado("ListadosMovimientosExportarExcelToolStripMenuItem6",
                Sub(plantilla)
                    For Each item In {"AgregarCamposToolStripMenuItem", "AgregarTipoConceptoToolStripMenuItem", "GrabarToolStripMenuItem", "ExportarToolStripMenuItem"}
                        plantilla.MdiParent.Enabled = True
                        Exportar(plantilla, item)
                    Next
                    Siguiente(plantilla, Nothing)
                End Sub,
                Sub(campos)
                    Elegir(campos, "DatosLegajosToolStripButton")
                    Dim lv As ListView = Buscar(Of ListView)(campos, "lv")
                    lv.Items("LEGAJO").Checked = True
                    lv.Items("NOMBRE").Checked = True
                    Pulsar(campos, "cmdAceptar")
                End Sub,
                Sub(agregar)
                    Elegir(agregar, "txtTipo", CShort(mSJ_TIPOS.SJ_TiposConceptoENUM.Otro))
                    Buscar(Of CheckBox)(agregar, "chkMonto").Checked = True
                    Pulsar(agregar, "cmdAceptar")
                End Sub,
                Sub(nombre)
                    Escribir(nombre, "txtNombre", "LEGAJOS")
                    Pulsar(nombre, "cmdAceptar")
                End Sub,
                Sub(periodo) Pulsar(periodo, "cmdAceptar"),
                Sub(guardar) Aceptar(guardar))
            Assert.True(oSJ_TABLA_GLOBAL_PLANTILLAS_XLSX.EXISTE("LEGAJOS"))
            Assert.Equal({"LEGAJO|NOMBRE|2 - ADICIONAL FIJO - [MONTO]", "1|PEREZ JUAN|20000", "2|GOMEZ ANA|45000"}, Libro("LEGAJOS-202611-01").SkipWhile(Function(f) Not f.StartsWith("LEGAJO|")))
        Finally
            Ejecutar("UPDATE SJ_TABLA_CONCEPTOS SET TIPO = @P0 WHERE CODIGO = 2", tipo)
            oSJ_TABLA_GLOBAL_PLANTILLAS_XLSX.DELETE("LEGAJOS")
            SinRecibos()
        End Try
    End Sub

    ''' <summary>
    ''' Listados > Reportes del usuario: a report with one column (CON(1)) and a required parameter (AÑO, filled with
    ''' the active year) designed and saved, then printed on the printer the print dialog gives on a machine with
    ''' none: its page is an image in the user's documents. The parameter is listed as required ("*").
    ''' </summary>
    <Fact>
    Public Sub ReporteDelUsuarioImpreso()
        Dim requerido As String = ""
        Try
            Liquidado("DiseñarReportesDelUsuarioToolStripMenuItem",
                Sub(diseno)
                    Elegir(diseno, "NuevaColumnaToolStripButton")
                    Elegir(diseno, "PropiedadesToolStripButton")
                    Elegir(diseno, "GrabarRegistroToolStripButton")
                    Siguiente(diseno, "ImprimirReportesDelUsuarioToolStripMenuItem")
                End Sub,
                Sub(columna)
                    Escribir(columna, "txtLongitud", "12")
                    Escribir(columna, "txtTitulo1", "BASICO")
                    Escribir(columna, "txtFormula", "CON(1)")
                    Pulsar(columna, "cmdAceptar")
                End Sub,
                Sub(propiedades)
                    Pulsar(propiedades, "cmdAgregarParametro")
                    propiedades.Enabled = True
                    Pulsar(propiedades, "cmdAceptar")
                End Sub,
                Sub(parametro)
                    Buscar(Of ComboBox)(parametro, "txtCampo").SelectedItem = "AÑO"
                    Buscar(Of ComboBox)(parametro, "txtOperador").SelectedItem = "Igual"
                    Escribir(parametro, "txtLeyenda", "AÑO")
                    Buscar(Of CheckBox)(parametro, "chkObligatorio").Checked = True
                    Pulsar(parametro, "cmdAceptar")
                End Sub,
                Sub(nombre)
                    Escribir(nombre, "txtNombre", "BASICOS")
                    Pulsar(nombre, "cmdAceptar")
                End Sub,
                Sub(imprimir)
                    Buscar(Of ListView)(imprimir, "lv").Items(0).Selected = True
                    requerido = Buscar(Of ListView)(imprimir, "lvParametros").Items(0).Text
                    Elegir(imprimir, "ImprimirToolStripButton")
                    Siguiente(imprimir, Nothing)
                End Sub,
                Sub(impresora) Aceptar(impresora))
            Dim pagina As String = Archivo("IMPRESORA_")
            Using imagen As New Drawing.Bitmap(pagina)
                Assert.Equal(New Drawing.Size(827, 1169), imagen.Size)
                Assert.Contains(Enumerable.Range(0, 400), Function(y) Enumerable.Range(0, imagen.Width).Any(Function(x) imagen.GetPixel(x, y).R < 128))
            End Using
            IO.File.Delete(pagina)
            Assert.Equal("*", requerido)
        Finally
            oSJ_TABLA_PLANTILLAS_REPORTE.DELETE("BASICOS")
        End Try
    End Sub

    ''' <summary>
    ''' Listados > Listados por mes > Listado por concepto (concept 1) > Mail, with the SMTP sink set: not grouped and grouped by
    ''' planilla as PDF (each tab's report), and grouped by planilla as XLSX (the planilla's sheet); each mail holds both
    ''' employees' rows.
    ''' </summary>
    <Fact>
    Public Sub ListadoPorConceptoEnviadoPorMail()
        Liquidado(Nothing)
        oPARAMETROS.UPDATE_SMTP("ESTUDIO", "estudio@cp.test", "", "", "127.0.0.1", 2525, False)
        Dim destino As String = Guid.NewGuid().ToString("N").Substring(0, 8) & "@cp.test"
        ' One form a mail: Mono's save dialog keeps its window, which the dialog responder answers once.
        For Each envio In {(Pestania:=0, Formato:="PDF"), (Pestania:=1, Formato:="PDF"), (Pestania:=1, Formato:="XLSX")}
            EnMenu("ListadosMovimientosMensualesConceptosToolStripMenuItem",
                   Sub(f)
                       Escribir(f, "txtCodigo", "1")
                       Invocar(f, "txtCodigo_LostFocus")
                       Buscar(Of TabControl)(f, "tc").SelectedIndex = envio.Pestania
                       Elegir(f, "MailToolStripButton1")
                   End Sub,
                   Sub(mail)
                       Buscar(Of RadioButton)(mail, "RadioButton" & envio.Formato).Checked = True
                       Escribir(mail, "txtDestinos", envio.Pestania & envio.Formato & "." & destino)
                       Escribir(mail, "txtSubject", "LISTADO")
                       Escribir(mail, "txtBody", "ADJUNTO")
                       Pulsar(mail, "cmdEnviar")
                   End Sub,
                   Sub(guardar)
                       NombreDelDialogo(guardar).Text &= "." & envio.Formato
                       Aceptar(guardar)
                   End Sub)
            IO.File.Delete(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "LISTADO POR CONCEPTO 1 " & If(envio.Pestania = 0, "NO AGRUPADO", "AGRUPADO POR PLANILLA") & " PERIODO 2026-11." & envio.Formato))
            Assert.Equal({"Proceso concluido."}, Mensajes)
        Next
        For Each pestania In {"0", "1"}
            Dim pdf As String = Text.Encoding.GetEncoding(28591).GetString(Adjunto(pestania & "PDF." & destino))
            Assert.Contains(If(pestania = "0", "crListado_mensual_conceptos_no_agrupado", "crListado_mensual_conceptos_planilla"), pdf)
            Assert.Contains("(1 | 1 | 1 | 1 | 1 | 2 | GOMEZ ANA | 1 | SUELDO BASICO | 0 | 812000)", pdf)
            Assert.Contains("(1 | 1 | 1 | 1 | 1 | 1 | PEREZ JUAN | 1 | SUELDO BASICO | 0 | 812000)", pdf)
        Next
        Using xl As New ClosedXML.Excel.XLWorkbook(New IO.MemoryStream(Adjunto("1XLSX." & destino)))
            Dim filas = xl.Worksheet(1).RowsUsed.Select(Function(r) String.Join("|", r.CellsUsed.Select(Function(c) c.Value.ToString))).ToArray
            Assert.Contains("AGRUPADO POR PLANILLA", filas)
            Assert.Equal({"2|GOMEZ ANA|27276543216|ADMINISTRATIVO A|0|0|0|0|812000", "1|PEREZ JUAN|20201234566|ADMINISTRATIVO A|0|0|0|0|812000"}, filas.Skip(7))
        End Using
    End Sub

    ''' <summary>The attachment of the mail the SMTP sink (.run/correo of the checkout) received for the address, decoded.</summary>
    Private Shared Function Adjunto(destino As String) As Byte()
        Dim carpeta As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(SueldosTests).Assembly.Location), "..", "..", "..", "..", ".run", "correo")
        Dim correo As String = IO.Directory.GetFiles(carpeta, "*.eml").Select(Function(a) IO.File.ReadAllText(a)).Single(Function(t) t.Contains(destino))
        Dim parte As String = correo.Substring(correo.IndexOf("Content-Disposition: attachment", StringComparison.OrdinalIgnoreCase))
        parte = parte.Substring(parte.IndexOf(vbCrLf & vbCrLf) + 4)
        Return Convert.FromBase64String(parte.Substring(0, parte.IndexOf("--")))
    End Function

End Class
