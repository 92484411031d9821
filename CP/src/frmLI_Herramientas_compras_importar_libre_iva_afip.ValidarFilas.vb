' Checks imported purchase voucher rows and flags the ones that fail, then colours the grid by
' that flag. Each validator runs its checks in a fixed order: date, voucher type, document type,
' seller, province, duplicate, currency, jurisdiction and concept code, credit type, IVA and total
' amounts. It stops at the first failure and writes X_ERRORR plus a coded message into
' X_OBSERVACIONES. Both validators fill jurisdiction and concept code from the person row, the
' CUIT preferences row or earlier invoices, using the SQL helper here. PINTAR_ERRORES only reads
' the grid's error column, so it shows results only after that column has been filled.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Imports System.Management
Imports System.Math
Imports System.Security.AccessControl
Imports GalteMex
Imports GalteMex.mLI_TIPOS

Partial Public Class frmLI_Herramientas_compras_importar_libre_iva_afip
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns the CODIGO_JURISDICCION of the newest saved purchase invoice (highest F_ALTA) for
    ''' this document type and number under the current REGISTRO_CUIT, or 0 when there is none;
    ''' callers treat 0 as "no history".
    ''' </summary>
    Private Function IMPORTAR_CONVERTIR_AUTOCOMPLETAR_CODIGO_JURISDICCION(ByVal tipo_documento As LI_TiposDocumentoENUM, numero_documento As String) As Short

        ' A fresh connection is opened and disposed on each call, so validating many rows runs one
        ' query per row.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Dim sSQL2 As String = "
         SELECT TOP 1 
         CODIGO_JURISDICCION
         FROM LI_COMPRAS_FACTURAS 
         WHERE 
         LI_COMPRAS_FACTURAS.REGISTRO_CUIT = @REGISTRO_CUIT AND
         LI_COMPRAS_FACTURAS.TIPO_DOCUMENTO = @TIPO_DOCUMENTO AND
         LI_COMPRAS_FACTURAS.NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO
         ORDER BY LI_COMPRAS_FACTURAS.F_ALTA DESC
         "

            Using cd As New SqlClient.SqlCommand(sSQL2, cn)


                ' REGISTRO_CUIT is the form-level registered taxpayer, so history from other
                ' registrants is never used.
                cd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cd.Parameters.AddWithValue("@TIPO_DOCUMENTO", tipo_documento)
                cd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)

                ' ExecuteScalar gives Nothing when no row matches, which the branch below maps to
                ' 0.
                Dim result As Object = cd.ExecuteScalar

                If result IsNot Nothing Then
                    Return result
                Else

                    Return 0
                End If

            End Using

        End Using

    End Function
    ''' <summary>
    ''' Validates one row for the general import. It returns False at the first failed check, with
    ''' X_ERRORR set and a coded reason. On success it may autocomplete jurisdiction and concept,
    ''' clamps IVA_COMPUTABLE, and clears both status fields.
    ''' </summary>
    Private Function IMPORTAR_VALIDAR_ROW(drowIMPORTADO As DataSetLI_Herramientas_compras_importar_libro_iva.IMPORTADORow) As Boolean

        ' Preference for the active CUIT that decides where jurisdiction and concept
        ' autocompletion come from further down.
        Dim validado As Boolean

        'seta en false los obtenidos del historial ya está validados
        Dim OBTENER_DATOS_HISTORICOS_VALIDADO As Boolean = oTABLA_CUIT.SELECT_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_DATOS_HISTORICOS(REGISTRO_CUIT)

        Try

            ' Text dates are test-parsed under the current Windows culture first, so a bad date
            ' yields code 1010 instead of a CDate exception message.
            If TypeOf drowIMPORTADO.FECHA Is String Then
                Dim result As Date
                Dim resultado = Date.TryParse(drowIMPORTADO.FECHA.ToString, result)
                If resultado = False Then
                    drowIMPORTADO.X_ERRORR = True
                    drowIMPORTADO.X_OBSERVACIONES = "1010 La columna fecha no pudo convertirse, es posible que el formato no sea de tipo fecha o que el formato no está conforme a la configuración regional de Windows (fallo en DateTime.TryParse())."
                    Return False
                End If
            End If

            ' Both sides are compared as strings, so ordering by year and then month holds only
            ' when GetPeriodoYYYYMM returns the same zero-padded "yyyy/MM" layout; e.g. "2024/05"
            ' > "2024/04" rejects a May voucher in an April period.
            If Format(CDate(drowIMPORTADO.FECHA), "yyyy/MM") > GetPeriodoYYYYMM(LI_PERIODO_ACTIVO()) Then
                drowIMPORTADO.X_ERRORR = True
                drowIMPORTADO.X_OBSERVACIONES = "1020 La fecha del comprobante excede el período activo."
                Return False
            End If

            Dim result1 As Short

            ' The whole text must parse as a Short: "1" gives 1, while anything with extra
            ' characters fails with 1030.
            Dim resultado1 = Short.TryParse(drowIMPORTADO.TIPO_COMPROBANTE.ToString, result1)
            If resultado1 = False Then
                drowIMPORTADO.X_ERRORR = True
                drowIMPORTADO.X_OBSERVACIONES = "1030 El tipo de comprobante no tiene el formato esperado (99 - DESC TIPO) codigo, guión y descripción."
                Return False
            End If

            Dim dr As DataRow()
            ' Maps the tax-agency voucher code to CP voucher rows. The value is a parsed Short, so
            ' the filter expression cannot be malformed; the first match is used below.
            dr = dTIPOS_COMPROBANTE.Select("TIPO_AFIP = " & result1.ToString)

            If dr.Count = 0 Then
                drowIMPORTADO.X_ERRORR = True
                drowIMPORTADO.X_OBSERVACIONES = "1040 El código de comprobante leido no se encuentra en la tabla de comprobantes de CP."
                Return False
            End If

            ' TraducirTipoDocumento signals an unknown document type with Short.MinValue.
            If TraducirTipoDocumento(drowIMPORTADO.TIPO_DOCUMENTO.ToString) = Short.MinValue Then
                drowIMPORTADO.X_ERRORR = True
                drowIMPORTADO.X_OBSERVACIONES = "1050 El tipo de documento no existe en la tabla de tipos de documento de CP."
                Return False
            End If

            Dim drCOMPROBANTE As DataRow = dr(0)
            Dim TIPO_COMPROBANTE_CP As Short = drCOMPROBANTE("TIPO")

            'verifico si el vendedor existe en la tabla de personas
            If oLI_TABLA_PERSONAS.EXISTE(LI_TiposDocumentoENUM.CUIT, drowIMPORTADO.NUMERO_DOCUMENTO.TrimStart("0")) = False Then
                ' The existence test above always passes CUIT as the type and strips leading
                ' zeros, while SELECT_ROW below receives the number exactly as imported.
                drowIMPORTADO.X_EXISTE_PERSONA = False
                drowIMPORTADO.X_ERRORR = True
                drowIMPORTADO.X_OBSERVACIONES = "1060 El vendedor no se encuentra en la tabla de Personas del sistema."
                Return False
            End If

            Dim DatosPersona As DataRow = oLI_TABLA_PERSONAS.SELECT_ROW(drowIMPORTADO.NUMERO_DOCUMENTO)

            drowIMPORTADO.X_EXISTE_PERSONA = True

            ' A DBNull province is folded into 0, so a missing province and a zero province both
            ' end in 1070.
            Dim CODIGO_PROVINCIA As Short
            If DatosPersona("CODIGO_PROVINCIA") IsNot DBNull.Value Then
                CODIGO_PROVINCIA = DatosPersona("CODIGO_PROVINCIA")
            Else
                CODIGO_PROVINCIA = 0
            End If

            If CODIGO_PROVINCIA = 0 Then
                drowIMPORTADO.X_ERRORR = True
                drowIMPORTADO.X_OBSERVACIONES = "1070 Indique el código de provincia en la tabla de personas necesario para establecer jurisdicción."
                Return False
            End If

            ' Duplicate key: active year, CP voucher type, translated document type, document
            ' number, point of sale and voucher number; a match rejects the row with 1110.
            If oLI_COMPRAS_FACTURAS.EXISTE(LI_ANIO_ACTIVADO, TIPO_COMPROBANTE_CP, TraducirTipoDocumento(drowIMPORTADO.TIPO_DOCUMENTO.ToString), drowIMPORTADO.NUMERO_DOCUMENTO, drowIMPORTADO.PUNTO_VENTA, drowIMPORTADO.NUMERO) = True Then
                drowIMPORTADO.X_ERRORR = True
                drowIMPORTADO.X_OBSERVACIONES = "1110 El comprobante ya se encuentra grabado en el sistema."
                Return False
            End If

            ' Only "$" or "PES" pass; any other currency text, including blank, is rejected.
            If drowIMPORTADO.MONEDA <> "$" And drowIMPORTADO.MONEDA <> "PES" Then
                drowIMPORTADO.X_ERRORR = True
                drowIMPORTADO.X_OBSERVACIONES = "1120 El tipo de moneda no es $ Pesos y no es compatible."
                Return False
            End If

            ' With the history preference off, jurisdiction comes from the last saved invoice.
            ' With it on, it comes from the seller's province, which 1070 above has already proven
            ' non-zero.
            If OBTENER_DATOS_HISTORICOS_VALIDADO = False Then

                Dim CODIGO_JURISDICCION = IMPORTAR_CONVERTIR_AUTOCOMPLETAR_CODIGO_JURISDICCION(TraducirTipoDocumento(drowIMPORTADO.TIPO_DOCUMENTO.ToString), drowIMPORTADO.NUMERO_DOCUMENTO)

                ' Comparing a Short to Nothing means comparing to 0, so with no history
                ' X_CODIGO_JURISDICCION keeps whatever the row already had.
                If CODIGO_JURISDICCION <> Nothing Then
                    drowIMPORTADO.X_CODIGO_JURISDICCION = CODIGO_JURISDICCION
                    drowIMPORTADO.X_OBSERVACIONES = "Código de concepto autocompletado consultando el historial"
                End If

            Else

                drowIMPORTADO.X_CODIGO_JURISDICCION = DatosPersona("CODIGO_PROVINCIA") 'desde persona

            End If

            ' The CUIT-wide default concept is used only when the row has none and the preference
            ' holds non-empty text; DBNull.ToString is "", so the first two tests already exclude
            ' DBNull.
            If drowIMPORTADO.X_CODIGO_CONCEPTO = "" And drowTABLA_CUITS("LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_CODIGO_CONCEPTO").ToString <> "" And
                 drowTABLA_CUITS("LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_CODIGO_CONCEPTO") IsNot DBNull.Value Then

                drowIMPORTADO.X_CODIGO_CONCEPTO = drowTABLA_CUITS("LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_CODIGO_CONCEPTO").ToString
                drowIMPORTADO.X_OBSERVACIONES = "Código de concepto autocompletado con el código general"

            End If

            'si no vino el codigo de concepto y OBTENER_DATOS_HISTORICOS = True autocompleto el concepto con el ultimo usado
            If drowIMPORTADO.X_CODIGO_CONCEPTO = "" And OBTENER_DATOS_HISTORICOS_VALIDADO = True Then

                ' History lookup for the concept code; an empty result leaves the row empty so the
                ' check below rejects it with 1130.
                Dim CODIGO_CONCEPTO = IMPORTAR_CONVERTIR_AUTOCOMPLETAR_CODIGO_CONCEPTO(TraducirTipoDocumento(drowIMPORTADO.TIPO_DOCUMENTO.ToString), drowIMPORTADO.NUMERO_DOCUMENTO)

                If CODIGO_CONCEPTO <> "" Then
                    drowIMPORTADO.X_CODIGO_CONCEPTO = CODIGO_CONCEPTO
                    drowIMPORTADO.X_OBSERVACIONES = "Código de concepto autocompletado consultando el historial"
                End If

            End If

            ' Every autocompletion path has run by here, so an empty concept is final.
            If drowIMPORTADO.X_CODIGO_CONCEPTO = "" Then
                drowIMPORTADO.X_ERRORR = True
                drowIMPORTADO.X_OBSERVACIONES = "1130 Falta establecer el código de concepto."
                Return False
            End If

            'verifica el tipo de iva
            Dim drTiposConcepto As DataRow = dTABLA_CONCEPTOS.Select("CODIGO = '" & drowIMPORTADO.X_CODIGO_CONCEPTO.ToString.Trim.Replace("'", "''") & "'")(0)

            ' The Select above indexes (0) without checking, so a concept code missing from
            ' dTABLA_CONCEPTOS throws and the Catch stores the exception message. Single quotes
            ' are doubled so the code cannot break the filter string.
            If drTiposConcepto("TIPO_CREDITO_FISCAL_IVA") Is DBNull.Value Then
                drowIMPORTADO.X_ERRORR = True
                drowIMPORTADO.X_OBSERVACIONES = "1140 El código indicado no tiene asignado el tipo de crédito fiscal."
                Return False
            End If

            If drowIMPORTADO.IMPORTE_IVA_COMPUTABLE > drowIMPORTADO.IMPORTE_IVA Then

                ' Allows computable IVA up to 0.1 percent above liquidated IVA. With IVA 1000,
                ' computable 1000.50 gives 0.05 and passes (clamped later), while 1002 gives 0.2
                ' and is rejected. A zero IVA with positive computable ends rejected, either by
                ' this test or through the Catch.
                Dim dif = ((drowIMPORTADO.IMPORTE_IVA_COMPUTABLE - drowIMPORTADO.IMPORTE_IVA) / drowIMPORTADO.IMPORTE_IVA) * 100
                If dif > 0.1 Then

                    drowIMPORTADO.X_ERRORR = True
                    drowIMPORTADO.X_OBSERVACIONES = "El importe IVA computable supera al importe IVA liquidado."
                    Return False

                End If

            End If

            Dim LETRA_COMPROBANTE As String = drCOMPROBANTE("LETRA").ToString

            ' B and C vouchers skip the total reconciliation entirely.
            If LETRA_COMPROBANTE <> "B" And LETRA_COMPROBANTE <> "C" Then

                ' A non-zero total is checked by relative difference, so it never divides by zero.
                ' With total 1210, a component sum of 1210.10 gives about 0.008 percent and
                ' passes, while 1210.20 gives about 0.017 and fails.
                If drowIMPORTADO.IMPORTE_TOTAL <> Nothing Then

                    If (Math.Abs(drowIMPORTADO.IMPORTE_TOTAL - (drowIMPORTADO.IMPORTE_GRAVADO +
                              drowIMPORTADO.IMPORTE_EXENTO +
                              drowIMPORTADO.IMPORTE_NO_GRAVADO +
                              drowIMPORTADO.IMPORTE_IVA +
                              drowIMPORTADO.IMPORTE_IMPUESTOS_INTERNOS +
                              drowIMPORTADO.IMPORTE_OTROS_TRIBUTOS +
                              drowIMPORTADO.IMPORTE_PERCEPCION_IVA +
                              drowIMPORTADO.IMPORTE_PERCEPCION_IIBB +
                              drowIMPORTADO.IMPORTE_PERCEPCION_MUNICIPAL +
                              drowIMPORTADO.IMPORTE_PERCEPCION_PERCEPCION_NACIONAL)) / drowIMPORTADO.IMPORTE_TOTAL) * 100 > 0.01 Then

                        drowIMPORTADO.X_ERRORR = True
                        drowIMPORTADO.X_OBSERVACIONES = "La suma de importes gravado, exento, no gravado, iva, percepciones, impuestos internos y otros tributos no coincide con el total del comprobante."
                        Return False

                    End If

                Else

                    ' With a zero total, any non-zero component sum counts as a mismatch.
                    If drowIMPORTADO.IMPORTE_GRAVADO +
                                  drowIMPORTADO.IMPORTE_EXENTO +
                                  drowIMPORTADO.IMPORTE_NO_GRAVADO +
                               drowIMPORTADO.IMPORTE_IVA +
                              drowIMPORTADO.IMPORTE_IMPUESTOS_INTERNOS +
                              drowIMPORTADO.IMPORTE_OTROS_TRIBUTOS +
                              drowIMPORTADO.IMPORTE_PERCEPCION_IVA +
                              drowIMPORTADO.IMPORTE_PERCEPCION_IIBB +
                              drowIMPORTADO.IMPORTE_PERCEPCION_MUNICIPAL +
                              drowIMPORTADO.IMPORTE_PERCEPCION_PERCEPCION_NACIONAL <> Nothing Then

                        drowIMPORTADO.X_ERRORR = True
                        drowIMPORTADO.X_OBSERVACIONES = "La suma de importes gravado, exento, no gravado, iva, percepciones, impuestos internos y otros tributos no coincide con el total del comprobante."
                        Return False

                    End If

                End If

            End If

        Catch ex As Exception

            ' Any exception from the lookups or conversions above rejects the row, with the raw
            ' exception message as its reason.
            drowIMPORTADO.X_ERRORR = True
            drowIMPORTADO.X_OBSERVACIONES = ex.Message
            Return False

        End Try
        'acá se hace correccion por diferencia de centavos

        If drowIMPORTADO.IMPORTE_IVA_COMPUTABLE > drowIMPORTADO.IMPORTE_IVA Then

            ' Only rows within the 0.1 percent tolerance get here, so this trims the cent-level
            ' excess so computable never exceeds liquidated IVA.
            drowIMPORTADO.IMPORTE_IVA_COMPUTABLE = drowIMPORTADO.IMPORTE_IVA

        End If

        ' Clearing the observation here also erases the autocomplete notes written above, so a
        ' valid row always ends with an empty message.
        drowIMPORTADO.X_ERRORR = False
        drowIMPORTADO.X_OBSERVACIONES = ""

        validado = True
        Return validado

    End Function

    ''' <summary>
    ''' Same checks and order as IMPORTAR_VALIDAR_ROW, with three differences: the province is
    ''' converted directly, the default concept is tested only against DBNull, and there is no
    ''' separate zero-total branch.
    ''' </summary>
    Private Function IMPORTAR_VALIDAR_ROW_MIS_COMPROBANTES(drowIMPORTADO As DataSetLI_Herramientas_compras_importar_libro_iva.IMPORTADORow) As Boolean

        Dim validado As Boolean

        'seta en false los obtenidos del historial ya está validados
        Dim OBTENER_DATOS_HISTORICOS_VALIDADO As Boolean = oTABLA_CUIT.SELECT_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_DATOS_HISTORICOS(REGISTRO_CUIT)

        Try

            If TypeOf drowIMPORTADO.FECHA Is String Then
                Dim result As Date
                Dim resultado = Date.TryParse(drowIMPORTADO.FECHA.ToString, result)
                If resultado = False Then
                    drowIMPORTADO.X_ERRORR = True
                    drowIMPORTADO.X_OBSERVACIONES = "1010 La columna fecha no pudo convertirse, es posible que el formato no sea de tipo fecha o que el formato no está conforme a la configuración regional de Windows (fallo en DateTime.TryParse())."
                    Return False
                End If
            End If

            If Format(CDate(drowIMPORTADO.FECHA), "yyyy/MM") > GetPeriodoYYYYMM(LI_PERIODO_ACTIVO()) Then
                drowIMPORTADO.X_ERRORR = True
                drowIMPORTADO.X_OBSERVACIONES = "1020 La fecha del comprobante excede el período activo."
                Return False
            End If

            Dim result1 As Short

            Dim resultado1 = Short.TryParse(drowIMPORTADO.TIPO_COMPROBANTE.ToString, result1)
            If resultado1 = False Then
                drowIMPORTADO.X_ERRORR = True
                drowIMPORTADO.X_OBSERVACIONES = "1030 El tipo de comprobante no tiene el formato esperado (99 - DESC TIPO) codigo, guión y descripción."
                Return False
            End If

            Dim dr As DataRow()
            dr = dTIPOS_COMPROBANTE.Select("TIPO_AFIP = " & result1.ToString)

            If dr.Count = 0 Then
                drowIMPORTADO.X_ERRORR = True
                drowIMPORTADO.X_OBSERVACIONES = "1040 El código de comprobante leido no se encuentra en la tabla de comprobantes de CP."
                Return False
            End If

            If TraducirTipoDocumento(drowIMPORTADO.TIPO_DOCUMENTO.ToString) = Short.MinValue Then
                drowIMPORTADO.X_ERRORR = True
                drowIMPORTADO.X_OBSERVACIONES = "1050 El tipo de documento no existe en la tabla de tipos de documento de CP."
                Return False
            End If

            Dim drCOMPROBANTE As DataRow = dr(0)
            Dim TIPO_COMPROBANTE_CP As Short = drCOMPROBANTE("TIPO")

            'verifico si el vendedor existe en la tabla de personas
            If oLI_TABLA_PERSONAS.EXISTE(LI_TiposDocumentoENUM.CUIT, drowIMPORTADO.NUMERO_DOCUMENTO.TrimStart("0")) = False Then
                drowIMPORTADO.X_EXISTE_PERSONA = False
                drowIMPORTADO.X_ERRORR = True
                drowIMPORTADO.X_OBSERVACIONES = "1060 El vendedor no se encuentra en la tabla de Personas del sistema."
                Return False
            End If

            Dim DatosPersona As DataRow = oLI_TABLA_PERSONAS.SELECT_ROW(drowIMPORTADO.NUMERO_DOCUMENTO)

            drowIMPORTADO.X_EXISTE_PERSONA = True

            ' CShort on a DBNull province throws, so a missing province reaches the Catch with the
            ' exception message, not the 1070 text.
            If CShort(DatosPersona("CODIGO_PROVINCIA")) = 0 Then
                drowIMPORTADO.X_ERRORR = True
                drowIMPORTADO.X_OBSERVACIONES = "1070 Indique el código de provincia en la tabla de personas necesario para establecer jurisdicción."
                Return False
            End If

            If oLI_COMPRAS_FACTURAS.EXISTE(LI_ANIO_ACTIVADO, TIPO_COMPROBANTE_CP, TraducirTipoDocumento(drowIMPORTADO.TIPO_DOCUMENTO.ToString), drowIMPORTADO.NUMERO_DOCUMENTO, drowIMPORTADO.PUNTO_VENTA, drowIMPORTADO.NUMERO) = True Then
                drowIMPORTADO.X_ERRORR = True
                drowIMPORTADO.X_OBSERVACIONES = "1110 El comprobante ya se encuentra grabado en el sistema."
                Return False
            End If

            If drowIMPORTADO.MONEDA <> "$" And drowIMPORTADO.MONEDA <> "PES" Then
                drowIMPORTADO.X_ERRORR = True
                drowIMPORTADO.X_OBSERVACIONES = "1120 El tipo de moneda no es $ Pesos y no es compatible."
                Return False
            End If

            ' Same source choice as the general validator: history when the preference is off,
            ' seller province when it is on.
            If OBTENER_DATOS_HISTORICOS_VALIDADO = False Then

                Dim CODIGO_JURISDICCION = IMPORTAR_CONVERTIR_AUTOCOMPLETAR_CODIGO_JURISDICCION(TraducirTipoDocumento(drowIMPORTADO.TIPO_DOCUMENTO.ToString), drowIMPORTADO.NUMERO_DOCUMENTO)

                If CODIGO_JURISDICCION <> Nothing Then
                    drowIMPORTADO.X_CODIGO_JURISDICCION = CODIGO_JURISDICCION
                    drowIMPORTADO.X_OBSERVACIONES = "Código de concepto autocompletado consultando el historial"
                End If

            Else

                drowIMPORTADO.X_CODIGO_JURISDICCION = DatosPersona("CODIGO_PROVINCIA") 'desde persona

            End If

            ' Without the empty-text test, a blank stored default assigns "" and leaves the row to
            ' the history lookup or to 1130.
            If drowIMPORTADO.X_CODIGO_CONCEPTO = "" And drowTABLA_CUITS("LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_CODIGO_CONCEPTO") IsNot DBNull.Value Then

                drowIMPORTADO.X_CODIGO_CONCEPTO = drowTABLA_CUITS("LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_CODIGO_CONCEPTO").ToString
                drowIMPORTADO.X_OBSERVACIONES = "Código de concepto autocompletado con el código general"

            End If

            'si no vino el codigo de concepto y OBTENER_DATOS_HISTORICOS = True autocompleto el concepto con el ultimo usado
            If drowIMPORTADO.X_CODIGO_CONCEPTO = "" And OBTENER_DATOS_HISTORICOS_VALIDADO = True Then

                Dim CODIGO_CONCEPTO = IMPORTAR_CONVERTIR_AUTOCOMPLETAR_CODIGO_CONCEPTO(TraducirTipoDocumento(drowIMPORTADO.TIPO_DOCUMENTO.ToString), drowIMPORTADO.NUMERO_DOCUMENTO)

                If CODIGO_CONCEPTO <> "" Then
                    drowIMPORTADO.X_CODIGO_CONCEPTO = CODIGO_CONCEPTO
                    drowIMPORTADO.X_OBSERVACIONES = "Código de concepto autocompletado consultando el historial"
                End If

            End If

            If drowIMPORTADO.X_CODIGO_CONCEPTO = "" Then
                drowIMPORTADO.X_ERRORR = True
                drowIMPORTADO.X_OBSERVACIONES = "1130 Falta establecer el código de concepto."
                Return False
            End If

            'verifica el tipo de iva
            Dim drTiposConcepto As DataRow = dTABLA_CONCEPTOS.Select("CODIGO = '" & drowIMPORTADO.X_CODIGO_CONCEPTO.ToString.Trim.Replace("'", "''") & "'")(0)

            ' An unknown concept code throws at the (0) index above and is reported through the
            ' Catch.
            If drTiposConcepto("TIPO_CREDITO_FISCAL_IVA") Is DBNull.Value Then
                drowIMPORTADO.X_ERRORR = True
                drowIMPORTADO.X_OBSERVACIONES = "1140 El código indicado no tiene asignado el tipo de crédito fiscal."
                Return False
            End If

            If drowIMPORTADO.IMPORTE_IVA_COMPUTABLE > drowIMPORTADO.IMPORTE_IVA Then

                ' Same 0.1 percent tolerance on computable over liquidated IVA as the general
                ' validator.
                Dim dif = ((drowIMPORTADO.IMPORTE_IVA_COMPUTABLE - drowIMPORTADO.IMPORTE_IVA) / drowIMPORTADO.IMPORTE_IVA) * 100
                If dif > 0.1 Then

                    drowIMPORTADO.X_ERRORR = True
                    drowIMPORTADO.X_OBSERVACIONES = "El importe IVA computable supera al importe IVA liquidado."
                    Return False

                End If

            End If

            Dim LETRA_COMPROBANTE As String = drCOMPROBANTE("LETRA").ToString

            If LETRA_COMPROBANTE <> "B" And LETRA_COMPROBANTE <> "C" Then

                ' The total is always used as the divisor here; a mismatch above 0.01 percent
                ' rejects the row, as in the general validator.
                If (Math.Abs(drowIMPORTADO.IMPORTE_TOTAL - (drowIMPORTADO.IMPORTE_GRAVADO +
                              drowIMPORTADO.IMPORTE_EXENTO +
                              drowIMPORTADO.IMPORTE_NO_GRAVADO +
                              drowIMPORTADO.IMPORTE_IVA +
                              drowIMPORTADO.IMPORTE_IMPUESTOS_INTERNOS +
                              drowIMPORTADO.IMPORTE_OTROS_TRIBUTOS +
                              drowIMPORTADO.IMPORTE_PERCEPCION_IVA +
                              drowIMPORTADO.IMPORTE_PERCEPCION_IIBB +
                              drowIMPORTADO.IMPORTE_PERCEPCION_MUNICIPAL +
                              drowIMPORTADO.IMPORTE_PERCEPCION_PERCEPCION_NACIONAL)) / drowIMPORTADO.IMPORTE_TOTAL) * 100 > 0.01 Then

                    drowIMPORTADO.X_ERRORR = True
                    drowIMPORTADO.X_OBSERVACIONES = "La suma de importes gravado, exento, no gravado, iva, percepciones, impuestos internos y otros tributos no coincide con el total del comprobante."
                    Return False

                End If

            End If

        Catch ex As Exception

            ' Any exception rejects the row with its message as the reason.
            drowIMPORTADO.X_ERRORR = True
            drowIMPORTADO.X_OBSERVACIONES = ex.Message
            Return False

        End Try
        'acá se hace correccion por diferencia de centavos

        If drowIMPORTADO.IMPORTE_IVA_COMPUTABLE > drowIMPORTADO.IMPORTE_IVA Then

            ' Clamps computable IVA to liquidated IVA after the tolerance check passed.
            drowIMPORTADO.IMPORTE_IVA_COMPUTABLE = drowIMPORTADO.IMPORTE_IVA

        End If

        ' Success clears any autocomplete note left in X_OBSERVACIONES.
        drowIMPORTADO.X_ERRORR = False
        drowIMPORTADO.X_OBSERVACIONES = ""

        validado = True
        Return validado

    End Function


    ''' <summary>
    ''' Recolours every grid row from its error cell: light salmon for flagged rows, white
    ''' otherwise. Rows are reset each pass, so running it again after fixes clears old highlights.
    ''' </summary>
    Private Sub PINTAR_ERRORES()

        For r = 0 To dg.Rows.Count - 1
            ' CBool reads the cell value by the error column's name, so the colour follows
            ' whatever that cell currently holds.
            If CBool(dg.Rows(r).Cells(dgcX_ERROR.Name).Value) Then

                For i = 0 To dg.Columns.Count - 1
                    ' The style is set on each cell, so every column of the row is painted.
                    dg.Rows(r).Cells(i).Style.BackColor = Color.LightSalmon
                Next

            Else

                For i = 0 To dg.Columns.Count - 1
                    ' Passing rows are set back to white so a row that was fixed loses its earlier
                    ' highlight.
                    dg.Rows(r).Cells(i).Style.BackColor = Color.White
                Next

            End If
        Next

    End Sub

End Class
