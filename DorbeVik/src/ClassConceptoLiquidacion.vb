Imports GalteMex
Imports GalteMex.mSJ_TIPOS

''' <summary>
''' Contiene la unidad logica de la liquidacion para un concepto
''' </summary>
''' <remarks>Solo son accesibles las propiedades tal como se ocultan por defecto (friend). Para todas las propiedades hay un metodo como this.ValorXXXXX() </remarks>
Public Class ClassConceptoLiquidacion

    'los miembros nombrados en minúsculas son buffers para las variables de cálculo
    'las variables _nombre_manual son equivalentes al cuadro 'Editor' que existe en stand alone para modificar los valores de un concepto
    'mantenemos la idea de _nombre_manual para modificar valores por user forms y validaciones para forzar valores
    ' -- conceptos generales
    Public Codigo As Integer
    Public descripcion As String
    Public tipo As Byte
    Public tipo_dejos As Byte
    Public print_cantidad As Boolean = False
    Public print_precio As Boolean = False
    Public print_porcentaje As Boolean = False
    Public computa_SAC As Boolean = False
    Public tipo_ganancias As Byte = 0
    Public prorratear_ganancias As Boolean = False
    Public redondear As Boolean = False
    Public tipo_sicoss As Integer = 0
    ''' <summary>
    ''' Indices 1 to 9 are filled from the constructor; index 0 is never set and stays False.
    ''' </summary>
    Public sicoss_ri(9) As Boolean
    'variables BUFFER, se resetean durante un calculo automaticamente
    Public _incluir As Int16 = Int16.MinValue
    Public _valido As Int16 = Int16.MinValue
    Public _importe As Decimal = Decimal.MinValue 'defino como Nothing a los decimales
    Public _porcentaje As Decimal = Decimal.MinValue 'defino como Nothing a los decimales
    Public _precio As Decimal = Decimal.MinValue 'defino como Nothing a los decimales
    Public _cantidad As Decimal = Decimal.MinValue 'defino como Nothing a los decimales
    Public _monto As Decimal = Decimal.MinValue 'defino como Nothing a los decimales
    Public _activo As Int16 = Int16.MinValue 'Defino como Nothing a los int16
    'variables de bloqueo de completitud de cálculo
    Public __calculo_incluir As Byte = 0
    Public __calculo_valido As Byte = 0
    Public __calculo_importe As Byte = 0
    Public __calculo_porcentaje As Byte = 0
    Public __calculo_precio As Byte = 0
    Public __calculo_cantidad As Byte = 0
    Public __calculo_monto As Byte = 0
    Public __calculo_activo As Byte = 0
    'variables miembro, se deben setear antes del proceso de calculo
    Public mensaje_valido As String = ""
    'variables de modificacion manual
    Public _incluir_manual As Int16 = Int16.MinValue
    Public _valido_manual As Int16 = Int16.MinValue
    Public _importe_manual As Decimal = Decimal.MinValue 'defino como Nothing a los decimales
    Public _porcentaje_manual As Decimal = Decimal.MinValue 'defino como Nothing a los decimales
    Public _precio_manual As Decimal = Decimal.MinValue 'defino como Nothing a los decimales
    Public _cantidad_manual As Decimal = Decimal.MinValue 'defino como Nothing a los decimales
    Public _monto_manual As Decimal = Decimal.MinValue 'defino como Nothing a los decimales
    Public _activo_manual As Int16 = Int16.MinValue 'Defino como Nothing a los int16

    'Propiedades publicas referencias
    Public bref_importe As Boolean = False
    Public bref_porcentaje As Boolean = False
    Public bref_precio As Boolean = False
    Public bref_cantidad As Boolean = False
    Public bref_monto As Boolean = False
    Public bref_incluir As Boolean = False
    Public bref_valido As Boolean = False

    ''' <summary>
    ''' tipo_sicoss takes the enum value as an Integer. The nine flags map to sicoss_ri(1)
    ''' through sicoss_ri(9).
    ''' </summary>
    Public Sub New(ByVal pCodigo As Integer, ByVal pDescripcion As String, ByVal pTipo As Byte, ByVal pTipo_dejos As Byte, ByVal pPrint_porcentaje As Boolean, ByVal pPrint_precio As Boolean, ByVal pPrint_cantidad As Boolean, ByVal pSac As Boolean, ByVal pRedondear As Boolean, ByVal pTipo_sicoss As SJ_TiposConceptoSicossENUM, ByVal pMensaje_valido As String, ByVal pTipo_ganancias As Byte, ByVal pProrratear_ganancias As Boolean, sicoss_r1 As Boolean, sicoss_r2 As Boolean, sicoss_r3 As Boolean, sicoss_r4 As Boolean, sicoss_r5 As Boolean, sicoss_r6 As Boolean, sicoss_r7 As Boolean, sicoss_r8 As Boolean, sicoss_r9 As Boolean)
        Codigo = pCodigo
        descripcion = pDescripcion
        tipo = pTipo
        tipo_dejos = pTipo_dejos
        print_porcentaje = pPrint_porcentaje
        print_precio = pPrint_precio
        print_cantidad = pPrint_cantidad
        computa_SAC = pSac
        redondear = pRedondear
        tipo_sicoss = pTipo_sicoss
        mensaje_valido = pMensaje_valido
        tipo_ganancias = pTipo_ganancias
        prorratear_ganancias = pProrratear_ganancias
        sicoss_ri(1) = sicoss_r1
        sicoss_ri(2) = sicoss_r2
        sicoss_ri(3) = sicoss_r3
        sicoss_ri(4) = sicoss_r4
        sicoss_ri(5) = sicoss_r5
        sicoss_ri(6) = sicoss_r6
        sicoss_ri(7) = sicoss_r7
        sicoss_ri(8) = sicoss_r8
        sicoss_ri(9) = sicoss_r9
    End Sub
    ''' <summary>
    ''' Retorna el codigo del concepto con el que fue creada la instancia.
    ''' </summary>
    Public Function CODI() As Integer
        Return Codigo
    End Function
    ''' <summary>
    ''' Retorna TRUE o FALSE dependiendo
    ''' del grado de activacion del
    ''' concepto.
    ''' </summary>
    Public Function Activo() As Boolean
        ' _activo caches the result until ResetBuffer. Every value and the include and valid
        ' checks call Activo first, so the table search runs once per calculation.
        If _activo <> Int16.MinValue Then
            Return _activo = 1
        ElseIf _activo_manual <> Int16.MinValue Then
            __calculo_activo = 1
            _activo = _activo_manual
            Return _activo = 1
        Else


            'Determino si el concepto fue activado en "liquidacion-legajos-conceptos-activo"
            Dim dr As DataRow

            ' Rows.Find needs each table's primary key to be the concept code, or it throws.
            ' The first table that holds the code wins, so these checks must stay in this
            ' order.
            dr = dtLiquidacion_legajos_conceptos_activo.Rows.Find(Codigo)
            If Not IsNothing(dr) Then
                __calculo_activo = 2
                _activo = 1
                Return True
            End If

            'Determinamos si el concepto fue ACTIVADO en "liquidacion-legajos-conceptos-incluir"
            dr = dtLiquidacion_legajos_conceptos_incluir.Rows.Find(Codigo)
            If Not IsNothing(dr) Then
                __calculo_activo = 2
                _activo = 1
                Return True
            End If


            'Determinamos si el concepto fue ACTIVADO en "liquidacion-legajos-conceptos-importe"
            dr = dtLiquidacion_legajos_conceptos_importe.Rows.Find(Codigo)
            If Not IsNothing(dr) Then
                __calculo_activo = 2
                _activo = 1
                Return True
            End If


            'Determinamos si el concepto fue ACTIVADO en "liquidacion-legajos-conceptos-porcentaje"
            dr = dtLiquidacion_legajos_conceptos_porcentaje.Rows.Find(Codigo)
            If Not IsNothing(dr) Then
                __calculo_activo = 2
                _activo = 1
                Return True
            End If


            'Determinamos si el concepto fue ACTIVADO en "liquidacion-legajos-conceptos-precio"
            dr = dtLiquidacion_legajos_conceptos_precio.Rows.Find(Codigo)
            If Not IsNothing(dr) Then
                __calculo_activo = 2
                _activo = 1
                Return True
            End If


            'Determinamos si el concepto fue ACTIVADO en "liquidacion-legajos-conceptos-cantidad"
            dr = dtLiquidacion_legajos_conceptos_cantidad.Rows.Find(Codigo)
            If Not IsNothing(dr) Then
                __calculo_activo = 2
                _activo = 1
                Return True
            End If

            'Determinamos si el concepto fue ACTIVADO en la tabla
            'Liquidacion-legajos-conceptos-monto
            dr = dtLiquidacion_legajos_conceptos_monto.Rows.Find(Codigo)
            If Not IsNothing(dr) Then
                __calculo_activo = 2
                _activo = 1
                Return True
            End If

            'Determinamos SI el concepto fue ACTIVADO en la tabla
            ' Liquidacion-legajos-conceptos-valido

            dr = dtLiquidacion_legajos_conceptos_valido.Rows.Find(Codigo)
            If Not IsNothing(dr) Then
                __calculo_activo = 2
                _activo = 1
                Return True
            End If

            '' de aca pasan los conceptos que requieren un tipo de liquidacion
            Dim modo_desactivado_actual As Boolean = False
            'Determinamos si el concepto esta prohibido para el TIPO de liquidación
            dr = dtConceptos_tipo_liquidacion.Rows.Find(Codigo)
            If Not IsNothing(dr) Then
                modo_desactivado_actual = True
            End If

            'Determinamos si el concepto es INACTIVABLE Y ESTA PROHIBIDO en el
            'LIQUIDACION-conceptos-activo
            dr = dtLiquidacion_conceptos_activo.Rows.Find(Codigo)
            If Not IsNothing(dr) Then
                modo_desactivado_actual = True
            End If

            'Determinamos si el concepto es INACTIVABLE Y ESTA PROHIBIDO en el
            'LIQUIDACION-conceptos-incluir
            dr = dtLiquidacion_conceptos_incluir.Rows.Find(Codigo)
            If Not IsNothing(dr) Then
                modo_desactivado_actual = True
            End If

            'Determinamos si el concepto es INACTIVABLE Y ESTA PROHIBIDO en el
            'LIQUIDACION-conceptos-importe
            dr = dtLiquidacion_conceptos_importe.Rows.Find(Codigo)
            If Not IsNothing(dr) Then
                modo_desactivado_actual = True
            End If


            'Determinamos si el concepto es INACTIVABLE Y ESTA PROHIBIDO en el
            'LIQUIDACION-conceptos-porcentaje
            dr = dtLiquidacion_conceptos_porcentaje.Rows.Find(Codigo)
            If Not IsNothing(dr) Then
                modo_desactivado_actual = True
            End If

            'Determinamos si el concepto es INACTIVABLE Y ESTA PROHIBIDO en el
            'LIQUIDACION-conceptos-precio
            dr = dtLiquidacion_conceptos_precio.Rows.Find(Codigo)
            If Not IsNothing(dr) Then
                modo_desactivado_actual = True
            End If

            'Determinamos si el concepto es INACTIVABLE Y ESTA PROHIBIDO en el
            'LIQUIDACION-conceptos-cantidad
            dr = dtLiquidacion_conceptos_cantidad.Rows.Find(Codigo)
            If Not IsNothing(dr) Then
                modo_desactivado_actual = True
            End If


            'Determinamos si el concepto es INACTIVABLE Y ESTA PROHIBIDO en el
            'LIQUIDACION-conceptos-monto
            dr = dtLiquidacion_conceptos_monto.Rows.Find(Codigo)
            If Not IsNothing(dr) Then
                modo_desactivado_actual = True
            End If

            'Determinamos si el concepto es INACTIVABLE Y ESTA PROHIBIDO en el
            'LIQUIDACION-conceptos-valido
            dr = dtLiquidacion_conceptos_valido.Rows.Find(Codigo)
            If Not IsNothing(dr) Then
                modo_desactivado_actual = True
            End If


            '' ================================================================
            '' ================================================================
            '' (2018.05.08) CONCEPTOS MENSUALES -------------------------------
            '' ================================================================
            '' ================================================================
            'Determinamos si el concepto fue activado en el legajo: "legajos-conceptos-mensuales-activo"
            dr = dtLegajos_conceptos_mensuales_activo.Rows.Find(Codigo)
            ' Each monthly table activates the concept only when the flag above is set. A
            ' monthly row for a concept that is not listed for the settlement type or
            ' settlement is ignored, and the search moves on.
            If modo_desactivado_actual = True And Not IsNothing(dr) Then
                __calculo_activo = 4
                _activo = 1
                Return True
            End If

            'Determinamos si el concepto fue ACTIVADO en la tabla legajos-conceptos-mensuales-incluir
            dr = dtLegajos_conceptos_mensuales_incluir.Rows.Find(Codigo)
            If modo_desactivado_actual = True And Not IsNothing(dr) Then
                __calculo_activo = 4
                _activo = 1
                Return True
            End If

            'Determinamos si el concepto fue ACTIVADO en la tabla legajos-conceptos-mensuales-cantidad
            dr = dtLegajos_conceptos_mensuales_cantidad.Rows.Find(Codigo)
            If modo_desactivado_actual = True And Not IsNothing(dr) Then
                __calculo_activo = 4
                _activo = 1
                Return True
            End If

            'Determinamos si el concepto fue activado en la tabla LEGAJOS-CONCEPTOS-MENSUALES-IMPORTE
            dr = dtLegajos_conceptos_mensuales_importe.Rows.Find(Codigo)
            If modo_desactivado_actual = True And Not IsNothing(dr) Then
                __calculo_activo = 4
                _activo = 1
                Return True
            End If


            'Determinamos si el concepto fue activado en la tabla LEGAJOS-CONCEPTOS-MENSUALES-MONTO
            dr = dtLegajos_conceptos_mensuales_monto.Rows.Find(Codigo)
            If modo_desactivado_actual = True And Not IsNothing(dr) Then
                __calculo_activo = 4
                _activo = 1
                Return True
            End If

            'Determinamos si el concepto fue activado en la tabla LEGAJOS-CONCEPTOS-MENSUALES-PORCENTAJE
            dr = dtLegajos_conceptos_mensuales_porcentaje.Rows.Find(Codigo)
            If modo_desactivado_actual = True And Not IsNothing(dr) Then
                __calculo_activo = 4
                _activo = 1
                Return True
            End If

            'Determinamos si el concepto fue activado en la tabla LEGAJOS-CONCEPTOS-MENSUALES-PRCIO
            dr = dtLegajos_conceptos_mensuales_precio.Rows.Find(Codigo)
            If modo_desactivado_actual = True And Not IsNothing(dr) Then
                __calculo_activo = 4
                _activo = 1
                Return True
            End If

            'Determinamos si el concepto fue activado en la tabla LEGAJOS-CONCEPTOS-MENSUALES-VALIDO
            dr = dtLegajos_conceptos_mensuales_valido.Rows.Find(Codigo)
            If modo_desactivado_actual = True And Not IsNothing(dr) Then
                __calculo_activo = 4
                _activo = 1
                Return True
            End If

            'Determinamos si el concepto est vigente
            dr = dtLegajos_conceptos_fijos_vigencia.Rows.Find(Codigo)
            ' A row in the fixed validity table ends the search either way: the concept is
            ' active or inactive by period, and the agreement table below is never consulted
            ' for it.
            If modo_desactivado_actual = True And Not IsNothing(dr) Then
                'el concepto se encuentra activado en la tabla de conceptos fijos por legajo
                'procedemos a evaluar la vigencia del mismo 
                'la cual deberia quedar resguardada en la tabla denominada 
                'legajos-conceptos-fijos-vigencia

                'en base a ello, determinamos si la vigencia de pago de importe esta en 
                'el rango definido por el usuario
                If GetPeriodoYYYYMM(vigencia_conceptos_fijos_desde) > Format(M_PERIODO.ANIO, "0000") & "/" & Format(M_PERIODO.MES, "00") Then
                    'estamos antes del inicio de la vigencia de pago
                    _activo = 0
                    Return False
                Else
                    'bajo conceptos_fijos_legajo
                    'la liquidacion se ve obligada a pagar
                    'el concepto desde la fecha ANTERIOR 

                    If GetPeriodoYYYYMM(vigencia_conceptos_desde) > Format(M_PERIODO.ANIO, "0000") & "/" & Format(M_PERIODO.MES, "00") Then
                        'salimos cuando el concepto es inferior al mes calculado
                        _activo = 0
                        Return False

                    Else

                        'en concepto debe incluirse en la liquidacion
                        __calculo_activo = 5
                        _activo = 1
                        Return True

                    End If

                End If
            End If
            '' ================================================================
            '' ================================================================
            '' (2018.05.08) CONCEPTOS POR CONVENIO ----------------------------
            '' ================================================================
            '' ================================================================
            'Determinamos si el concepto fue activado por el convenio de la liquidacion
            dr = dtConceptos_convenio.Rows.Find(Codigo)
            ' The agreement source is reached only when there is no fixed validity row. Like
            ' the monthly sources, it also needs the type or settlement flag.
            If modo_desactivado_actual = True And Not IsNothing(dr) Then
                __calculo_activo = 6
                _activo = 1
                Return True

            End If
            ' Inactive results never set __calculo_activo, so it keeps whatever value it had
            ' from an earlier calculation.
            _activo = 0
            Return False


        End If
    End Function

    ''' <summary>
    ''' Para ser usada en la generacion de indicadores o 
    ''' en reportes de liquidacion
    ''' Retorna un "valor de retorno registrado de monto" 
    ''' o un valor calculado en caso de 
    ''' un requerimeinto por primera vez.
    ''' Esta funcion hace un llamado a la funcion "Monto()",
    ''' a la cual le es poosible 
    ''' hacerle reset.
    ''' </summary>
    ''' <remarks>Esta funcion considera los casos de fallo de calculo</remarks>
    Public Function ValorMonto() As Decimal

        ' When the calculation has failed, this returns Decimal.MinValue and leaves _monto as
        ' it was.
        If FALLA_CALCULO Then
            Return Decimal.MinValue

        ElseIf Me.Incluir() = 0 Then
            _monto = 0.0
            Return _monto

        Else
            _monto = Monto()
            Return _monto
        End If

    End Function

    ''' <summary>
    ''' Si el valor del importe a sido buscado ya, retorna el valor hallado
    ''' si no lo ha sido, retorna un valor determinado por modificacion manual
    ''' o por los datasets
    ''' </summary>
    Public Overridable Function Monto() As Decimal

        ' Decimal.MinValue means "not computed". A real amount equal to Decimal.MinValue
        ' cannot be cached or entered manually.
        If _monto <> Decimal.MinValue Then
            'si la función fue llamada previamente, retorna el valor llamado
            'previamente por el buffer
            Return _monto
        End If

        If Not Me.Activo Then
            _monto = 0.0
            Return _monto
        End If


        'Controlamos SI tuvo algún cambio en el valor del importe por parte del coordinador
        'Alteración manual del importe
        If _monto_manual <> Decimal.MinValue Then
            __calculo_monto = 1
            'Asignamos el valor INGRESADO manualmente
            _monto = _monto_manual
            ' Monto is the only value that goes through Redondeo51 when redondear is set.
            ' Importe, Porcentaje, Precio and Cantidad are returned as found.
            If redondear Then
                _monto = Redondeo51(_monto, 2)
            End If
            Return _monto
        End If

        'Inicializamos la sentencia en el caso de no encontrar el valor del importe
        'Determinamos si el concepto fue incluido EN LA TABLA "Liquidacion-legajos-conceptos-monto"
        Dim dr As DataRow

        dr = dtLiquidacion_legajos_conceptos_monto.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            'el concepto se informó como valor de percepción persistente para la
            'liquidacion
            __calculo_monto = 2
            ' CDec throws on a DBNull column, so the row must carry a value.
            _monto = CDec(dr("monto"))
            If redondear Then
                _monto = Redondeo51(_monto, 2)
            End If
            Return _monto
        End If

        ' The settlement-wide row is used when the settlement-employee table has no row. This
        ' holds even though such a row does not activate the concept by itself.
        dr = dtLiquidacion_conceptos_monto.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            __calculo_monto = 3
            _monto = CDec(dr("monto"))
            If redondear Then
                _monto = Redondeo51(_monto, 2)
            End If
            Return _monto
        End If

        '' ================================================================
        '' ================================================================
        '' (2018.05.08) CONCEPTOS MENSUALES -------------------------------
        '' ================================================================
        '' ================================================================

        'Determinamos si el concepto fue definido en la tabla "legajos-conceptos-mensuales-monto"
        dr = dtLegajos_conceptos_mensuales_monto.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            'el concepto se informó como valor de percepción persistente para la
            'liquidacion
            __calculo_monto = 4
            _monto = CDec(dr("monto"))
            If redondear Then
                _monto = Redondeo51(_monto, 2)
            End If
            Return _monto
        End If

        'Determinamos si el concepto fue definido en la tabla "legajos-conceptos-fijos-monto"
        dr = dtLegajos_conceptos_FIJOS_monto.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            'el concepto se informó como valor de percepción
            __calculo_monto = 5
            _monto = CDec(dr("monto"))
            If redondear Then
                _monto = Redondeo51(_monto, 2)
            End If
            Return _monto
        End If

        'Si llegamos hasta aca, el importe no fue definido por el usuario. 
        'No consideramos un fallo en el cálculo
        __calculo_monto = 6
        ' Leaving the buffer at Decimal.MinValue makes every later call repeat all the
        ' lookups. Callers receive Decimal.MinValue, not 0, for "not defined".
        _monto = Decimal.MinValue
        Return _monto
    End Function

    ''' <summary>
    ''' Para ser usada en la generacion de indicadores o 
    ''' en reportes de liquidacion
    ''' Retorna un "valor de retorno registrado de importe" 
    ''' o un valor calculado en caso de 
    ''' un requerimeinto por primera vez.
    ''' Esta funcion hace un llamado a la funcion "Importe()",
    ''' a la cual le es poosible 
    ''' hacerle reset.
    ''' </summary>
    ''' <remarks>Esta funcion considera los casos de fallo de calculo</remarks>
    Public Function ValorImporte() As Decimal

        If FALLA_CALCULO Then
            Return Decimal.MinValue
        ElseIf Me.Incluir() = 0 Then
            _importe = 0.0
            Return _importe
        Else
            _importe = Importe()
            Return _importe
        End If

    End Function

    ''' <summary>
    ''' Si el valor del importe a sido buscado ya, retorna el valor hallado
    ''' si no lo ha sido, retorna un valor determinado por modificacion manual
    ''' o por los datasets
    ''' </summary>
    Public Overridable Function Importe() As Decimal

        If _importe <> Decimal.MinValue Then
            'si la función fue llamada previamente, retorna el valor llamado
            'previamente por el buffer
            Return _importe
        End If

        ' Same search order as Monto, but without rounding: manual, settlement-employee,
        ' settlement, monthly, fixed.
        If Not Me.Activo Then
            _importe = 0.0
            Return _importe
        End If


        'Controlamos SI tuvo algún cambio en el valor del importe por parte del coordinador
        'Alteración manual del importe
        If _importe_manual <> Decimal.MinValue Then
            __calculo_importe = 1
            'Asignamos el valor INGRESADO manualmente
            _importe = _importe_manual
            Return _importe
        End If

        'Inicializamos la sentencia en el caso de no encontrar el valor del importe
        'Determinamos si el concepto fue incluido EN LA TABLA "Liquidacion-legajos-conceptos-importe"
        Dim dr As DataRow

        dr = dtLiquidacion_legajos_conceptos_importe.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            'el concepto se informó como valor de percepción persistente para la
            'liquidacion
            __calculo_importe = 2
            _importe = CDec(dr("importe"))
            Return _importe
        End If

        dr = dtLiquidacion_conceptos_importe.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            __calculo_importe = 3
            _importe = CDec(dr("importe"))
            Return _importe
        End If

        'Determinamos si el concepto fue definido en la tabla "legajos-conceptos-mensuales-importe"
        dr = dtLegajos_conceptos_mensuales_importe.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            'el concepto se informó como valor de percepción persistente para la
            'liquidacion
            __calculo_importe = 4
            _importe = CDec(dr("importe"))
            Return _importe
        End If



        'Determinamos si el concepto fue definido en la tabla "legajos-conceptos-FIJOS-importe"
        dr = dtLegajos_conceptos_FIJOS_importe.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            'el concepto se informó como valor de percepción
            __calculo_importe = 5
            _importe = CDec(dr("importe"))
            Return _importe
        End If

        'Si llegamos hasta aca, el importe no fue definido por el usuario. 
        'No consideramos un fallo en el cálculo
        __calculo_importe = 6
        _importe = Decimal.MinValue
        Return _importe
    End Function

    Public Function ValorPorcentaje() As Decimal

        ' A failed calculation returns Decimal.MinValue, and Incluir 0 forces 0, exactly as in
        ' ValorMonto.
        If FALLA_CALCULO Then
            Return Decimal.MinValue
        ElseIf Me.Incluir() = 0 Then
            _porcentaje = 0.0
            Return _porcentaje
        Else
            _porcentaje = Porcentaje()
            Return _porcentaje
        End If
    End Function

    ''' <summary>
    ''' Retorna el valor del porcentaje
    ''' definido por los datasets, la alteración manual o
    ''' el resultado de un cálculo previo
    ''' </summary>
    ''' <returns></returns>
    Public Overridable Function Porcentaje() As Decimal

        If _porcentaje <> Decimal.MinValue Then
            'si la función fue llamada previamente, retorna el valor llamado
            'previamente por el buffer
            Return _porcentaje
        End If

        ' Same search order as Importe, reading the "porcentaje" column.
        If Not Me.Activo Then
            _porcentaje = 0.0
            Return _porcentaje
        End If


        'Controlamos SI tuvo algún cambio en el valor del importe por parte del coordinador
        'Alteración manual del importe
        If _porcentaje_manual <> Decimal.MinValue Then
            __calculo_porcentaje = 1
            'Asignamos el valor INGRESADO manualmente
            _porcentaje = _porcentaje_manual
            Return _porcentaje
        End If

        'Inicializamos la sentencia en el caso de no encontrar el valor del importe
        'Determinamos si el concepto fue incluido EN LA TABLA "Liquidacion-legajos-conceptos-porcentaje"
        Dim dr As DataRow

        dr = dtLiquidacion_legajos_conceptos_porcentaje.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            'el concepto se informó como valor de percepción persistente para la
            'liquidacion
            __calculo_porcentaje = 2
            _porcentaje = CDec(dr("porcentaje"))
            Return _porcentaje
        End If

        dr = dtLiquidacion_conceptos_porcentaje.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            __calculo_porcentaje = 3
            _porcentaje = CDec(dr("porcentaje"))
            Return _porcentaje
        End If

        'Determinamos si el concepto fue definido en la tabla "legajos-conceptos-mensuales-porcentaje"
        dr = dtLegajos_conceptos_mensuales_porcentaje.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            'el concepto se informó como valor de percepción persistente para la
            'liquidacion
            __calculo_porcentaje = 4
            _porcentaje = CDec(dr("porcentaje"))
            Return _porcentaje
        End If


        'Determinamos si el concepto fue definido en la tabla "legajos-conceptos-fijos-porcentaje"
        dr = dtLegajos_conceptos_FIJOS_porcentaje.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            'el concepto se informó como valor de percepción
            __calculo_porcentaje = 5
            _porcentaje = CDec(dr("porcentaje"))
            Return _porcentaje
        End If

        'Si llegamos hasta aca, el porcentaje no fue definido por el usuario. 
        'No consideramos un fallo en el cálculo
        __calculo_porcentaje = 6
        _porcentaje = Decimal.MinValue
        Return _porcentaje
    End Function

    Public Function ValorPrecio() As Decimal

        If FALLA_CALCULO Then
            Return Decimal.MinValue
        ElseIf Me.Incluir() = 0 Then
            _precio = 0.0
            Return _precio
        Else
            _precio = Precio()
            Return _precio
        End If

    End Function

    ''' <summary>
    ''' Retorna el valor del precio
    ''' definido por los datasets, la alteración manual o
    ''' el resultado de un cálculo previo
    ''' </summary>
    ''' <returns></returns>
    Public Overridable Function Precio() As Decimal

        If _precio <> Decimal.MinValue Then
            'si la función fue llamada previamente, retorna el valor llamado
            'previamente por el buffer
            Return _precio
        End If

        ' Same search order as Importe, reading the "precio" column.
        If Not Me.Activo Then
            _precio = 0.0
            Return _precio
        End If

        'Controlamos SI tuvo algún cambio en el valor del importe por parte del coordinador
        'Alteración manual del importe
        If _precio_manual <> Decimal.MinValue Then
            __calculo_precio = 1
            'Asignamos el valor INGRESADO manualmente
            _precio = _precio_manual
            Return _precio
        End If

        'Inicializamos la sentencia en el caso de no encontrar el valor del importe
        'Determinamos si el concepto fue incluido EN LA TABLA "Liquidacion-legajos-conceptos-precio"
        Dim dr As DataRow

        dr = dtLiquidacion_legajos_conceptos_precio.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            'el concepto se informó como valor de percepción persistente para la
            'liquidacion
            __calculo_precio = 2
            _precio = CDec(dr("precio"))
            Return _precio
        End If

        dr = dtLiquidacion_conceptos_precio.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            __calculo_precio = 3
            _precio = CDec(dr("precio"))
            Return _precio
        End If


        'Determinamos si el concepto fue definido en la tabla "legajos-conceptos-mensuales-precio"
        dr = dtLegajos_conceptos_mensuales_precio.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            'el concepto se informó como valor de percepción persistente para la
            'liquidacion
            __calculo_precio = 4
            _precio = CDec(dr("precio"))
            Return _precio
        End If

        'Determinamos si el concepto fue definido en la tabla "legajos-conceptos-fijos-precio"
        dr = dtLegajos_conceptos_FIJOS_precio.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            'el concepto se informó como valor de percepción
            __calculo_precio = 5
            _precio = CDec(dr("precio"))
            Return _precio
        End If


        'Si llegamos hasta aca, el precio no fue definido por el usuario. 
        'No consideramos un fallo en el cálculo
        __calculo_precio = 6
        _precio = Decimal.MinValue
        Return _precio
    End Function

    ''' <summary>
    ''' Retorna el valor de la cantidad con que fue creada la instancia
    ''' </summary>
    Public Function ValorCantidad() As Decimal

        ' The failure check here returns before Cantidad runs, so Cantidad's own check matters
        ' only for direct calls.
        If FALLA_CALCULO Then
            Return Decimal.MinValue
        ElseIf Me.Incluir() = 0 Then
            _cantidad = 0.0
            Return _cantidad
        Else
            _cantidad = Cantidad()
            Return _cantidad
        End If
    End Function

    ''' <summary>
    ''' Retorna el valor de la cantidad 
    ''' </summary>
    Public Overridable Function Cantidad() As Decimal

        ' Unlike the other getters, this one also stops on a failed calculation. It returns
        ' the buffer as it stands, which may still be Decimal.MinValue.
        If FALLA_CALCULO Then
            'cortamos la row del calculo cuando existe un busy flag que indica 
            'que se arrojó un error de código
            Return _cantidad
        End If

        If _cantidad <> Decimal.MinValue Then
            'si la función fue llamada previamente, retorna el valor llamado
            'previamente por el buffer
            Return _cantidad
        End If


        If Not Me.Activo Then
            _cantidad = 0.0
            Return _cantidad
        End If

        'Controlamos SI tuvo algún cambio en el valor del importe por parte del coordinador
        'Alteración manual del importe
        If _cantidad_manual <> Decimal.MinValue Then
            __calculo_cantidad = 1
            'Asignamos el valor INGRESADO manualmente
            _cantidad = _cantidad_manual
            Return _cantidad
        End If

        'Inicializamos la sentencia en el caso de no encontrar el valor del importe
        'Determinamos si el concepto fue incluido EN LA TABLA "Liquidacion-legajos-conceptos-cantidad"
        Dim dr As DataRow


        'control de tablas dinamicas
        dr = dtLiquidacion_legajos_conceptos_cantidad.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            'el concepto se informó como valor de percepción persistente para la
            'liquidacion
            __calculo_cantidad = 2
            _cantidad = CDec(dr("cantidad"))
            Return _cantidad
        End If

        dr = dtLiquidacion_conceptos_cantidad.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            __calculo_cantidad = 3
            _cantidad = CDec(dr("cantidad"))
            Return _cantidad
        End If


        'Determinamos si el concepto fue definido en la tabla "legajos-conceptos-mensuales-cantidad"
        dr = dtLegajos_conceptos_mensuales_cantidad.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            'el concepto se informó como valor de percepción persistente para la
            'liquidacion
            __calculo_cantidad = 4
            _cantidad = CDec(dr("cantidad"))
            Return _cantidad
        End If

        'hemos llegado al estado de haber verificado todas las existencias por moficación manual
        'los campos de texto han sido vaciados. Obviamente también el estado de activos manuales.
        'debemos pasar a verificar si existe información en algiún dataset consultado que me aprente
        'una situacion de inclusión.
        dr = dtLegajos_conceptos_FIJOS_cantidad.Rows.Find(Codigo)
        ' Source codes for __calculo_cantidad: 1 manual, 2 settlement-employee, 3 settlement,
        ' 4 monthly, 5 fixed, 6 none.
        If Not IsNothing(dr) Then
            'el concepto se informó como valor de percepción
            __calculo_cantidad = 5
            _cantidad = CDec(dr("cantidad"))
            Return _cantidad
        End If


        'Si llegamos hasta aca, la cantidad no fue definida por el usuario. 
        'No consideramos un fallo en el cálculo
        __calculo_cantidad = 6
        _cantidad = Decimal.MinValue
        Return _cantidad
    End Function

    ''' <summary>
    ''' Equivalente a 'cls_cal_conceptos.get_valido()'. La diferencia entre este y _valido_manual es
    ''' que valido manual guarda la interaccion del usuario, en tanto que lo manual en el calculo
    ''' es determinado por la logica del codigo de calculo
    ''' </summary>
    Public Overridable Function Valido() As Int16

        ' Source codes for __calculo_valido: 1 manual, 2 and 3 settlement tables, 4 monthly, 5
        ' fixed, 6 none.
        If _valido <> Int16.MinValue Then
            'si la función fue llamada previamente, retorna el valor llamado
            'previamente por el buffer
            Return _valido
        End If

        'Determinamos SI el concepto está activado. Implica revisar si el mismo está en alguna tabla.
        If Not Me.Activo Then
            'para determinar el valido, el concepto debe estar activo.
            _valido = 0
            Return _valido
        End If

        If _valido_manual <> Int16.MinValue Then
            'el concepto fue cargado en forzo manual
            'Asignamos el valor ingresado manualmente
            __calculo_valido = 1
            _valido = _valido_manual
            Return _valido
        End If

        'Determinamos si el concepto fue incluido EN LA TABLA "Liquidacion-legajos-conceptos-valido"
        Dim dr As DataRow

        dr = dtLiquidacion_legajos_conceptos_valido.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            'el concepto se informó como valor de percepción persistente para la
            'liquidacion
            __calculo_valido = 2
            ' For the settlement tables, having a row is enough: the result is 1 and no column
            ' is read.
            _valido = 1
            Return _valido
        End If

        dr = dtLiquidacion_conceptos_valido.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            __calculo_valido = 3
            _valido = 1
            Return _valido
        End If

        'Determinamos si el concepto fue definido en la tabla "legajos-conceptos-mensuales-valido"
        dr = dtLegajos_conceptos_mensuales_valido.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            'el concepto se informó como valor de percepción persistente para la
            'liquidacion
            __calculo_valido = 4
            ' The monthly and fixed tables carry a "valido" column. True or any nonzero value
            ' gives 1, otherwise 0.
            _valido = CShort(IIf(CBool(dr("valido")), 1, 0))
            Return _valido
        End If

        'Determinamos si el concepto fue definido en la tabla "legajos-conceptos-fijos-valido"
        dr = dtLegajos_conceptos_FIJOS_valido.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            'el concepto se informó como valor de percepción
            __calculo_valido = 5
            _valido = CShort(IIf(CBool(dr("valido")), 1, 0))
            Return _valido
        End If

        ' _valido is still Int16.MinValue here and is returned as such, so the next call
        ' repeats the search.
        __calculo_valido = 6
        'Si llegamos hasta aca, el valido no fue definido por el usuario. 
        'No consideramos un fallo en el cálculo
        Return _valido
    End Function

    ''' <summary>
    ''' Equivalente a 'cls_cal_conceptos.get_incluir()'. La diferencia entre este y _incluir_manual es
    ''' que incluir manual guarda la interaccion del usuario, en tanto que lo manual en el calculo
    ''' es determinado por la logica del codigo de calculo
    ''' </summary>
    Public Overridable Function Incluir() As Int16

        ' Source codes for __calculo_incluir: 1 manual, 2 settlement-employee, 3 settlement, 4
        ' monthly, 5 fixed, 6 none. Unlike Valido, every table source reads the "incluir"
        ' column.
        If _incluir <> Int16.MinValue Then
            'si la función fue llamada previamente, retorna el valor llamado
            'previamente por el buffer
            Return _incluir
        End If

        If Not Me.Activo Then
            'para determinar el incluir, el concepto debe estar activo.
            _incluir = 0
            Return _incluir
        End If


        'Controlamos SI tuvo algún cambio en el valor de incluir por parte del coordinador
        If _incluir_manual <> Int16.MinValue Then
            'Asignamos el valor ingresado manualmente
            __calculo_incluir = 1
            _incluir = _incluir_manual
            Return _incluir
        End If

        'Determinamos si el concepto fue incluido EN LA TABLA "Liquidacion-legajos-conceptos-incluir"
        Dim dr As DataRow

        dr = dtLiquidacion_legajos_conceptos_incluir.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            'el concepto se informó como valor de percepción persistente para la
            'liquidacion
            __calculo_incluir = 2
            _incluir = CShort(IIf(CBool(dr("incluir")), 1, 0))
            Return _incluir
        End If

        dr = dtLiquidacion_conceptos_incluir.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            __calculo_incluir = 3
            _incluir = CShort(IIf(CBool(dr("incluir")), 1, 0))
            Return _incluir
        End If


        'Determinamos si el concepto fue definido en la tabla "legajos-conceptos-mensuales-incluir"
        dr = dtLegajos_conceptos_mensuales_incluir.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            'el concepto se informó como valor de percepción persistente para la
            'liquidacion
            __calculo_incluir = 4
            _incluir = CShort(IIf(CBool(dr("incluir")), 1, 0))
            Return _incluir
        End If

        ' hemos llegado al estado de haber verificado todas las existencias por moficación manual
        ' los campos de texto han sido vaciados. Obviamente también el estado de activos manuales.
        ' debemos pasar a verificar si existe información en algiún dataset consultado que me aprente
        ' una situacion de inclusión.


        'Determinamos si el concepto fue definido en la tabla "legajos-conceptos-FIJOS-incluir"
        dr = dtLegajos_conceptos_FIJOS_incluir.Rows.Find(Codigo)
        If Not IsNothing(dr) Then
            'el concepto se informó como valor de percepción
            __calculo_incluir = 5
            _incluir = CShort(IIf(CBool(dr("incluir")), 1, 0))
            Return _incluir

        ElseIf GetPeriodoYYYYMM(vigencia_conceptos_fijos_hasta) < Format(M_PERIODO.ANIO, "0000") & "/" & Format(M_PERIODO.MES, "00") Then
            'salimos cuando el concepto es inferior al mes calculado
            _incluir = 0
            Return _incluir

        ElseIf GetPeriodoYYYYMM(vigencia_conceptos_hasta) < Format(M_PERIODO.ANIO, "0000") & "/" & Format(M_PERIODO.MES, "00") Then
            'A partir de la vigencia de conceptos, simplemente salimos del calculo con FALSE cuando el concepto es inferior al mes calculado.
            'El hecho de existir en la tabla conceptos_fijos, no debe determinar el valor de incluir.
            _incluir = 0
            Return _incluir
        End If

        ' _incluir stays Int16.MinValue, which is not 0, so the Valor functions still compute
        ' the value. The next call repeats the search.
        __calculo_incluir = 6
        'Si llegamos hasta aca, el concepto no fue incluido por el usuario. 
        'No consideramos un fallo en el cálculo
        Return _incluir
    End Function


    ''' <summary>
    ''' Defaults when the concept has no row: start "00/0000", end "99/9999". These go through
    ''' GetPeriodoYYYYMM exactly like table values.
    ''' </summary>
    Public ReadOnly Property vigencia_conceptos_desde() As String
        Get

            Dim dr As DataRow = dtConceptos.Rows.Find(Codigo)
            If Not IsNothing(dr) Then
                Return dr("vigencia_desde").ToString
            Else
                Return "00/0000"
            End If

        End Get
    End Property

    Public ReadOnly Property vigencia_conceptos_hasta() As String
        Get

            Dim dr As DataRow = dtConceptos.Rows.Find(Codigo)
            If Not IsNothing(dr) Then
                Return dr("vigencia_hasta").ToString
            Else
                Return "99/9999"
            End If

        End Get
    End Property


    ''' <summary>
    ''' Reads the same fixed validity row whose presence decides the fixed branch in Activo.
    ''' </summary>
    Public ReadOnly Property vigencia_conceptos_fijos_desde() As String
        Get

            Dim dr As DataRow = dtLegajos_conceptos_fijos_vigencia.Rows.Find(Codigo)
            If Not IsNothing(dr) Then
                Return dr("vigencia_desde").ToString
            Else
                Return "00/0000"
            End If


        End Get
    End Property

    Public ReadOnly Property vigencia_conceptos_fijos_hasta() As String
        Get

            Dim dr As DataRow = dtLegajos_conceptos_fijos_vigencia.Rows.Find(Codigo)
            If Not IsNothing(dr) Then
                Return dr("vigencia_hasta").ToString
            Else
                Return "99/9999"
            End If

        End Get
    End Property

    Public ReadOnly Property vigencia_conceptos_fijos_mensaje() As String
        Get
            Dim dr As DataRow = dtLegajos_conceptos_fijos_vigencia.Rows.Find(Codigo)
            If Not IsNothing(dr) Then
                Return dr("mensaje").ToString

            Else
                Return ""
            End If

        End Get
    End Property

    ''' <summary>
    ''' Resetea todas las atributos que suelen 
    ''' comprimir datos persistentes.
    ''' </summary>
    Public Sub ResetBuffer()
        _importe = Decimal.MinValue 'defino como Nothing a los decimales
        _porcentaje = Decimal.MinValue 'defino como Nothing a los decimales
        _precio = Decimal.MinValue 'defino como Nothing a los decimales
        _cantidad = Decimal.MinValue 'defino como Nothing a los decimales
        _monto = Decimal.MinValue 'defino como Nothing a los decimales
        _incluir = Int16.MinValue 'Defino como Nothing a los Int16 
        _valido = Int16.MinValue 'Defino como Nothing a los Int16 
        _activo = Int16.MinValue 'Defino como Nothing a los Int16 

        bref_importe = False
        bref_porcentaje = False
        bref_precio = False
        bref_cantidad = False
        bref_monto = False
        bref_incluir = False
        bref_valido = False
    End Sub


    ''' <summary>
    ''' RESETEA VARIABLES
    ''' Resetea todos los valores relativos a 
    ''' intercambio de manual data.
    ''' </summary>
    Public Sub ResetValoresManuales()
        _incluir_manual = Int16.MinValue 'Defino como Nothing a los Int16 Y DEFM bref_ 
        _valido_manual = Int16.MinValue 'Defino como Nothing a los Int16 Y DEFM bref_ 
        _importe_manual = Decimal.MinValue 'defino como Nothing a los decimales Y DEFM bref_
        _porcentaje_manual = Decimal.MinValue 'defino como Nothing a los decimales Y DEFM bref_
        _precio_manual = Decimal.MinValue 'defino como Nothing a los decimales Y DEFM bref_
        _cantidad_manual = Decimal.MinValue 'defino como Nothing a los decimales Y DEFM bref_
        _monto_manual = Decimal.MinValue 'defino como Nothing a los decimales Y DEFM bref_
        _activo_manual = Int16.MinValue 'Defino como Nothing a los Int16 Y DEFM bref_

    End Sub

    ''' <summary>
    ''' Retorna el valor del importa DE UN CONCEPTO DE LIQUIDACION
    ''' </summary>
    ''' <param name="pCodigo">Código del concepto</param>
    ''' <returns>Retorna el valor de importe</returns>
    ''' <remarks></remarks>
    Public Function IMP(pCodigo As Integer) As Decimal
        ' The collection is keyed by the code. The result comes from the Valor function, so a
        ' failed calculation and Incluir 0 apply as usual.
        If ColeccionConceptosLiquidacion.ContainsKey(pCodigo) Then
            Return ColeccionConceptosLiquidacion.Item(pCodigo).ValorImporte
        Else
            ' Err.Raise throws, so the Return below is never reached when the concept is
            ' missing.
            Err.Raise(vbObjectError + 513, "Librería de Código estático", "El concepto al que se hace referencia no existe.")
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Retorna el valor de porcentaje DE UN CONCEPTO DE LIQUIDACION
    ''' </summary>
    ''' <param name="pCodigo">Código del concepto</param>
    ''' <returns>Retorna el valor de porcentaje</returns>
    ''' <remarks></remarks>
    Public Function POR(pCodigo As Integer) As Decimal
        ' Same lookup and error as IMP, returning ValorPorcentaje.
        If ColeccionConceptosLiquidacion.ContainsKey(pCodigo) Then
            Return ColeccionConceptosLiquidacion.Item(pCodigo).ValorPorcentaje
        Else
            Err.Raise(vbObjectError + 513, "Librería de Código estático", "El concepto al que se hace referencia no existe.")
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Retorna el valor del precio DE UN CONCEPTO DE LIQUIDACION
    ''' </summary>
    ''' <param name="pCodigo">Código del concepto</param>
    ''' <returns>Retorna el valor del precio</returns>
    ''' <remarks></remarks>
    Public Function PRE(pCodigo As Integer) As Decimal
        ' Same lookup and error as IMP, returning ValorPrecio.
        If ColeccionConceptosLiquidacion.ContainsKey(pCodigo) Then
            Return ColeccionConceptosLiquidacion.Item(pCodigo).ValorPrecio
        Else
            Err.Raise(vbObjectError + 513, "Librería de Código estático", "El concepto al que se hace referencia no existe.")
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Retorna el valor de la cantidad DE UN CONCEPTO DE LIQUIDACION
    ''' </summary>
    ''' <param name="pCodigo">Código del concepto</param>
    ''' <returns>Retorna el valor de la cantidad</returns>
    ''' <remarks></remarks>
    Public Function CAN(pCodigo As Integer) As Decimal
        ' Same lookup and error as IMP, returning ValorCantidad.
        If ColeccionConceptosLiquidacion.ContainsKey(pCodigo) Then
            Return ColeccionConceptosLiquidacion.Item(pCodigo).ValorCantidad
        Else
            Err.Raise(vbObjectError + 513, "Librería de Código estático", "El concepto al que se hace referencia no existe.")
            Return Nothing
        End If
    End Function

    Public Function codigo_cuenta() As String
        Return ""

    End Function


    Public Overridable Function Clone() As ClassConceptoLiquidacion
        Return Nothing
    End Function

    ''' <summary>
    ''' Copies only the manual values and the buffers. The __calculo_ source codes, the bref_
    ''' flags and the descriptive fields are not copied.
    ''' </summary>
    Protected Sub CopiarA(o As ClassConceptoLiquidacion)

        o._importe_manual = _importe_manual
        o._porcentaje_manual = _porcentaje_manual
        o._precio_manual = _precio_manual
        o._cantidad_manual = _cantidad_manual
        o._monto_manual = _monto_manual

        o._valido_manual = _valido_manual
        o._incluir_manual = _incluir_manual
        o._activo_manual = _activo_manual

        'variables BUFFER, se resetean durante un calculo automaticamente
        o._importe = _importe
        o._porcentaje = _porcentaje
        o._precio = _precio
        o._cantidad = _cantidad
        o._monto = _monto
        o._valido = _valido
        o._incluir = _incluir
        o._incluir = _incluir
        o._activo = _activo
    End Sub


End Class
