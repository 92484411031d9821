' Imports a pair of fixed-width text files, one of purchase vouchers and one of VAT rate lines,
' into a shared typed dataset, validates them, and then writes the valid vouchers to the purchases
' tables. Leer loads the lookup tables, parses the vouchers file into REGINFO_CV_COMPRAS_CBTE,
' parses the rates file into REGINFO_CV_COMPRAS_ALICUOTAS linked by voucher key and RENGLON, and
' finally checks each voucher total against its parts. Problems that stop the import show a
' message and make Leer return False. Problems with a single voucher only mark that row through
' FLAG_ERROR, TIPO_ERROR and DESCRIPCION_ERROR and add to ERRORES_LEER. Grabar must run after
' Leer, because it relies on lookup tables and rate rows that Leer leaves in shared fields. It
' skips flagged rows and inserts the rest in one SQL Server transaction, building items per VAT
' rate or a single item depending on the active period's VAT condition.
Imports GalteMex
Imports GalteMex.LI_Module1
Imports GalteMex.mLI_TIPOS
Imports GalteMex.DataSetLI_COMPRAS_FACTURAS
Imports System.Data.SqlClient
Imports System.Data.DataRowExtensions

Public Class oHerramientasImportar_comprasRG3685


    Public Shared ULTIMO_ERROR As String
    ''' <summary>
    ''' Count of failed checks during Leer, incremented once per failed check. In the rates pass and
    ''' the final total check a voucher can be counted more than once. Grabar resets it to zero.
    ''' </summary>
    Public Shared ERRORES_LEER As Integer
    ''' <summary>
    ''' Number of vouchers for which Grabar's INSERT returned without throwing. It is reset at the
    ''' start of each Grabar call.
    ''' </summary>
    Public Shared GRABADOS As Integer

    ''' <summary>
    ''' Lookup tables filled at the start of Leer and reused by Grabar without reloading. Grabar
    ''' reads the concepts, voucher types, document types, VAT percent types, tax types and points
    ''' of sale from these fields, so they must have been loaded by a previous Leer.
    ''' </summary>
    Private Shared dTABLA_CONCEPTOS As DataTable
    Private Shared dTIPOS_COMPROBANTES As DataTable
    Private Shared dTABLA_PUNTOS_VENTA As DataTable
    Private Shared dTIPOS_DOCUMENTO As DataTable
    ''' <summary>
    ''' Purchase vouchers already stored for LI_ANIO_ACTIVADO. Both methods search them for the same
    ''' type, seller document and number pair.
    ''' </summary>
    Private Shared dCOMPROBANTES_ANIO As DataTable
    Private Shared dTIPOS_PORCENTAJE_IVA As DataTable
    Private Shared dTIPOS_IMPUESTOS As DataTable

    ''' <summary>
    ''' Working dataset shared by both methods. Leer clears and refills both of its tables. Grabar
    ''' takes its voucher rows from its parameter but always reads the rate rows from this shared
    ''' instance.
    ''' </summary>
    Public Shared dsREGINFO_COMPRAS_3685 As DataSetMovimientosREGINFO_COMPRAS_3685 = New DataSetMovimientosREGINFO_COMPRAS_3685

    ''' <summary>
    ''' Loaded once, when the class is first initialized, from oTABLA_CUIT for REGISTRO_CUIT.
    ''' </summary>
    Private Shared drowTABLA_CUITS As DataRow = oTABLA_CUIT.SELECT_ALL(REGISTRO_CUIT)

    ''' <summary>
    ''' Returns True when both files were read to the end, even if some vouchers were flagged; those
    ''' are reported through the rows and ERRORES_LEER. Returns False after showing a message for a
    ''' missing file, a vouchers file that cannot be opened, an unknown voucher type, a repeated
    ''' voucher key, or a rate line whose voucher was not read. Lines are cut at fixed character
    ''' positions, so a short or non-numeric line throws from Substring or Parse out of Leer.
    ''' </summary>
    Public Shared Function Leer(NombreCbtesCompras As String, NombreAlicuotasCompras As String) As Boolean

        ' Lookups are reloaded on every call, so each import compares against the current tables
        ' and the vouchers stored for the active year.
        dTABLA_PUNTOS_VENTA = oLI_TABLA_PUNTOS_VENTA.SELECT_ALL()
        ' The stored vouchers are limited to the active year. A voucher already saved under
        ' another year is not found by the duplicate check at the end of the vouchers loop.
        dCOMPROBANTES_ANIO = oLI_COMPRAS_FACTURAS.SELECT_ALL_ANIO(LI_ANIO_ACTIVADO)
        dTABLA_CONCEPTOS = oLI_TABLA_CONCEPTOS.SELECT_ALL()
        dTIPOS_COMPROBANTES = oLI_TIPOS_COMPROBANTE.SELECT_ALL()
        dTIPOS_DOCUMENTO = oLI_TIPOS_DOCUMENTO.SELECT_ALL()
        dTIPOS_PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_ALL()

        dTIPOS_IMPUESTOS = oLI_TIPOS_IMPUESTOS.SELECT_ALL()


        ' Both tables are cleared first so RENGLON numbering restarts at 1 and the key lookups
        ' below do not match rows left from a previous import.
        dsREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_CBTE.Clear()
        dsREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_ALICUOTAS.Clear()

        ' The counter is reset once here because every check below only increments it.
        ERRORES_LEER = 0

        ' Both files are checked before any line is parsed, so a missing rates file fails without
        ' reading any vouchers.
        If Not System.IO.File.Exists(NombreCbtesCompras) Then
            Melrilia_Logger.Module1.MostrarError("El archivo " + NombreCbtesCompras + " no fue hallado.", "HERRAMIENTAS > IMPORTACION REGIMEN 3685", "", Nothing)
            Return False
        End If

        If Not System.IO.File.Exists(NombreAlicuotasCompras) Then
            Melrilia_Logger.Module1.MostrarError("El archivo " + NombreAlicuotasCompras + " no fue hallado.", "HERRAMIENTAS > IMPORTACION REGIMEN 3685", "", Nothing)
            Return False
        End If
        Dim ioCSV_COMPROBANTES As System.IO.StreamReader
        Try
            ' The file is read as ASCII, so any byte above 127 decodes as a question mark and ends
            ' up that way in names and descriptions.
            ioCSV_COMPROBANTES = New System.IO.StreamReader(NombreCbtesCompras, System.Text.Encoding.ASCII)
        Catch ex As Exception
            Melrilia_Logger.Module1.MostrarExepcion("No se pudo llevar a cabo la importación.", "HERRAMIENTAS > IMPORTACION REGIMEN 3685", ex, "")
            Return False
        End Try

        ' This is a 1-based count of voucher lines read, used only to name the failing line in
        ' error messages.
        Dim nRegistro As Integer = 0

        Dim strLinea As String

        strLinea = ioCSV_COMPROBANTES.ReadLine()

        ' Each pass parses one fixed-width voucher line, adds it as a row, reads the next line and
        ' then runs the per-row checks. The loop ends when ReadLine returns Nothing at end of
        ' file.
        Do While Not strLinea Is Nothing

            nRegistro = nRegistro + 1

            ' Positions 0 to 7 hold year, month and day as 4, 2 and 2 digits, and DateSerial
            ' builds the voucher date from them.
            Dim dFecha As Date = DateSerial(Integer.Parse(strLinea.Substring(0, 4)), Integer.Parse(strLinea.Substring(4, 2)), Integer.Parse(strLinea.Substring(6, 2)))
            Dim iTipoCbte As Short = Short.Parse(strLinea.Substring(8, 3))
            Dim iPuntoVenta As Integer = Integer.Parse(strLinea.Substring(11, 5))
            ' The voucher number field is 20 characters wide but is parsed into Integer, so a
            ' value above 2147483647 throws OverflowException out of Leer.
            Dim iNroCbte As Integer = Integer.Parse(strLinea.Substring(16, 20))
            Dim sDespachoImportacion As String = strLinea.Substring(36, 16).Trim
            Dim iTipoDocVend As Short = Short.Parse(strLinea.Substring(52, 2))
            ' The seller's document field is 20 characters wide; Substring(9, 11) keeps only its
            ' last 11 characters, leading zeros included, as text.
            Dim sNumDocVend As String = strLinea.Substring(54, 20).Substring(9, 11)
            Dim sNomVend As String = strLinea.Substring(74, 30).Trim
            ' Amounts are 15-digit integers in cents: a field of 000000000012345 divided by 100
            ' gives 123.45. Every 15-wide amount below uses the same scale.
            Dim dTotOpe As Decimal = Decimal.Parse(strLinea.Substring(104, 15)) / 100
            Dim dNetoNoGra As Decimal = Decimal.Parse(strLinea.Substring(119, 15)) / 100
            Dim dOpExen As Decimal = Decimal.Parse(strLinea.Substring(134, 15)) / 100
            Dim dIvaPer As Decimal = Decimal.Parse(strLinea.Substring(149, 15)) / 100
            Dim dOtrosPer As Decimal = Decimal.Parse(strLinea.Substring(164, 15)) / 100
            Dim dPerIibBB As Decimal = Decimal.Parse(strLinea.Substring(179, 15)) / 100
            Dim dPerImpMun As Decimal = Decimal.Parse(strLinea.Substring(194, 15)) / 100
            Dim dImpImpIntImp As Decimal = Decimal.Parse(strLinea.Substring(209, 15)) / 100
            Dim sCodMon As String = strLinea.Substring(224, 3)
            ' The exchange rate carries six implied decimals: a field of 0001000000 divided by
            ' 1000000 gives 1.
            Dim dTipoCambio As Decimal = Decimal.Parse(strLinea.Substring(227, 10)) / 1000000
            ' This is a single character parsed into Byte, so the declared rate count is 0 to 9.
            Dim iCantAliIva As Byte = Byte.Parse(strLinea.Substring(237, 1))
            Dim sCodOpe As String = strLinea.Substring(238, 1).Trim
            Dim dOtroTrib As Decimal = Decimal.Parse(strLinea.Substring(239, 15)) / 100
            Dim dIvaComi As Decimal = Decimal.Parse(strLinea.Substring(254, 15)) / 100
            Dim sCuitEmisorCorredor As String = strLinea.Substring(269, 11).Trim
            Dim sDenCorredor As String = strLinea.Substring(280, 30).Trim
            Dim dICDC As Decimal = Decimal.Parse(strLinea.Substring(310, 15)) / 100

            dTABLA_PUNTOS_VENTA.Select("NUMERO = " + CStr(iPuntoVenta))

            ' Both lookups translate the file's TIPO_AFIP codes into rows of the internal type
            ' tables. The TIPO column of those rows is the internal code used later to compare
            ' with stored vouchers.
            Dim dTIPO_COMPROBANTE() As DataRow = dTIPOS_COMPROBANTES.Select("TIPO_AFIP = " + CStr(iTipoCbte))
            Dim dTIPO_DOCUMENTO() As DataRow = dTIPOS_DOCUMENTO.Select("TIPO_AFIP = " + CStr(iTipoDocVend))


            'Controles previos:
            '------------------

            If dTIPO_COMPROBANTE.Count = 0 Then
                ' An unknown voucher type stops the whole import: the reader is closed and False
                ' is returned, leaving the rows already added in the shared table.
                Melrilia_Logger.Module1.MostrarError("Error crítico en el registro Nº " & nRegistro & " del archivo de COMPRAS.TXT," + vbCrLf + "el tipo de comprobante no existe.", "HERRAMIENTAS > IMPORTAR COMPRA RG 3685", "", Nothing)
                ioCSV_COMPROBANTES.Close()
                Return False
            End If

            'chequear duplicado:
            If dsREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_CBTE.FindByTIPO_COMPROBANTEPUNTO_VENTANUMEROCODIGO_DOCUMENTONUMERO_DOCUMENTO(iTipoCbte, iPuntoVenta, iNroCbte, iTipoDocVend, sNumDocVend) Is Nothing = False Then
                ' Duplicates are detected through the table's key of type, point of sale, number,
                ' document code and document number. A second line matching a row already added
                ' aborts the import instead of flagging it.
                Melrilia_Logger.Module1.MostrarError("Error crítico en el registro Nº " & nRegistro & " del archivo de ALICUOTAS (COMPRAS)," + vbCrLf + _
                "está duplicado," & vbCrLf & _
                    "comprobante Nº " + dTIPO_COMPROBANTE(0)("DESCRIPCION_CORTA").ToString() + " - " + Format(iPuntoVenta, "00000") + " - " + Format(iNroCbte, "00000000"), _
                      "HERRAMIENTAS > IMPORTAR COMPRAS RG 3685", "", Nothing)
                ioCSV_COMPROBANTES.Close()
                Return False
            End If

            ' Searches the active year's stored purchases for the same internal voucher type,
            ' internal document type, seller number, point of sale (NUMERO1) and voucher number
            ' (NUMERO2). It indexes row (0) of the document lookup, so the file's document code
            ' must exist in the document types table.
            Dim dCBTES_AFILIACION() As DataRow = dCOMPROBANTES_ANIO.Select("TIPO_COMPROBANTE = " & dTIPO_COMPROBANTE(0)("TIPO").ToString() & " AND TIPO_DOCUMENTO = " & dTIPO_DOCUMENTO(0)("TIPO").ToString() & " AND NUMERO_DOCUMENTO = '" + sNumDocVend + "' AND NUMERO1 = " & iPuntoVenta & " AND NUMERO2 = " & iNroCbte)


            ' The row is built detached and added only after every field is set, so its key
            ' columns are complete when the typed table receives it.
            Dim drowREGINFO_CV_COMPRAS_CBTE As DataSetMovimientosREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_CBTERow = dsREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_CBTE.NewREGINFO_CV_COMPRAS_CBTERow()

            ' RENGLON numbers vouchers 1, 2, 3 in file order. Rate rows later copy it to point
            ' back at their voucher.
            drowREGINFO_CV_COMPRAS_CBTE.RENGLON = dsREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_CBTE.Count + 1
            '1-Campo 1         Fecha de comprobante
            drowREGINFO_CV_COMPRAS_CBTE.FECHA = dFecha
            '2-Campo 2     Tipo de comprobante 
            drowREGINFO_CV_COMPRAS_CBTE.TIPO_COMPROBANTE = iTipoCbte
            '3-Campo 3     Punto de venta 
            drowREGINFO_CV_COMPRAS_CBTE.PUNTO_VENTA = iPuntoVenta
            '4-Campo 4     Número de comprobante
            drowREGINFO_CV_COMPRAS_CBTE.NUMERO = iNroCbte
            '5-Campo 5     Despacho de importación  
            drowREGINFO_CV_COMPRAS_CBTE.DESPACHO_IMPORTACION = sDespachoImportacion
            '6-Campo 6     Código de documento del vendedor 
            drowREGINFO_CV_COMPRAS_CBTE.CODIGO_DOCUMENTO = iTipoDocVend
            '7-Campo 7     Número de identificación del vendedor
            drowREGINFO_CV_COMPRAS_CBTE.NUMERO_DOCUMENTO = CLng(sNumDocVend).ToString
            '8-Campo 8     Apellido y nombre del vendedor 
            drowREGINFO_CV_COMPRAS_CBTE.NOMBRE = sNomVend
            '9-Campo 9     Importe total de la operación 
            drowREGINFO_CV_COMPRAS_CBTE.IMPORTE_TOTAL = dTotOpe
            '10-Campo 10   Importe de conceptos que no integran el precio neto gravado:
            '(Es el total del otro sistema en operaciones grabadas y exentas)
            '(En nuestro sistema el campo es NO_GRAVADO)
            drowREGINFO_CV_COMPRAS_CBTE.IMPORTE_CONCEPTOS_NO_GRAVADOS = dNetoNoGra
            '11-Campo 11   Importe de operaciones exentas 
            drowREGINFO_CV_COMPRAS_CBTE.IMPORTE_EXENTO = dOpExen
            '12-Campo 12   Importe de percepciones o pagos a cuenta de IVA 
            drowREGINFO_CV_COMPRAS_CBTE.PERCEPCION_IVA = dIvaPer
            '13-Campo 13   Importe de percepciones o pagos a cuenta de otros impuestos nacionales 
            drowREGINFO_CV_COMPRAS_CBTE.PERCEPCION_IMPUESTO_NACIONAL = dOtrosPer
            '14-Campo 14   Importe de percepciones de ingresos brutos 
            drowREGINFO_CV_COMPRAS_CBTE.PERCEPCION_INGRESOS_BRUTOS = dPerIibBB
            '15-Campo 15   Importe de percepciones de impuestos municipales 
            drowREGINFO_CV_COMPRAS_CBTE.PERCEPCION_IMPUESTO_MUNICIPAL = dPerImpMun
            '16-Campo 16   Importe de impuestos internos 
            drowREGINFO_CV_COMPRAS_CBTE.IMPUESTOS_INTERNOS = dImpImpIntImp
            '17-Campo 17   Código de moneda 
            drowREGINFO_CV_COMPRAS_CBTE.CODIGO_MONEDA = sCodMon
            '18-Campo 18   Tipo de cambio 
            drowREGINFO_CV_COMPRAS_CBTE.TIPO_CAMBIO = dTipoCambio
            '19-Campo 19   Cantidad de alícuotas de IVA 
            drowREGINFO_CV_COMPRAS_CBTE.CANTIDAD_ALICUITAS_IVA = iCantAliIva
            '20-Campo 20   Código de operación
            drowREGINFO_CV_COMPRAS_CBTE.CODIGO_OPERACION = sCodOpe
            '21-Campo 21   Otros tributos 
            drowREGINFO_CV_COMPRAS_CBTE.OTROS_TRIBUTOS = dIvaComi
            '22-Campo 22   CUIT emisor/corredor
            drowREGINFO_CV_COMPRAS_CBTE.CUIT_EMISIOR_CORREDOR = sCuitEmisorCorredor
            '23-Campo 23  Denominación del emisor/corredor 
            drowREGINFO_CV_COMPRAS_CBTE.DENOMINACION_EMISIOR_CORREDOR = sDenCorredor
            '24-Campo 24 IVA comisión 
            drowREGINFO_CV_COMPRAS_CBTE.IMPORTE_IVA_COMISION = dICDC

            ' The row is added before the checks below so the rates pass and the final total check
            ' can find it, even when it ends up flagged.
            dsREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_CBTE.AddREGINFO_CV_COMPRAS_CBTERow(drowREGINFO_CV_COMPRAS_CBTE)

            ' The next line is read here, ahead of the checks, so the Do While condition sees it.
            ' The checks after this point only touch the row already added.
            strLinea = ioCSV_COMPROBANTES.ReadLine()

            ' Compares year-month strings: a voucher dated in month 07 checked against an active
            ' month of 06 in the same year gives YYYY07 > YYYY06 and is flagged. Vouchers in the
            ' active month or earlier pass.
            If Format(dFecha.Year, "0000") + Format(dFecha.Month, "00") > Format(LI_ANIO_ACTIVADO, "0000") + Format(LI_MES_ACTIVADO, "00") Then
                drowREGINFO_CV_COMPRAS_CBTE.DESCRIPCION_ERROR = "La fecha del comprobantes no puede ser mayor que el período activo " + LI_PERIODO_ACTIVO()
                drowREGINFO_CV_COMPRAS_CBTE.FLAG_ERROR = True
                drowREGINFO_CV_COMPRAS_CBTE.TIPO_ERROR = 2
                ERRORES_LEER = ERRORES_LEER + 1
            End If

            If Not drowREGINFO_CV_COMPRAS_CBTE.FLAG_ERROR AndAlso dTIPO_COMPROBANTE.Count = 0 Then
                drowREGINFO_CV_COMPRAS_CBTE.DESCRIPCION_ERROR = "El código asociado al comprobante no está soportado en esta versión de CP. Solicite soporte técnico de Melrilia Software."
                drowREGINFO_CV_COMPRAS_CBTE.FLAG_ERROR = True
                drowREGINFO_CV_COMPRAS_CBTE.TIPO_ERROR = 4
                ERRORES_LEER = ERRORES_LEER + 1
            End If

            ' These later checks run only while the row is still unflagged. That way
            ' DESCRIPCION_ERROR keeps the first problem found and this loop counts each voucher at
            ' most once in ERRORES_LEER.
            If Not drowREGINFO_CV_COMPRAS_CBTE.FLAG_ERROR AndAlso dCBTES_AFILIACION.Count <> 0 Then
                drowREGINFO_CV_COMPRAS_CBTE.DESCRIPCION_ERROR = "Registro existente en el sistema."
                drowREGINFO_CV_COMPRAS_CBTE.FLAG_ERROR = True
                drowREGINFO_CV_COMPRAS_CBTE.TIPO_ERROR = 5
                ERRORES_LEER = ERRORES_LEER + 1
            End If


            ' The letter is copied from the voucher type row only for rows still valid; flagged
            ' rows get an empty letter.
            If Not drowREGINFO_CV_COMPRAS_CBTE.FLAG_ERROR Then
                drowREGINFO_CV_COMPRAS_CBTE.LETRA = dTIPO_COMPROBANTE(0)("LETRA").ToString
            Else
                drowREGINFO_CV_COMPRAS_CBTE.LETRA = ""
            End If


            ' Only internal document type 1 is checked against the persons table, and type 99 is
            ' excluded outright. CLng drops leading zeros, so 00012345678 is searched as 12345678,
            ' the same form stored in NUMERO_DOCUMENTO.
            If Not drowREGINFO_CV_COMPRAS_CBTE.FLAG_ERROR AndAlso CShort(dTIPO_DOCUMENTO(0)("TIPO")) <> 99 Then
                If CShort(dTIPO_DOCUMENTO(0)("TIPO")) = 1 Then
                    If oLI_TABLA_PERSONAS.EXISTE(CType(CShort(dTIPO_DOCUMENTO(0)("TIPO")), LI_TiposDocumentoENUM), CLng(sNumDocVend).ToString) = False Then
                        drowREGINFO_CV_COMPRAS_CBTE.DESCRIPCION_ERROR = "Vendedor inexistente en la tabla de Personas, no pudo establecerse la condición en IVA."
                        drowREGINFO_CV_COMPRAS_CBTE.FLAG_ERROR = True
                        drowREGINFO_CV_COMPRAS_CBTE.TIPO_ERROR = 1
                        ERRORES_LEER = ERRORES_LEER + 1
                    End If
                End If
            End If

        Loop

        ' The vouchers reader is closed before the rates file is opened. Every rate line needs its
        ' voucher already present in the table.
        ioCSV_COMPROBANTES.Close()

        Dim ioCSV_ALICUOTAS_COMPRAS As System.IO.StreamReader

        Dim nRegistro_ALICUOTAS As Integer = 0

        ' Opening this reader is not inside a Try, so an error here propagates out of Leer instead
        ' of returning False.
        ioCSV_ALICUOTAS_COMPRAS = New System.IO.StreamReader(NombreAlicuotasCompras, System.Text.Encoding.ASCII)

        strLinea = ioCSV_ALICUOTAS_COMPRAS.ReadLine()

        ' Each pass parses one fixed-width rate line, validates it against its voucher and adds it
        ' to REGINFO_CV_COMPRAS_ALICUOTAS.
        Do While Not strLinea Is Nothing

            nRegistro_ALICUOTAS = nRegistro_ALICUOTAS + 1

            Dim iTipoComprobante As Short = Short.Parse(strLinea.Substring(0, 3))
            Dim sPuntoVenta As Integer = Integer.Parse(strLinea.Substring(3, 5))
            Dim sNumComprobante As Integer = Integer.Parse(strLinea.Substring(8, 20))
            Dim iTipoDoc As Short = Short.Parse(strLinea.Substring(28, 2))
            ' This is the same 20-wide document field as in the vouchers file, and only its last
            ' 11 characters are kept.
            Dim sNumDoc As String = strLinea.Substring(30, 20).Substring(9, 11)
            ' Net and tax are in cents, like the voucher amounts. The rate code is read from 4
            ' characters into Byte, so a value above 255 throws.
            Dim dImpNeto As Decimal = Decimal.Parse(strLinea.Substring(50, 15)) / 100
            Dim iAliIva As Byte = Byte.Parse(strLinea.Substring(65, 4))
            Dim dImpIva As Decimal = Decimal.Parse(strLinea.Substring(69, 15)) / 100


            ' Finds the voucher by its full key. The document number is converted through CLng so
            ' it matches the zero-stripped form stored on the voucher row.
            Dim drowREGINFO_CV_COMPRAS_CBTE As DataSetMovimientosREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_CBTERow = dsREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_CBTE.FindByTIPO_COMPROBANTEPUNTO_VENTANUMEROCODIGO_DOCUMENTONUMERO_DOCUMENTO(iTipoComprobante, sPuntoVenta, sNumComprobante, iTipoDoc, CLng(sNumDoc).ToString)

            'Verificamos la existencia del punto de venta en el comprobante.
            dTABLA_PUNTOS_VENTA.Select("NUMERO = " + CStr(sPuntoVenta))

            Dim dTIPO_COMPROBANTE() As DataRow = dTIPOS_COMPROBANTES.Select("TIPO_AFIP = " + CStr(iTipoComprobante))
            ' Maps the file's rate code to the internal percent row, whose PORCENTAJE drives the
            ' calculation check below.
            Dim dTIPO_ALICUOTA_IVA() As DataRow = dTIPOS_PORCENTAJE_IVA.Select("TIPO_AFIP = " + CStr(iAliIva))

            'Controles previos:
            '------------------
            If drowREGINFO_CV_COMPRAS_CBTE Is Nothing Then
                ' A rate line whose voucher was not read aborts the import. The message resolves
                ' the short type description through oLI_TIPOS_COMPROBANTE from the file's type
                ' code.
                Melrilia_Logger.Module1.MostrarError("Error crítico en el registro Nº " & nRegistro_ALICUOTAS & " del archivo de ALICUOTAS (COMPRAS)," + vbCrLf + _
                                            " referencia a comprobante inexistente," + vbCrLf + _
                                            "comprobante Nº " + oLI_TIPOS_COMPROBANTE.SELECT_DESCRIPCION_CORTA(oLI_TIPOS_COMPROBANTE.SELECT_TIPO(iTipoComprobante)) + " - " + Format(sPuntoVenta, "00000") + "-" + Format(sNumComprobante, "00000000") + " del proveedor CUIT " + sNumDoc, "HERRAMIENTAS > IMPORTAR COMPRAS RG 3685", "", Nothing)
                ioCSV_ALICUOTAS_COMPRAS.Close()
                Return False
            End If

            ' A repeated voucher key with the same rate code flags the voucher rather than
            ' stopping. These checks are not guarded by FLAG_ERROR, so a later failure replaces
            ' the description and each failure adds to ERRORES_LEER.
            If dsREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_ALICUOTAS.FindByTIPO_COMPROBANTEPUNTO_VENTANUMERO_COMPROBANTECODIGO_DOCUMENTO_VENDEDORNUMERO_DOCUMENTO_VENDEDORCODIGO_ALICUOTA_IVA(iTipoComprobante, sPuntoVenta, sNumComprobante, iTipoDoc, sNumDoc, iAliIva) Is Nothing = False Then
                drowREGINFO_CV_COMPRAS_CBTE.DESCRIPCION_ERROR = "Alícuota duplicada."
                drowREGINFO_CV_COMPRAS_CBTE.FLAG_ERROR = True
                drowREGINFO_CV_COMPRAS_CBTE.TIPO_ERROR = 1
                ERRORES_LEER = ERRORES_LEER + 1
            End If

            ' A rate code missing from the percent types table flags the voucher.
            If dTIPO_ALICUOTA_IVA.Count = 0 Then
                drowREGINFO_CV_COMPRAS_CBTE.DESCRIPCION_ERROR = "Código de alícuota no reconocido."
                drowREGINFO_CV_COMPRAS_CBTE.FLAG_ERROR = True
                drowREGINFO_CV_COMPRAS_CBTE.TIPO_ERROR = 1
                ERRORES_LEER = ERRORES_LEER + 1
            End If

            'Control de cálculo.
            Dim dPORC_IVA As Decimal = dTIPO_ALICUOTA_IVA(0)("PORCENTAJE")
            ' The tax is recomputed as net times percentage over 100, and a gap of a full cent or
            ' more flags the voucher, since Fix drops fractions of a cent. With net 100.05 at 10%,
            ' 10.005 against a declared 10.01 differs by 0.005, which gives 0.5 and passes.
            ' Against 10.02 the difference is 0.015, which gives 1.5 and fails.
            If Fix(Math.Abs(dImpNeto * dPORC_IVA / 100 - dImpIva) * 100) > 0 Then
                ' The shown difference is signed: it is positive when the declared tax is lower
                ' than the computed one.
                drowREGINFO_CV_COMPRAS_CBTE.DESCRIPCION_ERROR = "Falló el control del impuesto calculado, diferencia de " + Format(dImpNeto * dPORC_IVA / 100 - dImpIva, "0.00#######")
                drowREGINFO_CV_COMPRAS_CBTE.FLAG_ERROR = True
                drowREGINFO_CV_COMPRAS_CBTE.TIPO_ERROR = 1
                ERRORES_LEER = ERRORES_LEER + 1
            End If

            'FOR EACH REGISTRO
            Dim drowREGINFO_CV_COMPRAS_ALICUOTAS As DataSetMovimientosREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_ALICUOTASRow = dsREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_ALICUOTAS.NewREGINFO_CV_COMPRAS_ALICUOTASRow()

            ' The rate row keeps the file's own codes plus the voucher's RENGLON, so it can be
            ' joined back either by key fields or by line number.
            drowREGINFO_CV_COMPRAS_ALICUOTAS.TIPO_COMPROBANTE = iTipoComprobante
            drowREGINFO_CV_COMPRAS_ALICUOTAS.PUNTO_VENTA = sPuntoVenta
            drowREGINFO_CV_COMPRAS_ALICUOTAS.NUMERO_COMPROBANTE = sNumComprobante
            drowREGINFO_CV_COMPRAS_ALICUOTAS.CODIGO_DOCUMENTO_VENDEDOR = iTipoDoc
            ' The document number is stored as read, leading zeros included, while the voucher row
            ' stores it through CLng.
            drowREGINFO_CV_COMPRAS_ALICUOTAS.NUMERO_DOCUMENTO_VENDEDOR = sNumDoc.ToString.Trim
            drowREGINFO_CV_COMPRAS_ALICUOTAS.IMPORTE_NETO_GRAVADO = dImpNeto
            drowREGINFO_CV_COMPRAS_ALICUOTAS.CODIGO_ALICUOTA_IVA = iAliIva
            drowREGINFO_CV_COMPRAS_ALICUOTAS.IMPUESTO_LIQUIDADO = dImpIva
            drowREGINFO_CV_COMPRAS_ALICUOTAS.RENGLON = drowREGINFO_CV_COMPRAS_CBTE.RENGLON

            ' The rate row is added even when the voucher was flagged above.
            dsREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_ALICUOTAS.AddREGINFO_CV_COMPRAS_ALICUOTASRow(drowREGINFO_CV_COMPRAS_ALICUOTAS)

            strLinea = ioCSV_ALICUOTAS_COMPRAS.ReadLine()

        Loop

        ioCSV_ALICUOTAS_COMPRAS.Close()

        ' This final pass starts once every rate line is attached. It compares each voucher's
        ' declared total with the sum of its rates and other amounts.
        For Each drowREGINFO_CV_COMPRAS_CBTE As DataSetMovimientosREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_CBTERow In dsREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_CBTE

            ' Sums every amount that is not a rate line: no gravado, exento, the four perception
            ' fields, internal taxes and OTROS_TRIBUTOS.
            Dim dImpTOT As Decimal = drowREGINFO_CV_COMPRAS_CBTE.IMPORTE_CONCEPTOS_NO_GRAVADOS + drowREGINFO_CV_COMPRAS_CBTE.IMPORTE_EXENTO + drowREGINFO_CV_COMPRAS_CBTE.PERCEPCION_IVA + drowREGINFO_CV_COMPRAS_CBTE.PERCEPCION_IMPUESTO_NACIONAL + drowREGINFO_CV_COMPRAS_CBTE.PERCEPCION_INGRESOS_BRUTOS + drowREGINFO_CV_COMPRAS_CBTE.PERCEPCION_IMPUESTO_MUNICIPAL + drowREGINFO_CV_COMPRAS_CBTE.IMPUESTOS_INTERNOS + drowREGINFO_CV_COMPRAS_CBTE.OTROS_TRIBUTOS
            Dim dImpIvaTotal As Decimal = 0
            Dim dimpGrav As Decimal = 0

            ' Rates are matched by type, point of sale and number only, without the seller
            ' document.
            Dim drowREGINFO_CV_COMPRAS_ALI() As DataSetMovimientosREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_ALICUOTASRow = dsREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_ALICUOTAS.Select("TIPO_COMPROBANTE = " & CStr(drowREGINFO_CV_COMPRAS_CBTE.TIPO_COMPROBANTE) & " AND PUNTO_VENTA = " & drowREGINFO_CV_COMPRAS_CBTE.PUNTO_VENTA & " AND NUMERO_COMPROBANTE = " & drowREGINFO_CV_COMPRAS_CBTE.NUMERO)

            ' Vouchers with no rate lines skip the total check entirely.
            If drowREGINFO_CV_COMPRAS_ALI.Count > 0 Then
                For Each alufila As DataSetMovimientosREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_ALICUOTASRow In drowREGINFO_CV_COMPRAS_ALI
                    dimpGrav += alufila.IMPORTE_NETO_GRAVADO
                    dImpIvaTotal += alufila.IMPUESTO_LIQUIDADO
                Next
                'Chequeo normal
                If Math.Abs(drowREGINFO_CV_COMPRAS_CBTE.IMPORTE_TOTAL - (dimpGrav + dImpIvaTotal + dImpTOT)) > 0.99 Then
                    ' A difference above 0.99 flags the voucher. A total of 1210.00 with 1000.00
                    ' gravado, 210.00 IVA and nothing else differs by 0 and passes, while 1211.50
                    ' differs by 1.50 and fails. This check runs whatever earlier flags say, so it
                    ' can overwrite an earlier message and count the voucher again.
                    drowREGINFO_CV_COMPRAS_CBTE.DESCRIPCION_ERROR = "No pasa la validación del importe TOTAL del comprobante con importe IMPORTE GRAVADO + IMPORTE IVA + CONCEPTOS NO GRAVADOS."
                    drowREGINFO_CV_COMPRAS_CBTE.FLAG_ERROR = True
                    drowREGINFO_CV_COMPRAS_CBTE.TIPO_ERROR = 6
                    ERRORES_LEER = ERRORES_LEER + 1
                End If
            End If

        Next

        ' True means both files were fully processed. Callers read flagged vouchers from the rows
        ' and ERRORES_LEER.
        Return True

    End Function


    ''' <summary>
    ''' Writes every unflagged voucher of the given dataset to the purchases tables under the given
    ''' period, general concept code and IIBB jurisdiction. The batch commits only if every insert
    ''' succeeds. The first exception shows a message, flags that row, rolls back all inserts of
    ''' this call and throws a new exception.
    ''' </summary>
    Public Shared Sub Grabar(dsREGINFO_CV_COMPRAS_CBTE As DataSetMovimientosREGINFO_COMPRAS_3685, periodo_anio As Short, periodo_mes As Short, codigo_concepto_general As String, codigo_jurisdiccion As Short)

        ' Both counters restart so that GRABADOS reflects only this call.
        ERRORES_LEER = 0
        GRABADOS = 0


        ' The branch depends on the VAT condition of the active period, not on periodo_anio and
        ' periodo_mes. A ResponsableInscripto period builds one item per rate line. Any other
        ' condition saves the whole total as one item without VAT.
        If oLI_PERIODOS.SELECT_TIPO_CONDICION_IVA(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) = LI_TiposCondicionIVAENUM.ResponsableInscripto Then

            ' One connection and one transaction cover all vouchers. The Using block disposes the
            ' connection after Commit, or when the rethrown exception leaves it.
            Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cnx.Open()

                Dim tr As SqlTransaction = cnx.BeginTransaction

                ' Vouchers are walked by index so that i + 1 can name the failing row in the
                ' message.
                For i As Integer = 0 To dsREGINFO_CV_COMPRAS_CBTE.REGINFO_CV_COMPRAS_CBTE.Rows.Count - 1

                    Dim drowREGINFO_CV_COMPRAS_CBTE As DataSetMovimientosREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_CBTERow = dsREGINFO_CV_COMPRAS_CBTE.REGINFO_CV_COMPRAS_CBTE(i)

                    ' Rate rows come from the shared dsREGINFO_COMPRAS_3685, not from the
                    ' parameter, and are matched by type, point of sale and number.
                    Dim dREGINFO_CV_COMPRAS_ALICUOTAS As DataRow() = dsREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_ALICUOTAS.Select("TIPO_COMPROBANTE = " & CStr(drowREGINFO_CV_COMPRAS_CBTE.TIPO_COMPROBANTE) & " AND PUNTO_VENTA = " & drowREGINFO_CV_COMPRAS_CBTE.PUNTO_VENTA & " AND NUMERO_COMPROBANTE = " & drowREGINFO_CV_COMPRAS_CBTE.NUMERO)
                    ' Tiene errores no lo incluye en lo que va a grabar. 
                    If drowREGINFO_CV_COMPRAS_CBTE.FLAG_ERROR = True Then
                        ' Flagged rows get no INSERT and are not counted in GRABADOS.
                        Continue For
                    End If

                    ' Everything that can fail for one voucher is inside this Try, so any failure
                    ' rolls back the whole batch.
                    Try


                        'FECHA.
                        Dim dFECHA As Date = drowREGINFO_CV_COMPRAS_CBTE.FECHA

                        ' SELECT_TIPO converts the file's type code into the internal enum. Letter
                        ' and sign are then looked up from that internal type.
                        Dim iTIPO_COMPROBANTE As LI_TiposComprobanteVentaENUM = oLI_TIPOS_COMPROBANTE.SELECT_TIPO(drowREGINFO_CV_COMPRAS_CBTE.TIPO_COMPROBANTE)
                        Dim sLETRA As String = oLI_TIPOS_COMPROBANTE.SELECT_LETRA(oLI_TIPOS_COMPROBANTE.SELECT_TIPO(drowREGINFO_CV_COMPRAS_CBTE.TIPO_COMPROBANTE))
                        Dim iSIGNO As Integer = oLI_TIPOS_COMPROBANTE.SELECT_SIGNO(oLI_TIPOS_COMPROBANTE.SELECT_TIPO(drowREGINFO_CV_COMPRAS_CBTE.TIPO_COMPROBANTE))

                        Dim iPUNTO_VENTA As Integer = drowREGINFO_CV_COMPRAS_CBTE.PUNTO_VENTA
                        Dim iNUMERO_COMPROBANTE As Integer = drowREGINFO_CV_COMPRAS_CBTE.NUMERO

                        ' The document code is converted to the internal document enum, which
                        ' decides below how the seller's number, name and VAT condition are set.
                        Dim iTIPO_DOCUMENTO As LI_TiposDocumentoENUM = oLI_TIPOS_DOCUMENTO.SELECT_TIPO(drowREGINFO_CV_COMPRAS_CBTE.CODIGO_DOCUMENTO)
                        Dim iNUMERO_DOCUMENTO As String
                        Dim sNOMBRE As String = drowREGINFO_CV_COMPRAS_CBTE.NOMBRE

                        Dim dIMPORTE_TOTAL As Decimal = drowREGINFO_CV_COMPRAS_CBTE.IMPORTE_TOTAL 'ok
                        Dim dIMPORTE_NO_GRAVADO As Decimal = drowREGINFO_CV_COMPRAS_CBTE.IMPORTE_CONCEPTOS_NO_GRAVADOS 'ok
                        Dim dIMPORTE_EXENTO As Decimal = drowREGINFO_CV_COMPRAS_CBTE.IMPORTE_EXENTO 'ok
                        Dim dPERCEPCION_IVA As Decimal = drowREGINFO_CV_COMPRAS_CBTE.PERCEPCION_IVA 'ok
                        Dim dPERCEPCION_NACIONAL As Decimal = drowREGINFO_CV_COMPRAS_CBTE.PERCEPCION_IMPUESTO_NACIONAL
                        Dim dPERCEPCION_IIBB As Decimal = drowREGINFO_CV_COMPRAS_CBTE.PERCEPCION_INGRESOS_BRUTOS
                        Dim dPERCEPCION_MUNICIPALES As Decimal = drowREGINFO_CV_COMPRAS_CBTE.PERCEPCION_IMPUESTO_MUNICIPAL
                        Dim dIMPUESTOS_INTERNOS As Decimal = drowREGINFO_CV_COMPRAS_CBTE.IMPUESTOS_INTERNOS
                        Dim dOTROS_TRIBUTOS As Decimal = drowREGINFO_CV_COMPRAS_CBTE.OTROS_TRIBUTOS

                        Dim sCUIT_EMISOR_CORREDOR As String = drowREGINFO_CV_COMPRAS_CBTE.CUIT_EMISIOR_CORREDOR
                        Dim sDENOMINACION_EMISOR_CORREDOR As String = drowREGINFO_CV_COMPRAS_CBTE.DENOMINACION_EMISIOR_CORREDOR
                        Dim dIMPORTE_IVA_COMISION As Decimal = drowREGINFO_CV_COMPRAS_CBTE.IMPORTE_IVA_COMISION
                        Dim dIMPORTE_NO_CATEGORIZADOS As Decimal = drowREGINFO_CV_COMPRAS_CBTE.TIPO_CAMBIO
                        Dim iCANTIDAD_ALICUOTAS_IVA As Integer = drowREGINFO_CV_COMPRAS_CBTE.CANTIDAD_ALICUITAS_IVA
                        Dim sCODIGO_OPERACION As String = drowREGINFO_CV_COMPRAS_CBTE.CODIGO_OPERACION


                        Dim iCONDICION_IVA As LI_TiposCondicionIVAENUM
                        ' The general concept code must exist in the concepts table, or indexing
                        ' (0) throws and the batch rolls back. Every item built below takes its
                        ' code and description from this row.
                        Dim dConceptoGeneral As DataRow = dTABLA_CONCEPTOS.Select("CODIGO = '" + codigo_concepto_general + "'")(0)

                        Dim dESTADO_FECHA_PAGO As Date

                        ' The payment status date is the voucher date when its year-month string
                        ' equals the string built from LI_ANIO_ACTIVADO and LI_MES_ACTIVADO.
                        ' Otherwise it is the first day of the active month.
                        If Format(dFECHA.Year, "0000") + Format(dFECHA.Month, "00") = Format(LI_ANIO_ACTIVADO, "") + Format(LI_MES_ACTIVADO, "") Then
                            dESTADO_FECHA_PAGO = dFECHA
                        Else
                            dESTADO_FECHA_PAGO = DateSerial(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO, 1)
                        End If

                        ' Unidentified sellers are saved with an empty document number and the
                        ' fixed name CONSUMIDOR FINAL. Other sellers keep their number through
                        ' CLng, without leading zeros.
                        If iTIPO_DOCUMENTO <> LI_TiposDocumentoENUM.SIN_IDENTIFICAR Then
                            iNUMERO_DOCUMENTO = CLng(drowREGINFO_CV_COMPRAS_CBTE.NUMERO_DOCUMENTO).ToString
                        Else
                            iNUMERO_DOCUMENTO = ""
                            sNOMBRE = "CONSUMIDOR FINAL"
                        End If


                        'CONDICION.
                        If iTIPO_DOCUMENTO <> LI_TiposDocumentoENUM.SIN_IDENTIFICAR Then
                            ' The VAT condition is read from the persons table only for identified
                            ' sellers whose document is not CDI. CDI and unidentified sellers are
                            ' treated as ConsumidorFinal.
                            If iTIPO_DOCUMENTO <> LI_TiposDocumentoENUM.CDI Then
                                iCONDICION_IVA = oLI_TABLA_PERSONAS.TIPO_CONDICION_IVA(iTIPO_DOCUMENTO, iNUMERO_DOCUMENTO)
                            Else
                                iCONDICION_IVA = LI_TiposCondicionIVAENUM.ConsumidorFinal
                            End If
                        Else
                            iCONDICION_IVA = LI_TiposCondicionIVAENUM.ConsumidorFinal
                        End If


                        ' Running totals of gravado net and VAT across the rate rows. INSERT
                        ' receives both, passing the VAT total for both IVA parameters.
                        Dim dTOTAL_NETO_GRA As Decimal = 0
                        Dim dTOTAL_IVA As Decimal = 0

                        ' A fresh detail dataset per voucher holds the items and tax rows handed
                        ' to INSERT along with the header values.
                        Dim dsCOMPRAS_FACTURAS As New DataSetLI_COMPRAS_FACTURAS

                        ' These are reverse lookups by internal TIPO. Each must find a row, or the
                        ' (0) index throws and the batch rolls back.
                        Dim dCBTE_AFIP As DataRow = dTIPOS_COMPROBANTES.Select("TIPO = " & CStr(iTIPO_COMPROBANTE))(0)
                        Dim dDOCUMENTO_AFIP As DataRow = dTIPOS_DOCUMENTO.Select("TIPO = " & CStr(iTIPO_DOCUMENTO))(0)

                        Dim dAFILIACIONES() As DataRow = dCOMPROBANTES_ANIO.Select("TIPO_COMPROBANTE = " & dCBTE_AFIP("TIPO").ToString() & " AND TIPO_DOCUMENTO = " & dDOCUMENTO_AFIP("TIPO").ToString() & " AND NUMERO_DOCUMENTO = '" + iNUMERO_DOCUMENTO + "' AND NUMERO1 = " & iPUNTO_VENTA & " AND NUMERO2 = " & iNUMERO_COMPROBANTE)

                        ' When rate lines exist, each one is looked up by its internal percent
                        ' type among the items built so far, and when none matches, a new item
                        ' with zero amounts is prepared.
                        If dREGINFO_CV_COMPRAS_ALICUOTAS.Count > 0 Then
                            For renglon = 0 To dREGINFO_CV_COMPRAS_ALICUOTAS.Count - 1
                                Dim drowALICUOTAS As DataSetMovimientosREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_ALICUOTASRow = dREGINFO_CV_COMPRAS_ALICUOTAS(renglon)
                                ' Converts the rate line's file code into the internal percent
                                ' row, which supplies TIPO and PORCENTAJE for the item.
                                Dim dTIPO_ALICUOTA_IVA() As DataRow = dTIPOS_PORCENTAJE_IVA.Select("TIPO_AFIP = " + CStr(drowALICUOTAS.CODIGO_ALICUOTA_IVA))

                                Dim dITEMS() As DataRow = dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS.Select("TIPO_PORCENTAJE_IVA = " & dTIPO_ALICUOTA_IVA(0)("TIPO").ToString())

                                Dim drowITEMS As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMSRow

                                If dITEMS.Count = 0 Then

                                    drowITEMS = dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS.NewCOMPRAS_FACTURAS_ITEMSRow()
                                    drowITEMS.CODIGO = dConceptoGeneral("CODIGO").ToString
                                    drowITEMS.DESCRIPCION = dConceptoGeneral("DESCRIPCION").ToString
                                    drowITEMS.TIPO_PORCENTAJE_IVA = dTIPO_ALICUOTA_IVA(0)("TIPO")
                                    drowITEMS.PORCENTAJE_IVA = dTIPO_ALICUOTA_IVA(0)("PORCENTAJE")
                                    drowITEMS.IMPORTE_GRAVADO = 0
                                    drowITEMS.IMPORTE_EXENTO = 0
                                    drowITEMS.IMPORTE_NO_GRAVADO = 0
                                    drowITEMS.IMPORTE_IVA = 0
                                    drowITEMS.IMPORTE_IVA_COMPUTABLE = 0
                                    drowITEMS.IMPORTE_TOTAL = 0
                                    drowITEMS.TIPO_CREDITO_FISCAL_IVA = 1
                                    ' RENGLON numbers items 1, 2, 3 in the order they are added to
                                    ' this voucher's item table.
                                    drowITEMS.RENGLON = dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS.Count + 1
                                Else
                                    drowITEMS = dITEMS(0)
                                End If

                                ' The rate line's net and tax are added to the item, and the whole
                                ' tax counts as computable VAT.
                                drowITEMS.IMPORTE_GRAVADO = drowITEMS.IMPORTE_GRAVADO + drowALICUOTAS.IMPORTE_NETO_GRAVADO
                                drowITEMS.IMPORTE_IVA = drowITEMS.IMPORTE_IVA + drowALICUOTAS.IMPUESTO_LIQUIDADO
                                drowITEMS.IMPORTE_IVA_COMPUTABLE = drowITEMS.IMPORTE_IVA_COMPUTABLE + drowALICUOTAS.IMPUESTO_LIQUIDADO

                                drowITEMS.IMPORTE_NO_GRAVADO = 0
                                drowITEMS.IMPORTE_EXENTO = 0

                                ' The item total is net plus tax; for example, 1000.00 net and
                                ' 210.00 tax add 1210.00.
                                drowITEMS.IMPORTE_TOTAL = drowITEMS.IMPORTE_TOTAL + drowALICUOTAS.IMPORTE_NETO_GRAVADO + drowALICUOTAS.IMPUESTO_LIQUIDADO
                                dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS.AddCOMPRAS_FACTURAS_ITEMSRow(drowITEMS)

                                ' The voucher-level totals sum every rate line and become the
                                ' gravado and VAT sent to INSERT.
                                dTOTAL_NETO_GRA += drowALICUOTAS.IMPORTE_NETO_GRAVADO
                                dTOTAL_IVA += drowALICUOTAS.IMPUESTO_LIQUIDADO
                            Next
                        Else
                            ' Without rate lines, the whole declared total becomes one gravado
                            ' item with percent type 0 and no VAT. In that case dTOTAL_NETO_GRA
                            ' and dTOTAL_IVA stay 0 for INSERT.
                            Dim drowITEMS As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMSRow

                            drowITEMS = dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS.NewCOMPRAS_FACTURAS_ITEMSRow()
                            drowITEMS.CODIGO = dConceptoGeneral("CODIGO").ToString
                            drowITEMS.DESCRIPCION = dConceptoGeneral("DESCRIPCION").ToString
                            drowITEMS.TIPO_PORCENTAJE_IVA = 0
                            drowITEMS.PORCENTAJE_IVA = 0
                            drowITEMS.IMPORTE_GRAVADO = dIMPORTE_TOTAL
                            drowITEMS.IMPORTE_EXENTO = 0
                            drowITEMS.IMPORTE_NO_GRAVADO = 0
                            drowITEMS.IMPORTE_IVA = 0
                            drowITEMS.IMPORTE_IVA_COMPUTABLE = 0
                            drowITEMS.IMPORTE_TOTAL = dIMPORTE_TOTAL
                            drowITEMS.TIPO_CREDITO_FISCAL_IVA = 1
                            drowITEMS.RENGLON = dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS.Count + 1
                            dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS.AddCOMPRAS_FACTURAS_ITEMSRow(drowITEMS)
                        End If

                        '' IMPUESTOS
                        If dPERCEPCION_IIBB <> 0.0 Then
                            ' A non-zero IIBB perception becomes one tax row with RENGLON 1, TIPO
                            ' 1, the caller's jurisdiction, no municipal jurisdiction and the full
                            ' perception amount.
                            If dCBTE_AFIP("LETRA").ToString = "A" Or dCBTE_AFIP("LETRA").ToString = "M" Then
                                Dim DROW_COMPRAS_IMPUESTOS As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_IMPUESTOSRow = dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_IMPUESTOS.NewCOMPRAS_FACTURAS_IMPUESTOSRow()
                                DROW_COMPRAS_IMPUESTOS.RENGLON = 1
                                DROW_COMPRAS_IMPUESTOS.TIPO = 1
                                ' Requires a row with TIPO 1 in the tax types table; otherwise the
                                ' (0) index throws and the batch rolls back.
                                DROW_COMPRAS_IMPUESTOS.DESCRIPCION = dTIPOS_IMPUESTOS.Select("TIPO = " & CStr(1))(0)("DESCRIPCION").ToString
                                DROW_COMPRAS_IMPUESTOS.TIPO_JURISDICCION_IIBB = codigo_jurisdiccion
                                DROW_COMPRAS_IMPUESTOS.JURISDICCION_MUNICIPAL = ""
                                DROW_COMPRAS_IMPUESTOS.IMPORTE = dPERCEPCION_IIBB
                                dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_IMPUESTOS.AddCOMPRAS_FACTURAS_IMPUESTOSRow(DROW_COMPRAS_IMPUESTOS)
                            Else
                                Dim DROW_COMPRAS_IMPUESTOS As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_IMPUESTOSRow = dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_IMPUESTOS.NewCOMPRAS_FACTURAS_IMPUESTOSRow()
                                DROW_COMPRAS_IMPUESTOS.RENGLON = 1
                                DROW_COMPRAS_IMPUESTOS.TIPO = 1
                                DROW_COMPRAS_IMPUESTOS.DESCRIPCION = dTIPOS_IMPUESTOS.Select("TIPO = " & CStr(1))(0)("DESCRIPCION").ToString
                                DROW_COMPRAS_IMPUESTOS.TIPO_JURISDICCION_IIBB = codigo_jurisdiccion
                                DROW_COMPRAS_IMPUESTOS.JURISDICCION_MUNICIPAL = ""
                                DROW_COMPRAS_IMPUESTOS.IMPORTE = dPERCEPCION_IIBB
                                dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_IMPUESTOS.AddCOMPRAS_FACTURAS_IMPUESTOSRow(DROW_COMPRAS_IMPUESTOS)
                            End If
                        End If


                        '' EXENTOS
                        If dIMPORTE_EXENTO <> 0.0 Then
                            ' A non-zero exempt amount adds its own item with percent type 5, zero
                            ' rate, and the amount in IMPORTE_EXENTO and IMPORTE_TOTAL.
                            Dim drowITEMS As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMSRow

                            drowITEMS = dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS.NewCOMPRAS_FACTURAS_ITEMSRow()
                            drowITEMS.CODIGO = dConceptoGeneral("CODIGO").ToString
                            drowITEMS.DESCRIPCION = dConceptoGeneral("DESCRIPCION").ToString
                            drowITEMS.TIPO_PORCENTAJE_IVA = 5
                            drowITEMS.PORCENTAJE_IVA = 0
                            drowITEMS.IMPORTE_GRAVADO = 0
                            drowITEMS.IMPORTE_EXENTO = dIMPORTE_EXENTO
                            drowITEMS.IMPORTE_NO_GRAVADO = 0
                            drowITEMS.IMPORTE_IVA = 0
                            drowITEMS.IMPORTE_IVA_COMPUTABLE = 0
                            drowITEMS.IMPORTE_TOTAL = dIMPORTE_EXENTO
                            drowITEMS.TIPO_CREDITO_FISCAL_IVA = 1
                            drowITEMS.RENGLON = dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS.Count + 1
                            dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS.AddCOMPRAS_FACTURAS_ITEMSRow(drowITEMS)
                        End If

                        'NO CATEGORIZADO.
                        If dIMPORTE_NO_GRAVADO <> 0.0 Then
                            ' A non-zero no-gravado amount adds an item with percent type 6,
                            ' carrying the amount in IMPORTE_NO_GRAVADO and IMPORTE_TOTAL.
                            Dim drowITEMS As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMSRow

                            drowITEMS = dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS.NewCOMPRAS_FACTURAS_ITEMSRow()
                            drowITEMS.CODIGO = dConceptoGeneral("CODIGO").ToString
                            drowITEMS.DESCRIPCION = dConceptoGeneral("DESCRIPCION").ToString
                            drowITEMS.TIPO_PORCENTAJE_IVA = 6
                            drowITEMS.PORCENTAJE_IVA = 0
                            drowITEMS.IMPORTE_GRAVADO = 0
                            drowITEMS.IMPORTE_EXENTO = 0
                            drowITEMS.IMPORTE_NO_GRAVADO = dIMPORTE_NO_GRAVADO
                            drowITEMS.IMPORTE_IVA = 0
                            drowITEMS.IMPORTE_IVA_COMPUTABLE = 0
                            drowITEMS.IMPORTE_TOTAL = dIMPORTE_NO_GRAVADO
                            drowITEMS.TIPO_CREDITO_FISCAL_IVA = 1
                            drowITEMS.RENGLON = dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS.Count + 1
                            dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS.AddCOMPRAS_FACTURAS_ITEMSRow(drowITEMS)
                        End If


                        ' Header and detail are inserted inside tr, so nothing is final until
                        ' Commit. Gravado and VAT come from the rate sums, while exempt,
                        ' no-gravado, perceptions and total come from the voucher row. The seller
                        ' number is passed twice, and the load type marks the voucher as imported.
                        oLI_COMPRAS_FACTURAS.INSERT(tr, _
                                                    periodo_anio, periodo_mes, _
                                                    dFECHA, dESTADO_FECHA_PAGO, iTIPO_COMPROBANTE, iSIGNO, sLETRA, _
                                                    iPUNTO_VENTA, iNUMERO_COMPROBANTE, iCONDICION_IVA, iTIPO_DOCUMENTO, _
                                                    iNUMERO_DOCUMENTO, sNOMBRE, codigo_jurisdiccion, iNUMERO_DOCUMENTO, _
                                                    LI_TiposCondicionVentaENUM.contado, dTOTAL_NETO_GRA, dIMPORTE_EXENTO, dIMPORTE_NO_GRAVADO, dTOTAL_IVA, dTOTAL_IVA, _
                                                    dIMPUESTOS_INTERNOS, dPERCEPCION_IVA, dPERCEPCION_NACIONAL, dPERCEPCION_IIBB, _
                                                    dPERCEPCION_MUNICIPALES, 0, dOTROS_TRIBUTOS, dIMPORTE_TOTAL, "", 0, _
                                                    sCUIT_EMISOR_CORREDOR, sDENOMINACION_EMISOR_CORREDOR, dIMPORTE_IVA_COMISION, LI_TiposCargaENUM.ImportadoRegimenInformatio, _
                                                    False, dsCOMPRAS_FACTURAS, 0)

                        ' Counted only after INSERT returns without throwing.
                        GRABADOS = GRABADOS + 1

                    Catch ex As Exception

                        ' i + 1 gives a 1-based row number for the user. The exception text is
                        ' shown here and also stored on the row.
                        Fenix_Mensajes_Pantalla.oMessageBox.MostrarError("Error en la línea: " + (i + 1).ToString + vbCrLf + vbCrLf + " Detalles: " + ex.Message, "", "", Nothing)

                        drowREGINFO_CV_COMPRAS_CBTE.FLAG_ERROR = True
                        drowREGINFO_CV_COMPRAS_CBTE.DESCRIPCION_ERROR = ex.Message

                        ' Rollback undoes every voucher inserted earlier in this call, so either
                        ' all valid vouchers are saved or none are.
                        tr.Rollback()

                        ' The original exception is not passed on. Callers get only this generic
                        ' message and find the detail in the row's DESCRIPCION_ERROR.
                        Throw New Exception("Proceso grabado interrumpido por un error.")
                    End Try

                Next


                ' Reached only when no voucher threw, and commits every insert of the batch at
                ' once.
                tr.Commit()
            End Using

        Else
            ' In this branch the loop, skip rule and transaction handling are the same, but no
            ' items are built from rate lines.
            Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cnx.Open()

                Dim tr As SqlTransaction = cnx.BeginTransaction

                For i As Integer = 0 To dsREGINFO_CV_COMPRAS_CBTE.REGINFO_CV_COMPRAS_CBTE.Count - 1

                    Dim drowREGINFO_CV_COMPRAS_CBTE As DataSetMovimientosREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_CBTERow = dsREGINFO_CV_COMPRAS_CBTE.REGINFO_CV_COMPRAS_CBTE(i)

                    Dim dREGINFO_CV_COMPRAS_ALICUOTAS As DataRow() = dsREGINFO_COMPRAS_3685.REGINFO_CV_COMPRAS_ALICUOTAS.Select("TIPO_COMPROBANTE = " & CStr(drowREGINFO_CV_COMPRAS_CBTE.TIPO_COMPROBANTE) & " AND PUNTO_VENTA = " & drowREGINFO_CV_COMPRAS_CBTE.PUNTO_VENTA & " AND NUMERO_COMPROBANTE = " & drowREGINFO_CV_COMPRAS_CBTE.NUMERO)

                    ' Tiene errores no lo incluye en lo que va a grabar. 
                    If drowREGINFO_CV_COMPRAS_CBTE.FLAG_ERROR = True Then Continue For

                    Try

                        'FECHA.
                        Dim dFECHA As Date = drowREGINFO_CV_COMPRAS_CBTE.FECHA

                        Dim iTIPO_COMPROBANTE As LI_TiposComprobanteVentaENUM = oLI_TIPOS_COMPROBANTE.SELECT_TIPO(drowREGINFO_CV_COMPRAS_CBTE.TIPO_COMPROBANTE)
                        Dim sLETRA As String = oLI_TIPOS_COMPROBANTE.SELECT_LETRA(oLI_TIPOS_COMPROBANTE.SELECT_TIPO(drowREGINFO_CV_COMPRAS_CBTE.TIPO_COMPROBANTE))
                        Dim iSIGNO As Integer = oLI_TIPOS_COMPROBANTE.SELECT_SIGNO(oLI_TIPOS_COMPROBANTE.SELECT_TIPO(drowREGINFO_CV_COMPRAS_CBTE.TIPO_COMPROBANTE))

                        Dim iPUNTO_VENTA As Integer = drowREGINFO_CV_COMPRAS_CBTE.PUNTO_VENTA
                        Dim iNUMERO_COMPROBANTE As Integer = drowREGINFO_CV_COMPRAS_CBTE.NUMERO

                        Dim iTIPO_DOCUMENTO As LI_TiposDocumentoENUM = oLI_TIPOS_DOCUMENTO.SELECT_TIPO(drowREGINFO_CV_COMPRAS_CBTE.CODIGO_DOCUMENTO)
                        Dim iNUMERO_DOCUMENTO As String
                        Dim sNOMBRE As String = drowREGINFO_CV_COMPRAS_CBTE.NOMBRE

                        Dim dIMPORTE_TOTAL As Decimal = drowREGINFO_CV_COMPRAS_CBTE.IMPORTE_TOTAL 'ok
                        Dim dIMPORTE_NO_GRAVADO As Decimal = drowREGINFO_CV_COMPRAS_CBTE.IMPORTE_CONCEPTOS_NO_GRAVADOS 'ok
                        Dim dIMPORTE_EXENTO As Decimal = drowREGINFO_CV_COMPRAS_CBTE.IMPORTE_EXENTO 'ok
                        Dim dPERCEPCION_IVA As Decimal = drowREGINFO_CV_COMPRAS_CBTE.PERCEPCION_IVA 'ok
                        Dim dPERCEPCION_NACIONAL As Decimal = drowREGINFO_CV_COMPRAS_CBTE.PERCEPCION_IMPUESTO_NACIONAL
                        Dim dPERCEPCION_IIBB As Decimal = drowREGINFO_CV_COMPRAS_CBTE.PERCEPCION_INGRESOS_BRUTOS
                        Dim dPERCEPCION_MUNICIPALES As Decimal = drowREGINFO_CV_COMPRAS_CBTE.PERCEPCION_IMPUESTO_MUNICIPAL
                        Dim dIMPUESTOS_INTERNOS As Decimal = drowREGINFO_CV_COMPRAS_CBTE.IMPUESTOS_INTERNOS
                        Dim dOTROS_TRIBUTOS As Decimal = drowREGINFO_CV_COMPRAS_CBTE.OTROS_TRIBUTOS

                        Dim sCUIT_EMISOR_CORREDOR As String = drowREGINFO_CV_COMPRAS_CBTE.CUIT_EMISIOR_CORREDOR
                        Dim sDENOMINACION_EMISOR_CORREDOR As String = drowREGINFO_CV_COMPRAS_CBTE.DENOMINACION_EMISIOR_CORREDOR
                        Dim dIMPORTE_IVA_COMISION As Decimal = drowREGINFO_CV_COMPRAS_CBTE.IMPORTE_IVA_COMISION
                        Dim dIMPORTE_NO_CATEGORIZADOS As Decimal = drowREGINFO_CV_COMPRAS_CBTE.TIPO_CAMBIO
                        Dim iCANTIDAD_ALICUOTAS_IVA As Integer = drowREGINFO_CV_COMPRAS_CBTE.CANTIDAD_ALICUITAS_IVA
                        Dim sCODIGO_OPERACION As String = drowREGINFO_CV_COMPRAS_CBTE.CODIGO_OPERACION


                        Dim iCONDICION_IVA As LI_TiposCondicionIVAENUM

                        Dim dESTADO_FECHA_PAGO As Date


                        ' Same payment-date rule as the ResponsableInscripto branch: voucher date
                        ' inside the active month, otherwise the first day of that month.
                        If Format(dFECHA.Year, "0000") + Format(dFECHA.Month, "00") = Format(LI_ANIO_ACTIVADO, "") + Format(LI_MES_ACTIVADO, "") Then
                            dESTADO_FECHA_PAGO = dFECHA
                        Else
                            dESTADO_FECHA_PAGO = DateSerial(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO, 1)
                        End If

                        If iTIPO_DOCUMENTO <> LI_TiposDocumentoENUM.SIN_IDENTIFICAR Then
                            iNUMERO_DOCUMENTO = CLng(drowREGINFO_CV_COMPRAS_CBTE.NUMERO_DOCUMENTO).ToString
                        Else
                            iNUMERO_DOCUMENTO = ""
                            sNOMBRE = "CONSUMIDOR FINAL"
                        End If


                        'CONDICION.
                        If iTIPO_DOCUMENTO <> LI_TiposDocumentoENUM.SIN_IDENTIFICAR Then
                            If iTIPO_DOCUMENTO <> LI_TiposDocumentoENUM.CDI Then
                                iCONDICION_IVA = oLI_TABLA_PERSONAS.TIPO_CONDICION_IVA(iTIPO_DOCUMENTO, iNUMERO_DOCUMENTO)
                            Else
                                iCONDICION_IVA = LI_TiposCondicionIVAENUM.ConsumidorFinal
                            End If
                        Else
                            iCONDICION_IVA = LI_TiposCondicionIVAENUM.ConsumidorFinal
                        End If

                        ' Requires the voucher's point of sale to exist in dTABLA_PUNTOS_VENTA. A
                        ' missing one throws on (0) and rolls back the whole batch.
                        Dim rowPUNTO_VENTA As DataRow = dTABLA_PUNTOS_VENTA.Select("NUMERO = " + CStr(iPUNTO_VENTA))(0)
                        Dim dsCOMPRAS_FACTURAS As New DataSetLI_COMPRAS_FACTURAS

                        Dim dCBTE_AFIP As DataRow = dTIPOS_COMPROBANTES.Select("TIPO = " & CStr(iTIPO_COMPROBANTE))(0)
                        Dim dDOCUMENTO_AFIP As DataRow = dTIPOS_DOCUMENTO.Select("TIPO = " & CStr(iTIPO_DOCUMENTO))(0)

                        Dim dAFILIACIONES() As DataRow = dCOMPROBANTES_ANIO.Select("ANIO = " & dFECHA.Year & " AND TIPO_COMPROBANTE = " & dCBTE_AFIP("TIPO").ToString() & " AND TIPO_DOCUMENTO = " & dDOCUMENTO_AFIP("TIPO").ToString() & " AND NUMERO_DOCUMENTO = '" + iNUMERO_DOCUMENTO + "' AND NUMERO1 = " & iPUNTO_VENTA & " AND NUMERO_COMPROBANTE = " & iNUMERO_COMPROBANTE)


                        Dim dCONCEPTO_SALDIAR As DataRow
                        ' The same general concept requirement applies: the code must exist, or
                        ' the batch rolls back.
                        dCONCEPTO_SALDIAR = dTABLA_CONCEPTOS.Select("CODIGO = '" + codigo_concepto_general + "'")(0)


                        '' ITEMS.
                        Dim dIMPORTE_IVA As Decimal = 0

                        ' dIMPORTE_IVA is never increased in this branch, so INSERT receives zero
                        ' VAT and zero computable VAT.
                        Dim dTOTAL_BASE_IMPONIBLE As Decimal = 0

                        ' GRAVADOS
                        Dim DROW_COMPRAS_ITEMS As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMSRow = dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS.NewCOMPRAS_FACTURAS_ITEMSRow()

                        ' The whole declared total becomes a single gravado item with percent type
                        ' 0 and no VAT; for example, a total of 1210.00 is saved as 1210.00
                        ' gravado.
                        DROW_COMPRAS_ITEMS.CODIGO = dCONCEPTO_SALDIAR("CODIGO").ToString
                        DROW_COMPRAS_ITEMS.DESCRIPCION = dCONCEPTO_SALDIAR("DESCRIPCION").ToString
                        DROW_COMPRAS_ITEMS.TIPO_PORCENTAJE_IVA = 0
                        DROW_COMPRAS_ITEMS.PORCENTAJE_IVA = 0
                        DROW_COMPRAS_ITEMS.IMPORTE_GRAVADO = dIMPORTE_TOTAL
                        DROW_COMPRAS_ITEMS.IMPORTE_EXENTO = 0
                        DROW_COMPRAS_ITEMS.IMPORTE_NO_GRAVADO = 0
                        DROW_COMPRAS_ITEMS.IMPORTE_IVA = 0
                        DROW_COMPRAS_ITEMS.IMPORTE_IVA_COMPUTABLE = 0
                        DROW_COMPRAS_ITEMS.IMPORTE_TOTAL = dIMPORTE_TOTAL
                        DROW_COMPRAS_ITEMS.TIPO_CREDITO_FISCAL_IVA = 1
                        DROW_COMPRAS_ITEMS.RENGLON = dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS.Count + 1
                        dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS.AddCOMPRAS_FACTURAS_ITEMSRow(DROW_COMPRAS_ITEMS)

                        ' The taxable base passed to INSERT therefore equals the declared total.
                        dTOTAL_BASE_IMPONIBLE = dTOTAL_BASE_IMPONIBLE + dIMPORTE_TOTAL


                        '' IMPUESTOS
                        If dPERCEPCION_IIBB <> 0.0 Then
                            ' IIBB perception handling matches the other branch: one tax row of
                            ' type 1 with the caller's jurisdiction and the full perception
                            ' amount.
                            If dCBTE_AFIP("LETRA").ToString = "A" Or dCBTE_AFIP("LETRA").ToString = "M" Then
                                Dim DROW_COMPRAS_IMPUESTOS As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_IMPUESTOSRow = dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_IMPUESTOS.NewCOMPRAS_FACTURAS_IMPUESTOSRow()
                                DROW_COMPRAS_IMPUESTOS.RENGLON = 1
                                DROW_COMPRAS_IMPUESTOS.TIPO = 1
                                DROW_COMPRAS_IMPUESTOS.DESCRIPCION = dTIPOS_IMPUESTOS.Select("TIPO =" & CStr(1))(0)("DESCRIPCION").ToString
                                DROW_COMPRAS_IMPUESTOS.TIPO_JURISDICCION_IIBB = codigo_jurisdiccion
                                DROW_COMPRAS_IMPUESTOS.JURISDICCION_MUNICIPAL = ""
                                DROW_COMPRAS_IMPUESTOS.IMPORTE = dPERCEPCION_IIBB
                                dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_IMPUESTOS.AddCOMPRAS_FACTURAS_IMPUESTOSRow(DROW_COMPRAS_IMPUESTOS)
                            Else
                                Dim DROW_COMPRAS_IMPUESTOS As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_IMPUESTOSRow = dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_IMPUESTOS.NewCOMPRAS_FACTURAS_IMPUESTOSRow()
                                DROW_COMPRAS_IMPUESTOS.RENGLON = 1
                                DROW_COMPRAS_IMPUESTOS.TIPO = 1
                                DROW_COMPRAS_IMPUESTOS.DESCRIPCION = dTIPOS_IMPUESTOS.Select("TIPO =" & CStr(1))(0)("DESCRIPCION").ToString
                                DROW_COMPRAS_IMPUESTOS.TIPO_JURISDICCION_IIBB = codigo_jurisdiccion
                                DROW_COMPRAS_IMPUESTOS.JURISDICCION_MUNICIPAL = ""
                                DROW_COMPRAS_IMPUESTOS.IMPORTE = dPERCEPCION_IIBB
                                dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_IMPUESTOS.AddCOMPRAS_FACTURAS_IMPUESTOSRow(DROW_COMPRAS_IMPUESTOS)
                            End If
                        End If


                        '' EXENTOS
                        If dIMPORTE_EXENTO <> 0.0 Then
                            ' The exempt amount adds its own item with percent type 5, as in the
                            ' other branch.
                            Dim DROW_COMPRAS_ITEMS_EXCENTOS As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMSRow = dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS.NewCOMPRAS_FACTURAS_ITEMSRow()
                            DROW_COMPRAS_ITEMS_EXCENTOS.CODIGO = dCONCEPTO_SALDIAR("CODIGO").ToString
                            DROW_COMPRAS_ITEMS_EXCENTOS.DESCRIPCION = dCONCEPTO_SALDIAR("DESCRIPCION").ToString
                            DROW_COMPRAS_ITEMS_EXCENTOS.TIPO_PORCENTAJE_IVA = 5
                            DROW_COMPRAS_ITEMS_EXCENTOS.PORCENTAJE_IVA = 0
                            DROW_COMPRAS_ITEMS_EXCENTOS.IMPORTE_GRAVADO = 0
                            DROW_COMPRAS_ITEMS_EXCENTOS.IMPORTE_EXENTO = dIMPORTE_EXENTO
                            DROW_COMPRAS_ITEMS_EXCENTOS.IMPORTE_NO_GRAVADO = 0
                            DROW_COMPRAS_ITEMS_EXCENTOS.IMPORTE_IVA = 0
                            DROW_COMPRAS_ITEMS_EXCENTOS.IMPORTE_IVA_COMPUTABLE = 0
                            DROW_COMPRAS_ITEMS_EXCENTOS.IMPORTE_TOTAL = dIMPORTE_EXENTO
                            DROW_COMPRAS_ITEMS_EXCENTOS.TIPO_CREDITO_FISCAL_IVA = 1
                            DROW_COMPRAS_ITEMS_EXCENTOS.RENGLON = dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS.Count + 1
                            dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS.AddCOMPRAS_FACTURAS_ITEMSRow(DROW_COMPRAS_ITEMS_EXCENTOS)
                        End If


                        '' NO CATEGORIZADO.
                        If dIMPORTE_NO_GRAVADO <> 0.0 Then
                            ' The no-gravado amount adds its own item with percent type 6, as in
                            ' the other branch.
                            Dim DROW_COMPRAS_ITEMS_EXCENTOS As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMSRow = dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS.NewCOMPRAS_FACTURAS_ITEMSRow()
                            DROW_COMPRAS_ITEMS_EXCENTOS.CODIGO = dCONCEPTO_SALDIAR("CODIGO").ToString
                            DROW_COMPRAS_ITEMS_EXCENTOS.DESCRIPCION = dCONCEPTO_SALDIAR("DESCRIPCION").ToString
                            DROW_COMPRAS_ITEMS_EXCENTOS.TIPO_PORCENTAJE_IVA = 6
                            DROW_COMPRAS_ITEMS_EXCENTOS.PORCENTAJE_IVA = 0
                            DROW_COMPRAS_ITEMS_EXCENTOS.IMPORTE_GRAVADO = 0
                            DROW_COMPRAS_ITEMS_EXCENTOS.IMPORTE_EXENTO = 0
                            DROW_COMPRAS_ITEMS_EXCENTOS.IMPORTE_NO_GRAVADO = dIMPORTE_NO_GRAVADO
                            DROW_COMPRAS_ITEMS_EXCENTOS.IMPORTE_IVA = 0
                            DROW_COMPRAS_ITEMS_EXCENTOS.IMPORTE_IVA_COMPUTABLE = 0
                            DROW_COMPRAS_ITEMS_EXCENTOS.IMPORTE_TOTAL = dIMPORTE_NO_GRAVADO
                            DROW_COMPRAS_ITEMS_EXCENTOS.TIPO_CREDITO_FISCAL_IVA = 1
                            DROW_COMPRAS_ITEMS_EXCENTOS.RENGLON = dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS.Count + 1
                            dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS.AddCOMPRAS_FACTURAS_ITEMSRow(DROW_COMPRAS_ITEMS_EXCENTOS)
                        End If


                        ' Same INSERT as the other branch, with the declared total as taxable base
                        ' and zero VAT.
                        oLI_COMPRAS_FACTURAS.INSERT(tr, _
                                                    periodo_anio, periodo_mes, _
                                                    dFECHA, dESTADO_FECHA_PAGO, iTIPO_COMPROBANTE, iSIGNO, sLETRA, _
                                                    iPUNTO_VENTA, iNUMERO_COMPROBANTE, iCONDICION_IVA, iTIPO_DOCUMENTO, _
                                                    iNUMERO_DOCUMENTO, sNOMBRE, codigo_jurisdiccion, iNUMERO_DOCUMENTO, _
                                                    LI_TiposCondicionVentaENUM.contado, dTOTAL_BASE_IMPONIBLE, dIMPORTE_EXENTO, dIMPORTE_NO_GRAVADO, dIMPORTE_IVA, dIMPORTE_IVA, _
                                                    dIMPUESTOS_INTERNOS, dPERCEPCION_IVA, dPERCEPCION_NACIONAL, dPERCEPCION_IIBB, _
                                                    dPERCEPCION_MUNICIPALES, 0, dOTROS_TRIBUTOS, dIMPORTE_TOTAL, "", 0, _
                                                    sCUIT_EMISOR_CORREDOR, sDENOMINACION_EMISOR_CORREDOR, dIMPORTE_IVA_COMISION, LI_TiposCargaENUM.ImportadoRegimenInformatio, _
                                                    False, dsCOMPRAS_FACTURAS, 0)

                        ' Counted only after INSERT returns without throwing.
                        GRABADOS = GRABADOS + 1

                    Catch ex As Exception

                        Fenix_Mensajes_Pantalla.oMessageBox.MostrarError("Error en la línea: " + (i + 1).ToString + vbCrLf + vbCrLf + " Detalles: " + ex.Message, "", "", Nothing)

                        drowREGINFO_CV_COMPRAS_CBTE.FLAG_ERROR = True
                        drowREGINFO_CV_COMPRAS_CBTE.DESCRIPCION_ERROR = ex.Message

                        ' Undoes every insert of this call before the generic exception is thrown.
                        tr.Rollback()

                        Throw New Exception("Proceso grabado interrumpido por un error.")
                    End Try

                Next


                ' Reached only when no voucher threw.
                tr.Commit()
            End Using
        End If
    End Sub

End Class
