' Computes, for one legajo, year anio and month mes, the year-to-date tax from a bracket table and
' the amount to withhold that month, and publishes the totals in the public RESULTADO_ fields.
' Calcular stores its arguments, zeroes the month arrays and runs the readers in order: payroll
' concepts, other employers' F572 rows, spreading of non-habitual amounts, personal deductions,
' caps, general deductions and earlier withholdings. Calcular_ganancias then accumulates months 1
' to mes, applies caps and deductions, reads accumulated increments, gets the bracket from
' EstablecerTramoTablaDeEscala and derives the withholding. Every method works on the shared class
' fields, so Calcular must run first.
Imports System.Data.SqlClient
Imports GalteMex.mSJ_FUNCIONES_LEGAJOS
Imports GalteMex.mSJ_TIPOS
Imports GalteMex.Module1
Imports GalteMex.SJ_Module1
Public Class ClassGanancias
    ''' <summary>
    ''' anio, mes and legajo are set by Calcular and are the filter of almost every query. mes must
    ''' be 1 to 12: it indexes the month arrays, bounds every For loop and divides the personal
    ''' deductions in LeerDeduccionesPersonales, so 0 would fail there.
    ''' </summary>
    Dim anio As Short
    Dim mes As Short
    Dim legajo As Long
    ''' <summary>
    ''' tipo_liquidacion picks branches in several places. Final reads personal deductions at month
    ''' 12 and uses the SAC provision for every month. Informativa caps the month's withholding by
    ''' porcentaje_maximo_retenible. Anual fixes RESULTADO_FECHA_HASTA at December 31.
    ''' </summary>
    Dim tipo_liquidacion As TiposLiquidacionGananciasENUM
    ''' <summary>
    ''' Concepts of the liquidation being computed, held in memory rather than read from the
    ''' database. LeerDatosRecibos adds them into month mes when the dictionary is given and
    ''' SJ_MES_ACTIVADO is at most mes. Nothing skips that step and leaves only the stored receipts.
    ''' </summary>
    Dim _CONCEPTOS As Dictionary(Of Integer, ClassConceptoLiquidacion)

    ''' <summary>
    ''' Month-indexed accumulators. Each array has indexes 0 to 12, index n holds month n of anio,
    ''' and index 0 is not used. Calcular sets months 1 to 12 of these arrays back to 0 before the
    ''' readers add into them with += and -=.
    ''' </summary>
    Dim remuneracion_con_descuento(12) As Decimal
    ''' <summary>
    ''' Non-remunerative concepts classed as gross pay are split by the concept's SAC flag:
    ''' computa_SAC for the in-memory concepts, the SAC column for stored receipts.
    ''' Calcular_ganancias adds both arrays into the month's gross and into the sin descuento side
    ''' of the SAC provision.
    ''' </summary>
    Dim remuneracion_sin_descuento_computable_sac(12) As Decimal
    Dim remuneracion_sin_descuento_no_computable_sac(12) As Decimal

    ''' <summary>
    ''' Every gross sum in Calcular_ganancias adds horas_extras_dias_habiles in full and
    ''' horas_extras_dias_no_habiles halved, so 800 in the second array adds 400. The first array is
    ''' also summed into horas_extras_dias_habiles_acumuladas for the second bracket lookup.
    ''' </summary>
    Dim horas_extras_dias_habiles(12) As Decimal
    Dim horas_extras_dias_no_habiles(12) As Decimal
    ''' <summary>
    ''' The movilidad_viaticos and material_didactico arrays, taxed and exento alike, feed only the
    ''' RESULTADO report totals filled at the end of Calcular_ganancias.
    ''' </summary>
    Dim remuneracion_movilidad_viaticos(12) As Decimal
    Dim remuneracion_material_didactico(12) As Decimal

    Dim remuneracion_material_didactico_exento(12) As Decimal
    Dim remuneracion_movilidad_viaticos_exento(12) As Decimal

    ''' <summary>
    ''' Provisions computed by Calcular_ganancias for each month up to mes except 6 and 12, which
    ''' keep the 0 set by Calcular.
    ''' </summary>
    Dim remuneracion_provision_sac_con_descuento(12) As Decimal
    Dim remuneracion_provision_sac_sin_descuento(12) As Decimal

    ''' <summary>
    ''' Paid SAC amounts from concepts classed SAC and SACNoRemunerativo. From the in-memory
    ''' concepts they are taken only when mes is 12; stored receipts add them in whatever month they
    ''' were paid.
    ''' </summary>
    Dim remuneracion_sac_con_descuento(12) As Decimal
    Dim remuneracion_sac_sin_descuento(12) As Decimal


    ''' <summary>
    ''' Non-habitual amounts by the month they were paid. CalcularProrrateosConceptosNoHabituales
    ''' spreads each one over the rest of the year into the prorrateo arrays below.
    ''' </summary>
    Dim remuneracion_con_descuento_no_habitual(12) As Decimal
    Dim remuneracion_sin_descuento_no_habitual(12) As Decimal

    ''' <summary>
    ''' remuneracion_con_descuento_prorrateo_no_habitual enters each month's taxable sum in
    ''' Calcular_ganancias. Both prorrateo arrays feed RESULTADO_REMUNERACION_BRUTA_EVENTUAL.
    ''' </summary>
    Dim remuneracion_con_descuento_prorrateo_no_habitual(12) As Decimal
    Dim remuneracion_sin_descuento_prorrateo_no_habitual(12) As Decimal

    ''' <summary>
    ''' Amounts declared for other employers. LeerOtrosEmpleadoresF572 writes
    ''' remuneracion_con_descuento_empleadores,
    ''' remuneracion_con_descuento_prorrateo_no_habitual_empleadores, remuneracion_sac_empleadores
    ''' and the ju, os and gr _empleadores arrays. Calcular_ganancias adds them next to the legajo's
    ''' own amounts.
    ''' </summary>
    Dim remuneracion_con_descuento_empleadores(12) As Decimal
    Dim remuneracion_sin_descuento_empleadores(12) As Decimal

    Dim horas_extras_dias_habiles_empleadores(12) As Decimal
    Dim horas_extras_dias_no_habiles_empleadores(12) As Decimal

    Dim remuneracion_movilidad_viaticos_empleadores(12) As Decimal
    Dim remuneracion_material_didactico_empleadores(12) As Decimal

    Dim remuneracion_movilidad_viaticos_exento_empleadores(12) As Decimal
    Dim remuneracion_material_didactico_exento_empleadores(12) As Decimal

    Dim remuneracion_sac_empleadores(12) As Decimal

    Dim remuneracion_con_descuento_no_habitual_empleadores(12) As Decimal
    Dim remuneracion_sin_descuento_no_habitual_empleadores(12) As Decimal

    Dim remuneracion_con_descuento_prorrateo_no_habitual_empleadores(12) As Decimal
    Dim remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(12) As Decimal


    Dim ju(12) As Decimal
    Dim ju_sueldo(12) As Decimal
    Dim ju_sac(12) As Decimal
    Dim ju_provision_sac(12) As Decimal

    Dim os(12) As Decimal
    Dim gr(12) As Decimal
    ''' <summary>
    ''' otros_descuentos takes every RetencionObligatoriaOtros concept whatever its type, and is
    ''' subtracted whole in each month's descuentos_mes, with no prorated counterpart.
    ''' </summary>
    Dim otros_descuentos(12) As Decimal
    Dim ju_no_habitual(12) As Decimal
    Dim os_no_habitual(12) As Decimal
    Dim gr_no_habitual(12) As Decimal
    Dim ju_prorrateo_no_habitual(12) As Decimal
    Dim os_prorrateo_no_habitual(12) As Decimal
    Dim gr_prorrateo_no_habitual(12) As Decimal

    Dim ju_empleadores(12) As Decimal
    Dim os_empleadores(12) As Decimal
    Dim gr_empleadores(12) As Decimal
    Dim otros_descuentos_empleadores(12) As Decimal
    Dim ju_no_habitual_empleadores(12) As Decimal
    Dim os_no_habitual_empleadores(12) As Decimal
    Dim gr_no_habitual_empleadores(12) As Decimal
    Dim ju_prorrateo_no_habitual_empleadores(12) As Decimal
    Dim os_prorrateo_no_habitual_empleadores(12) As Decimal
    Dim gr_prorrateo_no_habitual_empleadores(12) As Decimal


    ' DEDUCCIONES GENERALES

    Dim cuotasmedicoasistenciales(12) As Decimal
    ''' <summary>
    ''' Monthly general deductions read from the F572 general deductions table, one array per
    ''' CONCEPTO text. Calcular_ganancias sums months 1 to mes of each before applying caps and the
    ''' rent factor.
    ''' </summary>
    Dim donacionesfisco(12) As Decimal
    Dim personaldomestico(12) As Decimal
    Dim intereseshipotecariosmes(12) As Decimal
    Dim gastossepeliomes(12) As Decimal
    Dim gastosamortizacionrodados(12) As Decimal
    Dim aportescapitalsocial(12) As Decimal
    Dim aportescajaprevision(12) As Decimal
    Dim gastosalquilervivienda(12) As Decimal
    Dim gastosviaticos(12) As Decimal
    Dim gastosindumentariatrabajo(12) As Decimal
    Dim incrementoDeduccionEspecial(12) As Decimal

    ''' <summary>
    ''' Annual amounts summed over every row of anio, with no month filter, by the last four queries
    ''' of LeerDeduccionesGenerales. gastos_medicos_anual, cuota_partes_fondos_inversion_anual and
    ''' plan_retiro_privado_anual are deducted as read; only seguro_vida_contratado_anual is
    ''' compared with a cap.
    ''' </summary>
    Dim gastos_medicos_anual As Decimal
    Dim seguro_vida_contratado_anual As Decimal = 0
    Dim cuota_partes_fondos_inversion_anual As Decimal = 0
    Dim plan_retiro_privado_anual As Decimal = 0

    ''' <summary>
    ''' Caps read by LeerTopesMontoDeduccionesGenerales for period anio/mes. With no row for that
    ''' period they keep their current value, 0 on a new instance, and a 0 cap makes the capped
    ''' deduction 0 in Calcular_ganancias whenever its total is positive.
    ''' </summary>
    Dim tope_monto_seguro_vida As Decimal
    Dim tope_monto_gastos_sepelio As Decimal
    Dim tope_monto_itereses_hipotecarios As Decimal
    Dim tope_monto_personal_domestico As Decimal

    ' DEDUCCIONES PERSONALES

    Dim mes_deducciones As Integer
    ''' <summary>
    ''' MINIMO and ESPECIAL of the period for mes_deducciones, added whole to the personal
    ''' deductions. The _prorrateo_mensual fields below hold their share per month.
    ''' </summary>
    Dim deduccion_minimo As Decimal
    Dim deduccion_especial As Decimal
    Dim deduccion_hijos As Decimal
    Dim deduccion_conyuge As Decimal
    Dim deduccion_familiar As Decimal

    ''' <summary>
    ''' Per-month shares subtracted from month mes's own net in Calcular_ganancias to decide
    ''' incremento uno. deduccion_minimo and deduccion_especial are divided by mes; each family
    ''' record adds its own amount divided by the months it counts.
    ''' </summary>
    Dim deduccion_minimo_prorrateo_mensual As Decimal
    Dim deduccion_especial_prorrateo_mensual As Decimal
    Dim deduccion_hijos_prorrateo_mensual As Decimal
    Dim deduccion_conyuge_prorrateo_mensual As Decimal
    Dim deduccion_familiar_prorrateo_mensuala As Decimal


    ' RETENCIONES

    Dim retenciones_ganancias_del_ejercicio As Decimal
    ''' <summary>
    ''' Set by LeerRentecionesGanancias from ISNULL(SUM(...), 0) queries, so they are 0 rather than
    ''' DBNull when there are no rows. Calcular_ganancias subtracts both, with the following-year
    ''' amount, from the tax determined.
    ''' </summary>
    Dim retenciones_ganancias_del_ejercicio_empleadores As Decimal
    Dim ajuste_ganancias_siguiente_ejercicio As Decimal

    ' DEDUCCION ESPECIAL INCREMENTADA LEY 20.628 ACUMULADA

    Dim deduccion_especial_incrementada_uno_ley_20628_acumulada As Decimal
    ''' <summary>
    ''' Sums of the increments stored by earlier liquidations of anio, months before mes, keeping
    ''' only the highest ORDEN of each month. Calcular_ganancias adds them to the personal
    ''' deductions and to the reported ley 20628 deductions.
    ''' </summary>
    Dim deduccion_especial_incrementada_dos_ley_20628_acumulada As Decimal

    ''' <summary>
    ''' Percentage from the first scale query in EstablecerTramoTablaDeEscala; it caps the
    ''' withholding of Informativa runs at that share of remuneracion_bruta_mes.
    ''' </summary>
    Dim porcentaje_maximo_retenible As Decimal
    ''' <summary>
    ''' Set by Calcular_ganancias to months 1 to mes of horas_extras_dias_habiles plus
    ''' horas_extras_dias_habiles_empleadores, and read by EstablecerTramoTablaDeEscala to choose
    ''' the bracket that gives the fixed amount, rate and excess.
    ''' </summary>
    Dim horas_extras_dias_habiles_acumuladas As Decimal

    ''' <summary>
    ''' Year-to-date net after all deductions. Calcular_ganancias must set it before calling
    ''' EstablecerTramoTablaDeEscala, which reads it for both bracket lookups; it can be negative,
    ''' and then no bracket is looked up.
    ''' </summary>
    Dim remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 As Decimal

    ''' <summary>
    ''' porcentaje_escala90_con_horas_extras is the rate of the bracket holding the full net and is
    ''' only reported. The other three come from the bracket of the net less overtime and are the
    ''' ones used to compute impuesto_determinado.
    ''' </summary>
    Dim porcentaje_escala90_con_horas_extras As Decimal
    Dim porcentaje_escala90_sin_con_horas_extras As Decimal
    Dim monto_escala90 As Decimal
    Dim excedente_escala90 As Decimal

    ''' <summary>
    ''' impuesto_determinado is the tax on the year-to-date net. The pre-cap withholding subtracts
    ''' earlier withholdings from it, and retencion_ganancias_del_mes is the value Calcular returns.
    ''' </summary>
    Dim impuesto_determinado As Decimal
    Dim retencion_antes_del_tope_porcentaje_maximo As Decimal
    Dim retencion_ganancias_del_mes As Decimal

    ' RESULTADO DE LA LIQUIDACION DE GANANCIAS
    Public RESULTADO_FECHA_DESDE As Date
    ''' <summary>
    ''' Public results written by Calcular_ganancias after the tax is computed. It resets most of
    ''' them to 0 first and then fills them, so a caller reads them once Calcular or
    ''' Calcular_ganancias has returned.
    ''' </summary>
    Public RESULTADO_FECHA_HASTA As Date
    Public RESULTADO_MESES As Byte
    Public RESULTADO_TRANSPORTE_LARGA_DISTANCIA As Byte
    Public RESULTADO_BENEFICIO As Byte

    Public RESULTADO_REMUNERACION_BRUTA As Decimal
    Public RESULTADO_REMUNERACION_BRUTA_EVENTUAL As Decimal
    Public RESULTADO_REMUNERACION_SAC_1RACUOTA As Decimal
    Public RESULTADO_REMUNERACION_SAC_2DACUOTA As Decimal
    Public RESULTADO_REMUNERACION_HORAS_EXTRAS As Decimal
    Public RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS As Decimal
    Public RESULTADO_REMUNERACION_MATERIAL_DIDACTICO As Decimal

    Public RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD As Decimal

    Public RESULTADO_REMUNERACION_FALLO_CAJA As Decimal

    Public RESULTADO_REMUNERACION_EXENTO As Decimal
    Public RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO As Decimal
    Public RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO As Decimal
    Public RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO As Decimal
    Public RESULTADO_REMUNERACION_EXENTO_L27549 As Decimal
    Public RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO As Decimal
    Public RESULTADO_REMUNERACION_FALLO_CAJA_EXENTO As Decimal
    Public RESULTADO_REMUNERACION_COMPENSACION_GASTOS_TELETRABAJO_EXENTO As Decimal

    ''' <summary>
    ''' These receive the SAC of a semester whose average gross is at or under its limit, the same
    ''' test that leaves that SAC out of the taxable accumulation.
    ''' </summary>
    Public RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO As Decimal
    Public RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO As Decimal

    Public RESULTADO_DEDUCCION_JUBILACION As Decimal
    Public RESULTADO_DEDUCCION_OBRA_SOCIAL As Decimal
    Public RESULTADO_DEDUCCION_CUOTA_SINDICAL As Decimal
    Public RESULTADO_DEDUCCION_OTROS_DESCUENTOS As Decimal

    Public RESULTADO_REMUNERACION_EMPLEADORES_BRUTA As Decimal
    Public RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL As Decimal
    Public RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA As Decimal
    Public RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA As Decimal


    Public RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES As Decimal
    Public RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES As Decimal
    Public RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES As Decimal
    Public RESULTADO_REMUNERACION_EXENTO_EMPLEADORES As Decimal

    Public RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES As Decimal
    Public RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES As Decimal
    Public RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES As Decimal

    Public RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES As Decimal
    Public RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES As Decimal
    Public RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES As Decimal
    Public RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES As Decimal

    Public RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES As Decimal
    Public RESULTADO_DEDUCCION_SEGURO_VIDA As Decimal
    Public RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO As Decimal
    Public RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION As Decimal

    Public RESULTADO_DEDUCCION_GASTOS_SEPELIO As Decimal
    Public RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS As Decimal
    Public RESULTADO_DEDUCCION_DONACIONES_FISCO As Decimal
    Public RESULTADO_DEDUCCION_HONORARIOS_MEDICOS As Decimal
    Public RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS As Decimal
    Public RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL As Decimal
    Public RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION As Decimal
    Public RESULTADO_DEDUCCION_ALQUILER_VIVIENDA As Decimal
    Public RESULTADO_DEDUCCION_PERSONAL_DOMESTICO As Decimal
    Public RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR As Decimal
    Public RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO As Decimal

    Public RESULTADO_DEDUCCION_GNI As Decimal
    Public RESULTADO_DEDUCCION_ESPECIAL As Decimal
    ''' <summary>
    ''' Accumulated increments from earlier months plus this month's increment; the
    ''' RESULTADO_INCREMENTO_ fields further down hold this month's increment alone.
    ''' </summary>
    Public RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628 As Decimal
    Public RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628 As Decimal

    Public RESULTADO_DEDUCCION_ESPECIFICA As Decimal
    Public RESULTADO_DEDUCCION_FAMILIARES As Decimal
    Public RESULTADO_DEDUCCION_CONYUGE As Decimal
    Public RESULTADO_CANTIDAD_HIJOS As Integer
    Public RESULTADO_DEDUCCION_HIJOS As Decimal

    Public RESULTADO_IMPUESTO_REMUNERACION_NETA As Decimal

    Public RESULTADO_IMPUESTO_ALICUOTA_90 As Decimal
    Public RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS As Decimal
    Public RESULTADO_IMPUESTO_DETERMINADO As Decimal

    Public RESULTADO_IMPUESTO_RETENIDO As Decimal
    Public RESULTADO_IMPUESTO_PAGOS_CUENTA As Decimal
    Public RESULTADO_IMPUESTO_SALDO As Decimal

    Public RESULTADO_TOTAL_REMUNERACION_GRAVADA As Decimal
    Public RESULTADO_TOTAL_REMUNERACION_EXENTA As Decimal
    Public RESULTADO_TOTAL_DEDUCCION_GENERAL As Decimal
    Public RESULTADO_TOTAL_DEDUCCION_PERSONAL As Decimal

    ''' <summary>
    ''' This month's increments only. IncrementoDeduccionEspecialUnoMensualLey20628 returns the
    ''' first of them from a fresh run.
    ''' </summary>
    Public RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628 As Decimal
    Public RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628 As Decimal
    ''' <summary>
    ''' Fills the pay and withholding arrays in two passes. The first adds the in-memory concepts
    ''' into month mes; the second reads the stored receipt concepts of each month 1 to mes, joined
    ''' with the concept table for their classification, and adds them into that month. Each concept
    ''' is routed first by its ganancias classification and then by its type, and a Descuento
    ''' subtracts where the other types add.
    ''' </summary>
    Private Sub LeerDatosRecibos()
        ' The in-memory concepts count only when mes is not before SJ_MES_ACTIVADO; otherwise the
        ' stored receipts alone fill the arrays.
        If SJ_MES_ACTIVADO <= mes Then
            If Not _CONCEPTOS Is Nothing Then
                For Each CONCEPTO As ClassConceptoLiquidacion In _CONCEPTOS.Values
                    ' A classification with no Case in this Select falls through and adds nothing.
                    Select Case CONCEPTO.tipo_ganancias
                        Case SJ_TiposConceptoGananciaENUM.RemuneracionBruta
                            ' Remunerativo and SAC add to remuneracion_con_descuento and Descuento
                            ' subtracts, so a Remunerativo of 1000 and a Descuento of 100 leave
                            ' 900. NoRemunerativo goes to the SAC split arrays; any other type
                            ' adds nothing.
                            Select Case CONCEPTO.tipo
                                Case SJ_TiposConceptoENUM.Remunerativo
                                    remuneracion_con_descuento(mes) += CONCEPTO.ValorMonto
                                Case SJ_TiposConceptoENUM.Descuento
                                    remuneracion_con_descuento(mes) -= CONCEPTO.ValorMonto
                                Case SJ_TiposConceptoENUM.SAC
                                    remuneracion_con_descuento(mes) += CONCEPTO.ValorMonto
                                Case SJ_TiposConceptoENUM.NoRemunerativo
                                    If CONCEPTO.computa_SAC Then
                                        remuneracion_sin_descuento_computable_sac(mes) += CONCEPTO.ValorMonto
                                    Else
                                        remuneracion_sin_descuento_no_computable_sac(mes) += CONCEPTO.ValorMonto
                                    End If
                            End Select
                        Case SJ_TiposConceptoGananciaENUM.RemuneracionBrutaNoHabitual
                            Select Case CONCEPTO.tipo
                                Case SJ_TiposConceptoENUM.Remunerativo
                                    remuneracion_con_descuento_no_habitual(mes) += CONCEPTO.ValorMonto
                                Case SJ_TiposConceptoENUM.Descuento
                                    remuneracion_con_descuento_no_habitual(mes) -= CONCEPTO.ValorMonto
                                Case SJ_TiposConceptoENUM.SAC
                                    remuneracion_con_descuento_no_habitual(mes) += CONCEPTO.ValorMonto
                                Case SJ_TiposConceptoENUM.NoRemunerativo
                                    ' Non-habitual non-remunerative amounts go to one array, with
                                    ' no split by the SAC flag.
                                    remuneracion_sin_descuento_no_habitual(mes) += CONCEPTO.ValorMonto
                            End Select
                        Case SJ_TiposConceptoGananciaENUM.HorasExtrasGravadas
                            ' For these single-array classifications any type other than Descuento
                            ' adds, NoRemunerativo and SAC included.
                            If CONCEPTO.tipo <> SJ_TiposConceptoENUM.Descuento Then
                                horas_extras_dias_habiles(mes) += CONCEPTO.ValorMonto
                            Else
                                horas_extras_dias_habiles(mes) -= CONCEPTO.ValorMonto
                            End If
                        Case SJ_TiposConceptoGananciaENUM.HorasExtrasExentas
                            If CONCEPTO.tipo <> SJ_TiposConceptoENUM.Descuento Then
                                horas_extras_dias_no_habiles(mes) += CONCEPTO.ValorMonto
                            Else
                                horas_extras_dias_no_habiles(mes) -= CONCEPTO.ValorMonto
                            End If
                        Case SJ_TiposConceptoGananciaENUM.MovilidadViaticosGravado
                            If CONCEPTO.tipo <> SJ_TiposConceptoENUM.Descuento Then
                                remuneracion_movilidad_viaticos(mes) += CONCEPTO.ValorMonto
                            Else
                                remuneracion_movilidad_viaticos(mes) -= CONCEPTO.ValorMonto
                            End If
                        Case SJ_TiposConceptoGananciaENUM.MovilidadViaticosExento
                            If CONCEPTO.tipo <> SJ_TiposConceptoENUM.Descuento Then
                                remuneracion_movilidad_viaticos_exento(mes) += CONCEPTO.ValorMonto
                            Else
                                remuneracion_movilidad_viaticos_exento(mes) -= CONCEPTO.ValorMonto
                            End If
                        Case SJ_TiposConceptoGananciaENUM.MaterialDidacticoGravado
                            If CONCEPTO.tipo <> SJ_TiposConceptoENUM.Descuento Then
                                remuneracion_material_didactico(mes) += CONCEPTO.ValorMonto
                            Else
                                remuneracion_material_didactico(mes) -= CONCEPTO.ValorMonto
                            End If
                        Case SJ_TiposConceptoGananciaENUM.MaterialDidacticoExento
                            If CONCEPTO.tipo <> SJ_TiposConceptoENUM.Descuento Then
                                remuneracion_material_didactico_exento(mes) += CONCEPTO.ValorMonto
                            Else
                                remuneracion_material_didactico_exento(mes) -= CONCEPTO.ValorMonto
                            End If
                        Case SJ_TiposConceptoGananciaENUM.SAC
                            ' From the in-memory concepts the paid SAC counts only in a month 12
                            ' run; the stored-receipt pass below has no such month check.
                            If mes = 12 Then
                                If CONCEPTO.tipo <> SJ_TiposConceptoENUM.Descuento Then
                                    remuneracion_sac_con_descuento(mes) += CONCEPTO.ValorMonto
                                Else
                                    remuneracion_sac_con_descuento(mes) -= CONCEPTO.ValorMonto
                                End If
                            End If
                        Case SJ_TiposConceptoGananciaENUM.SACNoRemunerativo
                            If mes = 12 Then
                                If CONCEPTO.tipo <> SJ_TiposConceptoENUM.Descuento Then
                                    remuneracion_sac_sin_descuento(mes) += CONCEPTO.ValorMonto
                                Else
                                    remuneracion_sac_sin_descuento(mes) -= CONCEPTO.ValorMonto
                                End If
                            End If
                        Case SJ_TiposConceptoGananciaENUM.RetencionJubilatoria
                            ' Withholdings flagged prorratear_ganancias go to the _no_habitual
                            ' array, so they are spread over the rest of the year like
                            ' non-habitual pay instead of counting whole in their month.
                            If CONCEPTO.prorratear_ganancias = False Then
                                ju(mes) += CONCEPTO.ValorMonto
                            Else
                                ju_no_habitual(mes) += CONCEPTO.ValorMonto
                            End If
                        Case SJ_TiposConceptoGananciaENUM.RetencionObraSocial
                            If CONCEPTO.prorratear_ganancias = False Then
                                os(mes) += CONCEPTO.ValorMonto
                            Else
                                os_no_habitual(mes) += CONCEPTO.ValorMonto
                            End If
                        Case SJ_TiposConceptoGananciaENUM.RetencionSindical
                            If CONCEPTO.prorratear_ganancias = False Then
                                gr(mes) += CONCEPTO.ValorMonto
                            Else
                                gr_no_habitual(mes) += CONCEPTO.ValorMonto
                            End If
                        Case SJ_TiposConceptoGananciaENUM.RetencionObligatoriaOtros
                            ' Added whatever the concept type, with no Descuento subtraction.
                            otros_descuentos(mes) += CONCEPTO.ValorMonto
                        Case SJ_TiposConceptoGananciaENUM.IncrementoDeduccionEspecial
                            incrementoDeduccionEspecial(mes) += CONCEPTO.ValorMonto
                        ' RemuneracionExentaExcluidasHorasExtras,
                        ' DevolucionRetencionGananciasNoComputableRTGA and
                        ' RetencionGananciasEjercicio are matched here and left out of every
                        ' accumulator.
                        Case SJ_TiposConceptoGananciaENUM.RemuneracionExentaExcluidasHorasExtras
                        Case SJ_TiposConceptoGananciaENUM.DevolucionRetencionGananciasNoComputableRTGA
                        Case SJ_TiposConceptoGananciaENUM.IncrementoDeduccionEspecial
                        Case SJ_TiposConceptoGananciaENUM.RetencionGananciasEjercicio
                    End Select
                Next
            End If
        End If
        ' Second pass: one query per month 1 to mes over a single open connection, filtered by
        ' REGISTRO_CUIT, legajo, anio and the loop month, joined to SJ_TABLA_CONCEPTOS for
        ' TIPO_GANANCIAS, PRORRATEAR_GANANCIAS and SAC.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            For mes_ciclo = 1 To mes
                Dim sql As String = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SJ_TABLA_CONCEPTOS.TIPO_GANANCIAS, SJ_TABLA_CONCEPTOS.PRORRATEAR_GANANCIAS, SJ_TABLA_CONCEPTOS.SAC FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES"
                Using cm As New SqlCommand(sql, cn)
                    cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cm.Parameters.AddWithValue("@LEGAJO", legajo)
                    cm.Parameters.AddWithValue("@ANIO", anio)
                    cm.Parameters.AddWithValue("@MES", mes_ciclo)
                    ' Rows of the query for month mes_ciclo are added into index mes_ciclo, so a
                    ' concept stored for March lands in month 3 whatever month is being computed.
                    Dim dt As SqlClient.SqlDataReader = cm.ExecuteReader
                    Do While dt.Read
                        Select Case CType(dt.Item("tipo_ganancias"), SJ_TiposConceptoGananciaENUM)
                            Case SJ_TiposConceptoGananciaENUM.RemuneracionBruta
                                Select Case CType(dt.Item("TIPO"), SJ_TiposConceptoENUM)
                                    Case SJ_TiposConceptoENUM.Remunerativo
                                        remuneracion_con_descuento(mes_ciclo) += CDec(dt.Item("MONTO"))
                                    Case SJ_TiposConceptoENUM.Descuento
                                        remuneracion_con_descuento(mes_ciclo) -= CDec(dt.Item("MONTO"))
                                    Case SJ_TiposConceptoENUM.SAC
                                        remuneracion_con_descuento(mes_ciclo) += CDec(dt.Item("MONTO"))
                                    Case SJ_TiposConceptoENUM.NoRemunerativo
                                        ' The SAC column of the concept table is used directly as
                                        ' the condition to choose between the computable and
                                        ' non-computable arrays.
                                        If dt.Item("SAC") Then
                                            remuneracion_sin_descuento_computable_sac(mes_ciclo) += CDec(dt.Item("MONTO"))
                                        Else
                                            remuneracion_sin_descuento_no_computable_sac(mes_ciclo) += CDec(dt.Item("MONTO"))
                                        End If
                                End Select
                            Case SJ_TiposConceptoGananciaENUM.MovilidadViaticosGravado
                                ' Here only Remunerativo adds and Descuento subtracts; stored rows
                                ' of any other type are skipped, while the in-memory pass adds
                                ' every non-Descuento type.
                                Select Case CType(dt.Item("TIPO"), SJ_TiposConceptoENUM)
                                    Case SJ_TiposConceptoENUM.Remunerativo
                                        remuneracion_movilidad_viaticos(mes_ciclo) += CDec(dt.Item("MONTO"))
                                    Case SJ_TiposConceptoENUM.Descuento
                                        remuneracion_movilidad_viaticos(mes_ciclo) -= CDec(dt.Item("MONTO"))
                                End Select
                            Case SJ_TiposConceptoGananciaENUM.MovilidadViaticosExento
                                Select Case CType(dt.Item("TIPO"), SJ_TiposConceptoENUM)
                                    Case SJ_TiposConceptoENUM.Remunerativo
                                        remuneracion_movilidad_viaticos_exento(mes_ciclo) += CDec(dt.Item("MONTO"))
                                    Case SJ_TiposConceptoENUM.Descuento
                                        remuneracion_movilidad_viaticos_exento(mes_ciclo) -= CDec(dt.Item("MONTO"))
                                End Select

                            Case SJ_TiposConceptoGananciaENUM.MaterialDidacticoGravado
                                Select Case CType(dt.Item("TIPO"), SJ_TiposConceptoENUM)
                                    Case SJ_TiposConceptoENUM.Remunerativo
                                        remuneracion_material_didactico(mes_ciclo) += CDec(dt.Item("MONTO"))
                                    Case SJ_TiposConceptoENUM.Descuento
                                        remuneracion_material_didactico(mes_ciclo) -= CDec(dt.Item("MONTO"))
                                End Select

                            Case SJ_TiposConceptoGananciaENUM.MaterialDidacticoExento
                                Select Case CType(dt.Item("TIPO"), SJ_TiposConceptoENUM)
                                    Case SJ_TiposConceptoENUM.Remunerativo
                                        remuneracion_material_didactico_exento(mes_ciclo) += CDec(dt.Item("MONTO"))
                                    Case SJ_TiposConceptoENUM.Descuento
                                        remuneracion_material_didactico_exento(mes_ciclo) -= CDec(dt.Item("MONTO"))
                                End Select

                            Case SJ_TiposConceptoGananciaENUM.HorasExtrasGravadas
                                ' Any stored overtime row that is not Descuento adds; a Descuento
                                ' subtracts.
                                If CType(dt.Item("TIPO"), SJ_TiposConceptoENUM) <> SJ_TiposConceptoENUM.Descuento Then
                                    horas_extras_dias_habiles(mes_ciclo) += CDec(dt.Item("MONTO"))
                                Else
                                    horas_extras_dias_habiles(mes_ciclo) -= CDec(dt.Item("MONTO"))
                                End If
                            Case SJ_TiposConceptoGananciaENUM.HorasExtrasExentas
                                If CType(dt.Item("TIPO"), SJ_TiposConceptoENUM) <> SJ_TiposConceptoENUM.Descuento Then
                                    horas_extras_dias_no_habiles(mes_ciclo) += CDec(dt.Item("MONTO"))
                                Else
                                    horas_extras_dias_no_habiles(mes_ciclo) -= CDec(dt.Item("MONTO"))
                                End If

                            Case SJ_TiposConceptoGananciaENUM.RemuneracionBrutaNoHabitual
                                Select Case CType(dt.Item("TIPO"), SJ_TiposConceptoENUM)
                                    Case SJ_TiposConceptoENUM.Remunerativo
                                        remuneracion_con_descuento_no_habitual(mes_ciclo) += CDec(dt.Item("MONTO"))
                                    Case SJ_TiposConceptoENUM.Descuento
                                        remuneracion_con_descuento_no_habitual(mes_ciclo) -= CDec(dt.Item("MONTO"))
                                    Case SJ_TiposConceptoENUM.SAC
                                        remuneracion_con_descuento_no_habitual(mes_ciclo) += CDec(dt.Item("MONTO"))
                                    Case SJ_TiposConceptoENUM.NoRemunerativo
                                        remuneracion_sin_descuento_no_habitual(mes_ciclo) += CDec(dt.Item("MONTO"))
                                End Select
                            ' Stored SAC rows count in the month they were stored, any month, not
                            ' only December.
                            Case SJ_TiposConceptoGananciaENUM.SAC
                                If CType(dt.Item("TIPO"), SJ_TiposConceptoENUM) <> SJ_TiposConceptoENUM.Descuento Then
                                    remuneracion_sac_con_descuento(mes_ciclo) += CDec(dt.Item("MONTO"))
                                Else
                                    remuneracion_sac_con_descuento(mes_ciclo) -= CDec(dt.Item("MONTO"))
                                End If
                            Case SJ_TiposConceptoGananciaENUM.SACNoRemunerativo
                                If CType(dt.Item("TIPO"), SJ_TiposConceptoENUM) <> SJ_TiposConceptoENUM.Descuento Then
                                    remuneracion_sac_sin_descuento(mes_ciclo) += CDec(dt.Item("MONTO"))
                                Else
                                    remuneracion_sac_sin_descuento(mes_ciclo) -= CDec(dt.Item("MONTO"))
                                End If

                            Case SJ_TiposConceptoGananciaENUM.RetencionJubilatoria
                                ' PRORRATEAR_GANANCIAS comes from the concept table; when true the
                                ' amount goes to the _no_habitual array to be spread later.
                                If dt.Item("PRORRATEAR_GANANCIAS") = False Then
                                    ju(mes_ciclo) += CDec(dt.Item("MONTO"))
                                Else
                                    ju_no_habitual(mes_ciclo) += CDec(dt.Item("MONTO"))
                                End If
                            Case SJ_TiposConceptoGananciaENUM.RetencionObraSocial
                                If dt.Item("PRORRATEAR_GANANCIAS") = False Then
                                    os(mes_ciclo) += CDec(dt.Item("MONTO"))
                                Else
                                    os_no_habitual(mes_ciclo) += CDec(dt.Item("MONTO"))
                                End If

                            Case SJ_TiposConceptoGananciaENUM.RetencionSindical
                                If dt.Item("PRORRATEAR_GANANCIAS") = False Then
                                    gr(mes_ciclo) += CDec(dt.Item("MONTO"))
                                Else
                                    gr_no_habitual(mes_ciclo) += CDec(dt.Item("MONTO"))
                                End If

                            ' Stored RetencionObligatoriaOtros rows add regardless of type, as in
                            ' the in-memory pass.
                            Case SJ_TiposConceptoGananciaENUM.RetencionObligatoriaOtros
                                otros_descuentos(mes_ciclo) += CDec(dt.Item("MONTO"))
                            Case SJ_TiposConceptoGananciaENUM.IncrementoDeduccionEspecial
                                incrementoDeduccionEspecial(mes_ciclo) += CDec(dt.Item("MONTO"))

                            ' Rows of these kinds are matched and left out.
                            Case SJ_TiposConceptoGananciaENUM.RemuneracionExentaExcluidasHorasExtras
                            Case SJ_TiposConceptoGananciaENUM.DevolucionRetencionGananciasNoComputableRTGA
                            Case SJ_TiposConceptoGananciaENUM.IncrementoDeduccionEspecial
                        End Select
                    Loop
                End Using
            Next
        End Using
    End Sub
    ''' <summary>
    ''' Reads the other-employer rows declared for each month 1 to mes and adds their columns into
    ''' the _empleadores arrays of that month, so several rows in one month add together. bruto2
    ''' goes straight into the prorrateo array, so CalcularProrrateosConceptosNoHabituales does not
    ''' spread it again and it enters that month's taxable sum at its full value.
    ''' </summary>
    Private Sub LeerOtrosEmpleadoresF572()
        Dim periodo As String
        Dim ejercicio As String = ""
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            For mes_ciclo = 1 To mes
                periodo = Format(anio, "0000") & "/" & Format(mes_ciclo, "00")
                ' Obtien Ejercicios
                Using cm As New SqlClient.SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_F572_OTROS_EMPLEADORES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cn)
                    cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cm.Parameters.AddWithValue("@LEGAJO", legajo)
                    cm.Parameters.AddWithValue("@ANIO", LTrim(anio.ToString))
                    cm.Parameters.AddWithValue("@MES", CStr(mes_ciclo))
                    Dim dt As SqlClient.SqlDataReader = cm.ExecuteReader
                    Do While dt.Read = True
                        remuneracion_con_descuento_empleadores(mes_ciclo) += CDec(dt.Item("bruto1"))
                        ' The second gross column is added to the already-prorated array, unlike
                        ' own non-habitual pay which is stored raw and spread later.
                        remuneracion_con_descuento_prorrateo_no_habitual_empleadores(mes_ciclo) += CDec(dt("bruto2"))
                        remuneracion_sac_empleadores(mes_ciclo) += CDec(dt("sac"))
                        ' Withholding columns ending in 1 go to the plain arrays and those ending
                        ' in 2 to the _no_habitual arrays, which
                        ' CalcularProrrateosConceptosNoHabituales spreads over the remaining
                        ' months.
                        ju_empleadores(mes_ciclo) += CDec(dt("retencion_ju1"))
                        ju_no_habitual_empleadores(mes_ciclo) += CDec(dt("retencion_ju2"))
                        os_empleadores(mes_ciclo) += CDec(dt("retencion_os1"))
                        os_no_habitual_empleadores(mes_ciclo) += CDec(dt("retencion_os2"))
                        gr_empleadores(mes_ciclo) += CDec(dt("retencion_gr1"))
                        gr_no_habitual_empleadores(mes_ciclo) += CDec(dt("retencion_gr2"))
                    Loop
                    dt.Close()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Spreads each non-habitual amount over the months left in the year: an amount paid in month p
    ''' is divided by 12 - p + 1 and that share is added to month p and every later month up to mes.
    ''' For 1200 paid in March the divisor is 10, so months 3 to mes each get 120; 1200 in January
    ''' gives 100 a month. It must run after both readers, since it reads the _no_habitual arrays
    ''' they fill.
    ''' </summary>
    Private Sub CalcularProrrateosConceptosNoHabituales()
        For mes_ciclo = 1 To mes
            For i_mes_prorrateo = 1 To mes_ciclo
                ' numero_mes counts the months from i_mes_prorrateo through December, so it stays
                ' between 1 and 12 while mes is at most 12 and the division cannot be by 0.
                Dim numero_mes As Integer = 12 - i_mes_prorrateo + 1
                remuneracion_con_descuento_prorrateo_no_habitual(mes_ciclo) += remuneracion_con_descuento_no_habitual(i_mes_prorrateo) / numero_mes
                remuneracion_sin_descuento_prorrateo_no_habitual(mes_ciclo) += remuneracion_sin_descuento_no_habitual(i_mes_prorrateo) / numero_mes

                remuneracion_con_descuento_prorrateo_no_habitual_empleadores(mes_ciclo) += remuneracion_con_descuento_no_habitual_empleadores(i_mes_prorrateo) / numero_mes
                remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(mes_ciclo) += remuneracion_sin_descuento_no_habitual_empleadores(i_mes_prorrateo) / numero_mes

                ju_prorrateo_no_habitual(mes_ciclo) += ju_no_habitual(i_mes_prorrateo) / numero_mes
                os_prorrateo_no_habitual(mes_ciclo) += os_no_habitual(i_mes_prorrateo) / numero_mes
                gr_prorrateo_no_habitual(mes_ciclo) += gr_no_habitual(i_mes_prorrateo) / numero_mes

                ju_prorrateo_no_habitual_empleadores(mes_ciclo) += ju_no_habitual_empleadores(i_mes_prorrateo) / numero_mes
                os_prorrateo_no_habitual_empleadores(mes_ciclo) += os_no_habitual_empleadores(i_mes_prorrateo) / numero_mes
                gr_prorrateo_no_habitual_empleadores(mes_ciclo) += gr_no_habitual_empleadores(i_mes_prorrateo) / numero_mes

            Next
        Next
    End Sub
    ''' <summary>
    ''' Reads the F572 general deductions. For each month 1 to mes one query per CONCEPTO text adds
    ''' the MONTO rows into that month's array; then four queries sum whole-year concepts into the
    ''' _anual fields. A CONCEPTO with no rows for a month leaves that month at 0.
    ''' </summary>
    Private Sub LeerDeduccionesGenerales()
        Dim periodo As String
        Dim ejercicio As String = ""
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' One connection serves all the monthly and annual queries.
            For mes_ciclo = 1 To mes
                periodo = Format(anio, "0000") & "/" & Format(mes_ciclo, "00")
                ' CARGAMOS MATRIZ DE EJERCICIOS
                ' CUOTAS MEDICO ASISTENCIALES
                Using cm As New SqlClient.SqlCommand("SELECT MONTO FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'CUOTAS MEDICAS' AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cn)
                    cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cm.Parameters.AddWithValue("@LEGAJO", legajo)
                    cm.Parameters.AddWithValue("@ANIO", anio)
                    cm.Parameters.AddWithValue("@MES", CStr(mes_ciclo))
                    Dim dt As SqlClient.SqlDataReader = cm.ExecuteReader
                    Do While dt.Read = True
                        ' Several rows of one concept in the same month add together.
                        cuotasmedicoasistenciales(mes_ciclo) += CDec(dt.Item("MONTO"))
                    Loop
                End Using
                ' DONACIONES
                Using cm As New SqlClient.SqlCommand("SELECT MONTO FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'DONACIONES' AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cn)
                    cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cm.Parameters.AddWithValue("@LEGAJO", legajo)
                    cm.Parameters.AddWithValue("@ANIO", anio)
                    cm.Parameters.AddWithValue("@MES", mes_ciclo)
                    Dim dt As SqlClient.SqlDataReader = cm.ExecuteReader
                    Do While dt.Read = True
                        donacionesfisco(mes_ciclo) += CDec(dt.Item("MONTO"))
                    Loop

                End Using
                ' PERSONAL DOMESTICO
                Using cm As New SqlClient.SqlCommand("SELECT MONTO FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'PERSONAL DOMESTICO' AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cn)
                    cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cm.Parameters.AddWithValue("@LEGAJO", legajo)
                    cm.Parameters.AddWithValue("@ANIO", anio)
                    cm.Parameters.AddWithValue("@MES", mes_ciclo)
                    Dim dt As SqlClient.SqlDataReader = cm.ExecuteReader
                    Do While dt.Read = True
                        personaldomestico(mes_ciclo) += CDec(dt.Item("MONTO"))
                    Loop
                    dt.Close()
                End Using
                ' INTERESES HYPOTECARIOS MES
                Using cm As New SqlClient.SqlCommand("SELECT MONTO FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'INTERESES HIPOTECARIOS' AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cn)
                    cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cm.Parameters.AddWithValue("@LEGAJO", legajo)
                    cm.Parameters.AddWithValue("@ANIO", anio)
                    cm.Parameters.AddWithValue("@MES", mes_ciclo)
                    Dim dt As SqlClient.SqlDataReader = cm.ExecuteReader
                    Do While dt.Read = True
                        intereseshipotecariosmes(mes_ciclo) += CDec(dt.Item("MONTO"))
                    Loop
                    dt.Close()
                End Using
                ' GASTOS SEPELIO
                Using cm As New SqlClient.SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'SEPELIO' AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cn)
                    cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cm.Parameters.AddWithValue("@LEGAJO", legajo)
                    cm.Parameters.AddWithValue("@ANIO", anio)
                    cm.Parameters.AddWithValue("@MES", mes_ciclo)
                    Dim dt As SqlClient.SqlDataReader = cm.ExecuteReader
                    Do While dt.Read = True
                        gastossepeliomes(mes_ciclo) += CDec(dt.Item("MONTO"))
                    Loop
                    dt.Close()
                End Using
                ' GASTOS AMORTIZACIÓN RODADOS
                Using cm As New SqlClient.SqlCommand("SELECT MONTO FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'AMORTIZACION RODADOS' AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cn)
                    cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cm.Parameters.AddWithValue("@LEGAJO", legajo)
                    cm.Parameters.AddWithValue("@ANIO", anio)
                    cm.Parameters.AddWithValue("@MES", mes_ciclo)
                    Dim dt As SqlClient.SqlDataReader = cm.ExecuteReader
                    Do While dt.Read = True
                        gastosamortizacionrodados(mes_ciclo) += CDec(dt.Item("MONTO"))
                    Loop
                End Using
                ' APORTES CAPITAL SOCIAL
                Using cm As New SqlClient.SqlCommand("SELECT MONTO FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'APORTES CAPITAL SOCIAL' AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cn)
                    cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cm.Parameters.AddWithValue("@LEGAJO", legajo)
                    cm.Parameters.AddWithValue("@ANIO", anio)
                    cm.Parameters.AddWithValue("@MES", mes_ciclo)
                    Dim dt As SqlClient.SqlDataReader = cm.ExecuteReader
                    Do While dt.Read = True
                        aportescapitalsocial(mes_ciclo) += CDec(dt.Item("MONTO"))
                    Loop
                End Using
                ' APORTES CAJA PREVISION
                Using cm As New SqlClient.SqlCommand("SELECT MONTO FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'APORTES CAJA PREVISION' AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cn)
                    cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cm.Parameters.AddWithValue("@LEGAJO", legajo)
                    cm.Parameters.AddWithValue("@ANIO", anio)
                    cm.Parameters.AddWithValue("@MES", mes_ciclo)
                    Dim dt As SqlClient.SqlDataReader = cm.ExecuteReader
                    Do While dt.Read = True
                        aportescajaprevision(mes_ciclo) += CDec(dt.Item("MONTO"))
                    Loop
                End Using
                ' ALQUILER VIVIENDA
                Using cm As New SqlClient.SqlCommand("SELECT MONTO FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'ALQUILER VIVIENDA' AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cn)
                    cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cm.Parameters.AddWithValue("@LEGAJO", legajo)
                    cm.Parameters.AddWithValue("@ANIO", anio)
                    cm.Parameters.AddWithValue("@MES", mes_ciclo)
                    Dim dt As SqlClient.SqlDataReader = cm.ExecuteReader
                    Do While dt.Read = True
                        gastosalquilervivienda(mes_ciclo) += CDec(dt.Item("MONTO"))
                    Loop
                End Using
                ' VIATICOS / COMISIONES / VIGILIOS PAGOS POR EL EMPELADOR
                Using cm As New SqlClient.SqlCommand("SELECT MONTO FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'VIATICOS PAGADOS POR EMPLEADOR' AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cn)
                    cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cm.Parameters.AddWithValue("@LEGAJO", legajo)
                    cm.Parameters.AddWithValue("@ANIO", anio)
                    cm.Parameters.AddWithValue("@MES", mes_ciclo)
                    Dim dt As SqlClient.SqlDataReader = cm.ExecuteReader
                    Do While dt.Read = True
                        gastosviaticos(mes_ciclo) += CDec(dt.Item("MONTO"))
                    Loop
                End Using
                ' INDUMENTARIA TRABAJO
                Using cm As New SqlClient.SqlCommand("SELECT MONTO FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'INDUMENTARIA TRABAJO' AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cn)
                    cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cm.Parameters.AddWithValue("@LEGAJO", legajo)
                    cm.Parameters.AddWithValue("@ANIO", anio)
                    cm.Parameters.AddWithValue("@MES", mes_ciclo)
                    Dim dt As SqlClient.SqlDataReader = cm.ExecuteReader
                    Do While dt.Read = True
                        gastosindumentariatrabajo(mes_ciclo) += CDec(dt.Item("MONTO"))
                    Loop
                End Using
            Next
            ' GASTOS MEDICOS
            Using cm As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'GASTOS MEDICOS' AND LEGAJO = @LEGAJO AND ANIO = @ANIO", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@ANIO", anio)
                ' The four annual concepts take every row of anio regardless of month.
                ' ISNULL(SUM(MONTO), 0) makes ExecuteScalar return 0 when there are no rows, so
                ' the conversion to Decimal does not meet DBNull.
                gastos_medicos_anual = cm.ExecuteScalar()
            End Using
            ' PRIMAS SEGURO
            Using cm As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'SEGURO DE VIDA' AND LEGAJO = @LEGAJO AND ANIO = @ANIO", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@ANIO", anio)
                seguro_vida_contratado_anual = cm.ExecuteScalar()
            End Using
            ' FONDOS INVERSION
            Using cm As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'CUOTAPARTES FONDOS INVERSION' AND LEGAJO = @LEGAJO AND ANIO = @ANIO", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@ANIO", anio)
                cuota_partes_fondos_inversion_anual = cm.ExecuteScalar()
            End Using
            ' PLAN DE RETIRO PRIVADO
            Using cm As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'PLAN DE RETIRO PRIVADO' AND LEGAJO = @LEGAJO AND ANIO = @ANIO", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@ANIO", anio)
                plan_retiro_privado_anual = cm.ExecuteScalar()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Reads the caps for period anio/mes, formatted as four-digit year, slash and two-digit month,
    ''' so month 3 ends in /03. Only the first row returned is read.
    ''' </summary>
    Private Sub LeerTopesMontoDeduccionesGenerales()
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT * FROM SJ_GANANCIAS_TOPES_DEDUCCIONES WHERE PERIODO = @PERIODO", cn)
                cm.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader()
                ' With no row the four cap fields keep their previous values.
                If dr.Read Then
                    tope_monto_seguro_vida = dr.Item("SEGURO_VIDA")
                    tope_monto_gastos_sepelio = dr.Item("GASTOS_SEPELIO")
                    tope_monto_itereses_hipotecarios = dr.Item("INTERESES_HIPOTECARIOS")
                    tope_monto_personal_domestico = dr.Item("PERSONAL_DOMESTICO")
                End If
                dr.Close()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Sets the personal deductions: MINIMO and ESPECIAL from the deductions table, their per-month
    ''' shares, and the amounts for each child, spouse and other relative on file whose dates
    ''' overlap the year up to mes. A relative's amount is the TABLA = 1 value at its last counted
    ''' month minus the value at the month before its first, plus stored increments for those
    ''' months, and each record also adds its own per-month share.
    ''' </summary>
    Private Sub LeerDeduccionesPersonales()
        ' A Final run reads the table row of month 12 instead of month mes.
        If Me.tipo_liquidacion <> TiposLiquidacionGananciasENUM.Final Then
            mes_deducciones = mes
        Else
            mes_deducciones = 12
        End If
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT * FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO", cn)
                cm.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes_deducciones, "00"))
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader()
                ' Only the first row is read; with no row for the period both fields keep their
                ' values, 0 on a new instance.
                If dr.Read Then
                    deduccion_minimo = dr.Item("MINIMO")
                    deduccion_especial = dr.Item("ESPECIAL")
                End If
                dr.Close()
            End Using

            ' Both are divided by mes, not by mes_deducciones, so a Final run with mes 6 divides
            ' the month 12 amounts by 6.
            deduccion_minimo_prorrateo_mensual = deduccion_minimo / mes
            deduccion_especial_prorrateo_mensual = deduccion_especial / mes

            ' Every family record of the legajo is read, with no year filter; fecha_alta and
            ' fecha_baja decide which months count. A record registered after month mes, or
            ' ended before the year, has no month to count and is skipped.
            Using cm As New SqlClient.SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_FAMILIA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader()
                ' Each family record is handled on its own and adds its contribution to the
                ' running deduction totals and per-month shares.
                Do While dr.Read = True
                    ' DateSerial(anio, mes + 1, 0) is the last day of month mes, since day 0 rolls
                    ' back one day; for mes 12 it rolls from month 13 into December 31 of anio.
                    If CDate(dr.Item("fecha_alta")) > DateSerial(anio, mes + 1, 0) Or CDate(dr.Item("fecha_baja")) < DateSerial(anio, 1, 1) Then Continue Do
                    Select Case dr.Item("PARENTESCO").ToString
                        Case "HIJO"
                            ' A child counts when Anios of its birth date at the last day of month
                            ' mes is at most 18, or when incapacitado is set; otherwise the record
                            ' adds nothing.
                            If Anios(dr.Item("nacimiento"), DateSerial(anio, mes + 1, 0)) <= 18 Or CBool(dr.Item("incapacitado")) Then
                                Dim hijo_mes_anterior As Decimal

                                hijo_mes_anterior = 0
                                ' A fecha_alta of an earlier year counts from January. For any
                                ' later month, the TABLA = 1 row of the previous month gives the
                                ' amount to remove.
                                Dim periodo_mes_anterior_integer As Integer = If(Year(dr.Item("fecha_alta")) < anio, 1, Month(dr.Item("fecha_alta")))
                                ' Alta in January or in an earlier year leaves nothing to
                                ' subtract; alta in April reads the row of period 03.
                                If periodo_mes_anterior_integer > 1 Then
                                    Using cm1 As New SqlClient.SqlCommand("SELECT * FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", cn)
                                        cm1.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(periodo_mes_anterior_integer - 1, "00"))
                                        Dim dr1 As SqlClient.SqlDataReader = cm1.ExecuteReader
                                        dr1.Read()
                                        hijo_mes_anterior = dr1.Item("hijo")
                                        dr1.Close()
                                    End Using
                                Else
                                    hijo_mes_anterior = 0
                                End If

                                Dim hijo_mes_baja As Decimal = 0
                                ' A baja in a later year counts to December, a baja in anio uses
                                ' its own month.
                                Dim periodo_mes_baja_integer As Integer = If(Year(dr.Item("fecha_baja")) > anio, 12, Month(dr.Item("fecha_baja")))
                                ' The last counted month is the baja month (December for a later
                                ' year), clamped to mes.
                                If periodo_mes_baja_integer > mes Then periodo_mes_baja_integer = mes
                                ' The TABLA = 1 value at the last counted month; since that month
                                ' is clamped to mes, no month after mes is read.
                                Using cm1 As New SqlClient.SqlCommand("SELECT * FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", cn)
                                    cm1.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(periodo_mes_baja_integer, "00"))
                                    Dim dr1 As SqlClient.SqlDataReader = cm1.ExecuteReader
                                    dr1.Read()
                                    hijo_mes_baja = dr1.Item("hijo")
                                    dr1.Close()
                                End Using

                                ' deduccion_hijos_anteriores keeps the total before this child, so
                                ' the prorated share below uses only this child's contribution.
                                ' Example: alta in April and baja clamped to mes 9 add hijo of
                                ' period 09 minus hijo of period 03.
                                Dim deduccion_hijos_anteriores As Decimal = deduccion_hijos
                                deduccion_hijos += hijo_mes_baja - hijo_mes_anterior
                                ' Stored increments of the legajo for periods from the first to
                                ' the last counted month are added too. PERIODO compares as text,
                                ' which keeps month order because months are zero-padded.
                                Using cm1 As New SqlClient.SqlCommand("SELECT SUM(HIJO) AS SUMA_HIJO FROM SJ_TABLA_LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA", cn)
                                    cm1.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                                    cm1.Parameters.AddWithValue("@LEGAJO", legajo)
                                    cm1.Parameters.AddWithValue("@PERIODO_DESDE", anio.ToString & "/" & Format(periodo_mes_anterior_integer, "00"))
                                    cm1.Parameters.AddWithValue("@PERIODO_HASTA", anio.ToString & "/" & Format(periodo_mes_baja_integer, "00"))
                                    Dim drincremento As SqlClient.SqlDataReader = cm1.ExecuteReader
                                    drincremento.Read()
                                    ' A SUM over no rows returns NULL, so this check leaves the
                                    ' total unchanged when there are no increments.
                                    If IsDBNull(drincremento("suma_hijo")) = False Then
                                        deduccion_hijos += CDec(drincremento.Item("suma_hijo"))
                                    End If
                                    drincremento.Close()
                                End Using
                                ' Adds this child's monthly share: what it added above over its
                                ' months counted, from the alta month to the baja month clamped to
                                ' mes. Alta in March with baja clamped to June divides by 4.
                                deduccion_hijos_prorrateo_mensual += (deduccion_hijos - deduccion_hijos_anteriores) / ((periodo_mes_baja_integer - periodo_mes_anterior_integer) + 1)
                            End If
                        ' A spouse has no age or incapacity test: any CONYUGE record inside the
                        ' date window counts, with the same table arithmetic as a child but on the
                        ' conyuge column.
                        Case "CONYUGE"
                            Dim conyuge_mes_anterior As Decimal = 0
                            ' As for children, the first counted month is January when alta is in
                            ' an earlier year.
                            Dim periodo_mes_anterior_integer As Integer = If(Year(dr.Item("fecha_alta")) < anio, 1, Month(dr.Item("fecha_alta")))

                            If periodo_mes_anterior_integer > 1 Then
                                Using cm1 As New SqlClient.SqlCommand("SELECT * FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", cn)
                                    cm1.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(periodo_mes_anterior_integer - 1, "00"))
                                    Dim dr1 As SqlClient.SqlDataReader = cm1.ExecuteReader
                                    dr1.Read()
                                    conyuge_mes_anterior = dr1.Item("conyuge")
                                    dr1.Close()
                                End Using
                            Else
                                conyuge_mes_anterior = 0
                            End If


                            Dim conyuge_mes_baja As Decimal = 0
                            Dim periodo_mes_baja_integer As Integer = If(Year(dr.Item("fecha_baja")) > anio, 12, Month(dr.Item("fecha_baja")))
                            ' Clamped to mes, as in the child case, so the table is never read
                            ' past the month being computed.
                            If periodo_mes_baja_integer > mes Then periodo_mes_baja_integer = mes
                            Using cm1 As New SqlClient.SqlCommand("SELECT * FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", cn)
                                cm1.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(periodo_mes_baja_integer, "00"))
                                Dim dr1 As SqlClient.SqlDataReader = cm1.ExecuteReader
                                dr1.Read()
                                conyuge_mes_baja = dr1.Item("conyuge")
                                dr1.Close()
                            End Using

                            Dim deduccion_conyuge_anteriores As Decimal = deduccion_conyuge
                            deduccion_conyuge += conyuge_mes_baja - conyuge_mes_anterior

                            Using cm1 As New SqlClient.SqlCommand("SELECT SUM(CONYUGE) AS SUMA_CONYUGE FROM SJ_TABLA_LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA", cn)
                                cm1.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                                cm1.Parameters.AddWithValue("@LEGAJO", legajo)
                                cm1.Parameters.AddWithValue("@PERIODO_DESDE", anio.ToString & "/" & Format(periodo_mes_anterior_integer, "00"))
                                cm1.Parameters.AddWithValue("@PERIODO_HASTA", anio.ToString & "/" & Format(periodo_mes_baja_integer, "00"))
                                Dim drincremento As SqlClient.SqlDataReader = cm1.ExecuteReader
                                drincremento.Read()
                                If IsDBNull(drincremento("suma_conyuge")) = False Then
                                    deduccion_conyuge += CDec(drincremento.Item("suma_conyuge"))
                                End If
                                drincremento.Close()
                            End Using

                            ' This spouse's added amount divided by its counted months is added to
                            ' the per-month share; alta in an earlier year with mes 5 divides by
                            ' 5.
                            deduccion_conyuge_prorrateo_mensual += (deduccion_conyuge - deduccion_conyuge_anteriores) / ((periodo_mes_baja_integer - periodo_mes_anterior_integer) + 1)
                        Case Else
                            ' And binds tighter than Or, so the record counts when it appears in
                            ' the first list and Anios is at most 18, or when incapacitado is set
                            ' for any relationship, or when it appears in the second list at any
                            ' age. InStr is non-zero when the PARENTESCO text occurs inside the
                            ' list string.
                            If InStr("NIETO BISNIETO HERMANO YERNO NUERA", dr.Item("PARENTESCO").ToString) <> 0 And Anios(dr.Item("nacimiento"), DateSerial(anio, mes + 1, 0)) <= 18 Or CBool(dr.Item("incapacitado")) Or InStr("PADRE MADRE PADRASTRO MADRASTRA ABUELO BISABUELO SUEGRO", dr.Item("PARENTESCO").ToString) <> 0 Then
                                Dim familiar_mes_anterior As Decimal = 0
                                Dim periodo_mes_anterior_integer As Integer = If(Year(dr.Item("fecha_alta")) < anio, 1, Month(dr.Item("fecha_alta")))

                                If periodo_mes_anterior_integer > 1 Then
                                    Using cm1 As New SqlClient.SqlCommand("SELECT * FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", cn)
                                        cm1.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(periodo_mes_anterior_integer - 1, "00"))
                                        Dim dr1 As SqlClient.SqlDataReader = cm1.ExecuteReader
                                        dr1.Read()
                                        familiar_mes_anterior = dr1.Item("familiar")
                                        dr1.Close()
                                    End Using
                                Else
                                    familiar_mes_anterior = 0
                                End If

                                Dim familiar_mes_baja As Decimal = 0
                                ' Same window as for children and spouses: baja month, or December
                                ' for a later year, clamped to mes.
                                Dim periodo_mes_baja_integer As Integer = If(Year(dr.Item("fecha_baja")) > anio, 12, Month(dr.Item("fecha_baja")))
                                If periodo_mes_baja_integer > mes Then periodo_mes_baja_integer = mes
                                Using cm1 As New SqlClient.SqlCommand("SELECT * FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", cn)
                                    cm1.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(periodo_mes_baja_integer, "00"))
                                    Dim dr1 As SqlClient.SqlDataReader = cm1.ExecuteReader
                                    dr1.Read()
                                    familiar_mes_baja = dr1.Item("familiar")
                                    dr1.Close()
                                End Using

                                Dim deduccion_familiar_anteriores As Decimal = deduccion_familiar
                                deduccion_familiar += familiar_mes_baja - familiar_mes_anterior

                                Using cm1 As New SqlClient.SqlCommand("SELECT SUM(FAMILIAR) AS SUMA_FAMILIAR FROM SJ_TABLA_LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA", cn)
                                    cm1.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                                    cm1.Parameters.AddWithValue("@LEGAJO", legajo)
                                    cm1.Parameters.AddWithValue("@PERIODO_DESDE", anio.ToString & "/" & Format(periodo_mes_anterior_integer, "00"))
                                    cm1.Parameters.AddWithValue("@PERIODO_HASTA", anio.ToString & "/" & Format(periodo_mes_baja_integer, "00"))
                                    Dim drincremento As SqlClient.SqlDataReader = cm1.ExecuteReader
                                    drincremento.Read()
                                    If IsDBNull(drincremento("suma_familiar")) = False Then
                                        deduccion_familiar += CDec(drincremento.Item("suma_familiar"))
                                    End If
                                    drincremento.Close()
                                End Using

                                ' This relative's added amount over its counted months; alta in
                                ' May with mes 8 divides by 4.
                                deduccion_familiar_prorrateo_mensuala += (deduccion_familiar - deduccion_familiar_anteriores) / ((periodo_mes_baja_integer - periodo_mes_anterior_integer) + 1)
                            End If
                    End Select

                Loop
                dr.Close()
            End Using

        End Using
    End Sub

    ''' <summary>
    ''' Reads three retention totals for the legajo: stored concepts with TIPO_GANANCIAS 90 in
    ''' months 1 to mes of anio, other employers' RETENCION_GA, and stored concepts with
    ''' TIPO_GANANCIAS 91 under anio + 1. Calcular_ganancias subtracts all three from the tax
    ''' determined.
    ''' </summary>
    Private Sub LeerRentecionesGanancias()
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' MES <= @MES includes the month being computed, so amounts already stored for mes
            ' count as earlier withholdings.
            Dim sql1 As String = "SELECT ISNULL(SUM(MONTO), 0) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND SJ_TABLA_CONCEPTOS.TIPO_GANANCIAS = 90 AND ANIO = @ANIO AND MES <= @MES"

            Using cm As New SqlClient.SqlCommand(sql1, cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@ANIO", anio)
                cm.Parameters.AddWithValue("@MES", mes)
                retenciones_ganancias_del_ejercicio = cm.ExecuteScalar
            End Using
            ' Other employers' withholdings of anio, months 1 to mes.
            Using cm As New SqlClient.SqlCommand("
         SELECT 
         ISNULL(SUM(RETENCION_GA), 0) AS SUMA_RETENCION_GA 
         FROM SJ_TABLA_LEGAJOS_F572_OTROS_EMPLEADORES 
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND 
         LEGAJO = @LEGAJO AND 
         ANIO = @ANIO AND 
         MES <= @MES", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@ANIO", anio)
                cm.Parameters.AddWithValue("@MES", mes)
                retenciones_ganancias_del_ejercicio_empleadores = cm.ExecuteScalar
            End Using
            ' The third sum covers every month of the following year, since @ANIO is bound to anio
            ' + 1.
            Dim sql As String = "SELECT ISNULL(SUM(MONTO), 0) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND SJ_TABLA_CONCEPTOS.TIPO_GANANCIAS = 91 AND ANIO = @ANIO"
            Using cm As New SqlClient.SqlCommand(sql, cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@ANIO", anio + 1)
                ajuste_ganancias_siguiente_ejercicio = cm.ExecuteScalar
            End Using
        End Using
    End Sub

    Private Sub LeerDeduccionEspecialIncrementadaAcumuladaLey20628()
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim sql As String = "
         SELECT 
         ISNULL(SUM(ISNULL(INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628, 0)), 0)
         FROM SJ_LIQUIDACIONES_RECIBOS_GANANCIAS AS T1
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND
         ANIO = @ANIO AND 
         ANIO * 12 + MES < @ANIO * 12 + @MES AND 
         LEGAJO = @LEGAJO AND
         ORDEN = (SELECT MAX(ORDEN) FROM SJ_LIQUIDACIONES_RECIBOS_GANANCIAS AS T2 WHERE T2.REGISTRO_CUIT = T1.REGISTRO_CUIT AND T2.ANIO = T1.ANIO AND T2.MES = T1.MES AND T2.LEGAJO = T1.LEGAJO)"
            Using cm As New SqlClient.SqlCommand(sql, cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", anio)
                cm.Parameters.AddWithValue("@MES", mes)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                deduccion_especial_incrementada_uno_ley_20628_acumulada = cm.ExecuteScalar
            End Using
        End Using

        '       Obtetenemos incremento deduccion especial y monto mensual incrementado por ley 20628 calculados acumulados

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' Same filters as the first query, summing INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628
            ' on its own connection.
            Dim sql As String = "
         SELECT 
         ISNULL(SUM(ISNULL(INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628,0)), 0) 
         FROM SJ_LIQUIDACIONES_RECIBOS_GANANCIAS AS T1
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND
         ANIO = @ANIO AND 
         ANIO * 12 + MES < @ANIO * 12 + @MES AND 
         LEGAJO = @LEGAJO AND
         ORDEN = (SELECT MAX(ORDEN) FROM SJ_LIQUIDACIONES_RECIBOS_GANANCIAS AS T2 WHERE T2.REGISTRO_CUIT = T1.REGISTRO_CUIT AND T2.ANIO = T1.ANIO AND T2.MES = T1.MES AND T2.LEGAJO = T1.LEGAJO)"
            Using cm As New SqlClient.SqlCommand(sql, cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", anio)
                cm.Parameters.AddWithValue("@MES", mes)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                deduccion_especial_incrementada_dos_ley_20628_acumulada = cm.ExecuteScalar
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Reads the rates that decide the tax. It must run after Calcular_ganancias has set
    ''' remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 and
    ''' horas_extras_dias_habiles_acumuladas. First it takes porcentaje_maximo_retenible from the
    ''' period's row whose HASTA is at least 999999999; then, when the net is positive, it finds the
    ''' bracket holding the net and the bracket holding the net less overtime.
    ''' </summary>
    Private Sub EstablecerTramoTablaDeEscala()
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT PORCENTAJE FROM SJ_GANANCIAS_ESCALA90 WHERE PERIODO = @PERIODO AND HASTA >= @HASTA", cn)
                ' The period text is anio/mes with the month zero-padded, the same form used for
                ' the bracket lookups below.
                cm.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
                cm.Parameters.AddWithValue("@HASTA", 999999999)
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                ' The period's scale must contain such a row, since Item is read right after Read.
                dr.Read()
                porcentaje_maximo_retenible = dr.Item("PORCENTAJE")
                dr.Close()
            End Using
        End Using
        '   Se establece el tramo de la escala, el excedente y el porcentaje de la escala 90%
        If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 > 0 Then
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                ' A row matches when EXCEDENTE < net <= HASTA: a bracket with EXCEDENTE 100000 and
                ' HASTA 200000 holds a net of 150000 but not a net of exactly 100000.
                Dim sql As String = "SELECT MONTO, PORCENTAJE, EXCEDENTE FROM SJ_GANANCIAS_ESCALA90 WHERE PERIODO = @PERIODO AND HASTA >= @REMUNERACION AND EXCEDENTE < @REMUNERACION"
                Using cm As New SqlClient.SqlCommand(sql, cn)
                    cm.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
                    cm.Parameters.AddWithValue("@REMUNERACION", remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628)
                    Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                    dr.Read()
                    ' This rate is only reported, as RESULTADO_IMPUESTO_ALICUOTA_90.
                    porcentaje_escala90_con_horas_extras = dr.Item("porcentaje")
                    dr.Close()
                End Using
            End Using
        Else
            ' With a net of 0 or less no bracket is read and the reported rate is 0.
            porcentaje_escala90_con_horas_extras = 0
        End If

        If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 > 0 Then
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                ' Same bracket lookup, but on the net less horas_extras_dias_habiles_acumuladas.
                ' This row supplies the fixed amount, the percentage and the excess used to
                ' compute the tax. When that field is 0, both lookups hit the same row; when it
                ' takes the net to 0 or below, the lookup is on a cent, the lowest bracket.
                Dim sql As String = "SELECT MONTO, PORCENTAJE, EXCEDENTE FROM SJ_GANANCIAS_ESCALA90 WHERE PERIODO = @PERIODO AND HASTA >= @REMUNERACION AND EXCEDENTE < @REMUNERACION"
                Using cm As New SqlClient.SqlCommand(sql, cn)
                    cm.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
                    cm.Parameters.AddWithValue("@REMUNERACION", Math.Max(remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - horas_extras_dias_habiles_acumuladas, 0.01D))
                    Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                    dr.Read()
                    ' These three feed impuesto_determinado. With a net of 0 or less this block is
                    ' skipped and they keep earlier values, but Calcular_ganancias then sets the
                    ' tax to 0.
                    monto_escala90 = dr.Item("MONTO")
                    porcentaje_escala90_sin_con_horas_extras = dr.Item("porcentaje")
                    excedente_escala90 = dr.Item("excedente")
                    dr.Close()
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Entry point: stores the arguments, zeroes the month arrays and runs the readers, then
    ''' returns the withholding Calcular_ganancias computes for month p_mes. p_mes must be 1 to 12,
    ''' and oCONCEPTOS may be Nothing, in which case only stored receipts count.
    ''' </summary>
    Public Function Calcular(p_legajo As Long, p_anio As Short, p_mes As Short, p_tipo_liquidacion As TiposLiquidacionGananciasENUM, oCONCEPTOS As Dictionary(Of Integer, ClassConceptoLiquidacion)) As Decimal
        Me.anio = p_anio
        Me.mes = p_mes
        Me.legajo = p_legajo
        Me.tipo_liquidacion = p_tipo_liquidacion
        ' The dictionary is kept by reference; LeerDatosRecibos only reads it.
        Me._CONCEPTOS = oCONCEPTOS

        ' Inicializamos totalizadores por mes
        For i = 1 To 12
            ' Months 1 to 12 go back to 0 for every month array the readers and the prorrateo step
            ' add into; index 0 is not touched.
            Me.remuneracion_con_descuento(i) = 0
            Me.remuneracion_sin_descuento_computable_sac(i) = 0
            Me.remuneracion_sin_descuento_no_computable_sac(i) = 0

            Me.horas_extras_dias_habiles(i) = 0
            Me.horas_extras_dias_no_habiles(i) = 0
            Me.remuneracion_movilidad_viaticos(i) = 0
            Me.remuneracion_material_didactico(i) = 0

            Me.remuneracion_movilidad_viaticos_exento(i) = 0
            Me.remuneracion_material_didactico_exento(i) = 0

            Me.remuneracion_sac_con_descuento(i) = 0
            Me.remuneracion_sac_sin_descuento(i) = 0
            Me.remuneracion_provision_sac_con_descuento(i) = 0
            Me.remuneracion_provision_sac_sin_descuento(i) = 0

            Me.remuneracion_con_descuento_no_habitual(i) = 0
            Me.remuneracion_sin_descuento_no_habitual(i) = 0
            Me.remuneracion_con_descuento_prorrateo_no_habitual(i) = 0
            Me.remuneracion_sin_descuento_prorrateo_no_habitual(i) = 0


            Me.remuneracion_con_descuento_empleadores(i) = 0
            Me.remuneracion_sin_descuento_empleadores(i) = 0

            Me.horas_extras_dias_habiles_empleadores(i) = 0
            Me.horas_extras_dias_no_habiles_empleadores(i) = 0
            Me.remuneracion_movilidad_viaticos_empleadores(i) = 0
            Me.remuneracion_material_didactico_empleadores(i) = 0

            Me.remuneracion_movilidad_viaticos_exento_empleadores(i) = 0
            Me.remuneracion_material_didactico_exento_empleadores(i) = 0

            Me.remuneracion_sac_empleadores(i) = 0

            Me.remuneracion_con_descuento_no_habitual_empleadores(i) = 0
            Me.remuneracion_sin_descuento_no_habitual_empleadores(i) = 0
            Me.remuneracion_con_descuento_prorrateo_no_habitual_empleadores(i) = 0
            Me.remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(i) = 0

            Me.ju(i) = 0
            Me.os(i) = 0
            Me.gr(i) = 0
            Me.otros_descuentos(i) = 0
            Me.ju_no_habitual(i) = 0
            Me.os_no_habitual(i) = 0
            Me.gr_no_habitual(i) = 0
            Me.ju_prorrateo_no_habitual(i) = 0
            Me.os_prorrateo_no_habitual(i) = 0
            Me.gr_prorrateo_no_habitual(i) = 0

            Me.ju_empleadores(i) = 0
            Me.os_empleadores(i) = 0
            Me.gr_empleadores(i) = 0
            Me.otros_descuentos_empleadores(i) = 0
            Me.ju_no_habitual_empleadores(i) = 0
            Me.os_no_habitual_empleadores(i) = 0
            Me.gr_no_habitual_empleadores(i) = 0
            Me.ju_prorrateo_no_habitual_empleadores(i) = 0
            Me.os_prorrateo_no_habitual_empleadores(i) = 0
            Me.gr_prorrateo_no_habitual_empleadores(i) = 0

            ' inicializamos los totalizadores de Deducciones generales

            Me.cuotasmedicoasistenciales(i) = 0
            ' The general-deduction months are zeroed too, since LeerDeduccionesGenerales adds
            ' with +=.
            Me.donacionesfisco(i) = 0
            Me.personaldomestico(i) = 0
            Me.intereseshipotecariosmes(i) = 0
            Me.gastossepeliomes(i) = 0
            Me.gastosamortizacionrodados(i) = 0
            Me.aportescapitalsocial(i) = 0
            Me.aportescajaprevision(i) = 0
            Me.gastosalquilervivienda(i) = 0
            Me.gastosviaticos(i) = 0
            Me.gastosindumentariatrabajo(i) = 0
            Me.incrementoDeduccionEspecial(i) = 0
        Next
        ' FIN inicializamos los totalizadores

        Call LeerDatosRecibos()

        ' Order matters: LeerDatosRecibos and LeerOtrosEmpleadoresF572 fill the _no_habitual
        ' arrays before CalcularProrrateosConceptosNoHabituales spreads them, and every reader
        ' must finish before Calcular_ganancias uses the arrays and fields.
        LeerOtrosEmpleadoresF572()
        CalcularProrrateosConceptosNoHabituales()
        LeerDeduccionesPersonales()
        LeerTopesMontoDeduccionesGenerales()
        LeerDeduccionesGenerales()
        LeerRentecionesGanancias()

        ' Returns the month's withholding; every RESULTADO_ field is filled as a side effect.
        Return Calcular_ganancias()
    End Function

    ''' <summary>
    ''' Turns the filled arrays into the tax. It builds the month's gross and the averages used to
    ''' pick increments and SAC treatment, accumulates gross and withholdings for months 1 to mes,
    ''' caps the general deductions, adds personal deductions and increments, computes the net, gets
    ''' the bracket, derives the tax and the month's withholding, and publishes the RESULTADO_
    ''' fields. It reads what Calcular filled, so calling it alone reuses the values the last
    ''' Calcular left.
    ''' </summary>
    Public Function Calcular_ganancias() As Decimal
        ' Every gross sum below, for the month and for the averages, adds
        ' remuneracion_con_descuento, both non-remunerative arrays, horas_extras_dias_habiles in
        ' full and horas_extras_dias_no_habiles halved, plus the matching other-employer arrays;
        ' non-habitual pay and SAC are not part of it.
        Dim remuneracion_bruta_promedio_primer_semestre As Decimal = 0
        Dim remuneracion_bruta_promedio_segundo_semestre As Decimal = 0
        Dim remuneracion_bruta_computable As Decimal
        Dim remuneracion_bruta_acumulada As Decimal = 0
        Dim descuentos_acumulados As Decimal = 0
        Dim horas_extras_habiles_acumuladas As Decimal = 0

        ' Remuneracion bruta del mes a liquidar
        Dim remuneracion_bruta_mes As Decimal = remuneracion_con_descuento(mes) +
                                                remuneracion_sin_descuento_computable_sac(mes) +
                                                remuneracion_sin_descuento_no_computable_sac(mes) +
                                                horas_extras_dias_habiles(mes) +
                                                horas_extras_dias_no_habiles(mes) / 2 +
                                                remuneracion_con_descuento_empleadores(mes) +
                                                remuneracion_sin_descuento_empleadores(mes) +
                                                horas_extras_dias_habiles_empleadores(mes) +
                                                horas_extras_dias_no_habiles_empleadores(mes) / 2

        ' remuneracion_bruta_mes, month mes alone, is compared with the period average below and
        ' is the base of the Informativa cap.
        Dim i_mes As Integer

        ' Promedio de la remuneracion bruta del primer semestre
        For i_mes = 1 To If(mes > 6, 6, mes)
            ' Averages months 1 to mes, or 1 to 6 once mes passes June, dividing each month by
            ' that count before adding: mes 4 adds a quarter of each of months 1 to 4, mes 9 a
            ' sixth of each of months 1 to 6. It decides whether first-semester SAC enters the
            ' taxable sum.
            remuneracion_bruta_promedio_primer_semestre += (remuneracion_con_descuento(i_mes) +
                                                            remuneracion_sin_descuento_computable_sac(i_mes) +
                                                            remuneracion_sin_descuento_no_computable_sac(i_mes) +
                                                            horas_extras_dias_habiles(i_mes) +
                                                            horas_extras_dias_no_habiles(i_mes) / 2 +
                                                            remuneracion_con_descuento_empleadores(i_mes) +
                                                            remuneracion_sin_descuento_empleadores(i_mes) +
                                                            horas_extras_dias_habiles_empleadores(i_mes) +
                                                            horas_extras_dias_no_habiles_empleadores(i_mes) / 2) / If(mes > 6, 6, mes)
        Next

        ' Promedio de la remuneracion bruta del segundo semestre
        For i_mes = 7 To mes
            ' Only runs for mes 7 or later. Each month from July to mes is divided by mes - 6, the
            ' number of months taken, before it is added.
            remuneracion_bruta_promedio_segundo_semestre += (remuneracion_con_descuento(i_mes) +
                                                             remuneracion_sin_descuento_computable_sac(i_mes) +
                                                             remuneracion_sin_descuento_no_computable_sac(i_mes) +
                                                             horas_extras_dias_habiles(i_mes) +
                                                             horas_extras_dias_no_habiles(i_mes) / 2 +
                                                             remuneracion_con_descuento_empleadores(i_mes) +
                                                             remuneracion_sin_descuento_empleadores(i_mes) +
                                                             horas_extras_dias_habiles_empleadores(i_mes) +
                                                             horas_extras_dias_no_habiles_empleadores(i_mes) / 2) / (mes - 6)
        Next

        ' Promedio de la remuneracion bruta del periodo de la tabla vigente
        Dim remuneracion_bruta_promedio_periodo As Decimal = 0

        ' Averages the part of the year that shares mes's limits: months 1 to mes for mes up to 5,
        ' months 6 to mes for 6 to 10, months 11 to mes for 11 and 12, each divided by the number
        ' of months taken.
        If mes <= 5 Then
            For i_mes = 1 To If(mes >= 5, 5, mes)
                remuneracion_bruta_promedio_periodo += (remuneracion_con_descuento(i_mes) +
                                                        remuneracion_sin_descuento_computable_sac(i_mes) +
                                                        remuneracion_sin_descuento_no_computable_sac(i_mes) +
                                                        horas_extras_dias_habiles(i_mes) +
                                                        horas_extras_dias_no_habiles(i_mes) / 2 +
                                                        remuneracion_con_descuento_empleadores(i_mes) +
                                                        remuneracion_sin_descuento_empleadores(i_mes) +
                                                        horas_extras_dias_habiles_empleadores(i_mes) +
                                                        horas_extras_dias_no_habiles_empleadores(i_mes) / 2) / mes
            Next
        ElseIf mes <= 10 Then
            ' Months 6 to mes divided by mes - 5: for mes 8, months 6, 7 and 8 are each divided by
            ' 3.
            For i_mes = 6 To If(mes >= 10, 10, mes)
                remuneracion_bruta_promedio_periodo += (remuneracion_con_descuento(i_mes) +
                                                        remuneracion_sin_descuento_computable_sac(i_mes) +
                                                        remuneracion_sin_descuento_no_computable_sac(i_mes) +
                                                        horas_extras_dias_habiles(i_mes) +
                                                        horas_extras_dias_no_habiles(i_mes) / 2 +
                                                        remuneracion_con_descuento_empleadores(i_mes) +
                                                        remuneracion_sin_descuento_empleadores(i_mes) +
                                                        horas_extras_dias_habiles_empleadores(i_mes) +
                                                        horas_extras_dias_no_habiles_empleadores(i_mes) / 2) / (mes - 6 + 1)
            Next
        Else
            ' Months 11 to mes divided by mes - 10: for mes 12, months 11 and 12 are each divided
            ' by 2.
            For i_mes = 11 To If(mes >= 12, 12, mes)
                remuneracion_bruta_promedio_periodo += (remuneracion_con_descuento(i_mes) +
                                                        remuneracion_sin_descuento_computable_sac(i_mes) +
                                                        remuneracion_sin_descuento_no_computable_sac(i_mes) +
                                                        horas_extras_dias_habiles(i_mes) +
                                                        horas_extras_dias_no_habiles(i_mes) / 2 +
                                                        remuneracion_con_descuento_empleadores(i_mes) +
                                                        remuneracion_sin_descuento_empleadores(i_mes) +
                                                        horas_extras_dias_habiles_empleadores(i_mes) +
                                                        horas_extras_dias_no_habiles_empleadores(i_mes) / 2) / (mes - 11 + 1)
            Next
        End If

        ' Se toma la menor entre la remuneracion del mes y el promedio
        If remuneracion_bruta_mes <= remuneracion_bruta_promedio_periodo Then
            ' The smaller of the month's gross and that average becomes
            ' remuneracion_bruta_computable: a month of 300000 against an average of 250000 gives
            ' 250000.
            remuneracion_bruta_computable = remuneracion_bruta_mes
        Else
            remuneracion_bruta_computable = remuneracion_bruta_promedio_periodo
        End If

        ' These locals are overwritten on each pass of the next loop; after it ends they hold
        ' month mes, which remuneracion_neta_mes reads later.
        Dim remuneracion_con_descuento_mes As Decimal = 0
        Dim remuneracion_sin_descuento_mes As Decimal = 0
        Dim sac_con_descuento_mes As Decimal = 0
        Dim sac_sin_descuento_mes As Decimal = 0
        Dim descuentos_mes As Decimal = 0

        For i_mes = 1 To mes
            ' Con descuento pay of the month: remuneracion_con_descuento, its prorated
            ' non-habitual share and overtime with horas_extras_dias_no_habiles halved, for the
            ' legajo and for other employers.
            remuneracion_con_descuento_mes = remuneracion_con_descuento(i_mes) + remuneracion_con_descuento_prorrateo_no_habitual(i_mes) +
                                             horas_extras_dias_habiles(i_mes) + horas_extras_dias_no_habiles(i_mes) / 2 +
                                             remuneracion_con_descuento_empleadores(i_mes) + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(i_mes) +
                                             horas_extras_dias_habiles_empleadores(i_mes) + horas_extras_dias_no_habiles_empleadores(i_mes) / 2
            ' Sin descuento pay of the month, including the non-habitual sin descuento amount of
            ' that month; it feeds the sin descuento provision and the accumulated gross.
            remuneracion_sin_descuento_mes = remuneracion_sin_descuento_computable_sac(i_mes) + remuneracion_sin_descuento_no_computable_sac(i_mes) +
                                             remuneracion_sin_descuento_no_habitual(i_mes) + remuneracion_sin_descuento_empleadores(i_mes) +
                                             remuneracion_sin_descuento_no_habitual_empleadores(i_mes)
            ' All withholdings of the month, own and other employers, each with its prorated
            ' share; added into descuentos_acumulados below.
            descuentos_mes = ju(i_mes) + ju_prorrateo_no_habitual(i_mes) + ju_empleadores(i_mes) + ju_prorrateo_no_habitual_empleadores(i_mes) +
                             os(i_mes) + os_prorrateo_no_habitual(i_mes) + os_empleadores(i_mes) + os_prorrateo_no_habitual_empleadores(i_mes) +
                             gr(i_mes) + gr_prorrateo_no_habitual(i_mes) + gr_empleadores(i_mes) + gr_prorrateo_no_habitual_empleadores(i_mes) +
                             otros_descuentos(i_mes) + otros_descuentos_empleadores(i_mes)

            ' Calculamos la provision de SAC de los meses que no son de pago de SAC
            If i_mes <> 6 And i_mes <> 12 Then
                ' porcentaje_descuentos is this legajo's own ju, os and gr over the month's con
                ' descuento pay plus paid SAC; a zero base gives 0 instead of dividing by zero.
                Dim porcentaje_descuentos As Decimal
                If remuneracion_con_descuento_mes + remuneracion_sac_con_descuento(i_mes) <> 0 Then
                    porcentaje_descuentos = (ju(i_mes) + os(i_mes) + gr(i_mes)) / (remuneracion_con_descuento_mes + remuneracion_sac_con_descuento(i_mes)) * 100
                Else
                    porcentaje_descuentos = 0
                End If
                ' The provision is a twelfth of the month's pay reduced by that percentage: pay
                ' 1200 with ju, os and gr adding 204 gives 17 percent and a provision of 100 *
                ' 0.83 = 83.
                remuneracion_provision_sac_con_descuento(i_mes) = remuneracion_con_descuento_mes / 12 * (1 - porcentaje_descuentos / 100)

                ' The sin descuento side is a plain twelfth: 1200 gives 100.
                remuneracion_provision_sac_sin_descuento(i_mes) = remuneracion_sin_descuento_mes / 12
            End If


            ' Picks the SAC figure for each month. A non-Final run up to mes 5 uses the provision
            ' for every month; from mes 6 to 11 it uses paid SAC for months 1 to 6 and the
            ' provision after; at mes 12 it uses paid SAC throughout. A Final run uses the
            ' provision for every month.
            If Me.tipo_liquidacion <> TiposLiquidacionGananciasENUM.Final Then
                If mes <= 5 Then
                    sac_con_descuento_mes = remuneracion_provision_sac_con_descuento(i_mes)
                    sac_sin_descuento_mes = remuneracion_provision_sac_sin_descuento(i_mes)
                ElseIf mes < 12 Then
                    If i_mes <= 6 Then
                        sac_con_descuento_mes = remuneracion_sac_con_descuento(i_mes)
                        sac_sin_descuento_mes = remuneracion_sac_sin_descuento(i_mes)
                    Else
                        sac_con_descuento_mes = remuneracion_provision_sac_con_descuento(i_mes)
                        sac_sin_descuento_mes = remuneracion_provision_sac_sin_descuento(i_mes)
                    End If
                Else
                    sac_con_descuento_mes = remuneracion_sac_con_descuento(i_mes)
                    sac_sin_descuento_mes = remuneracion_sac_sin_descuento(i_mes)
                End If
            Else
                sac_con_descuento_mes = remuneracion_provision_sac_con_descuento(i_mes)
                sac_sin_descuento_mes = remuneracion_provision_sac_sin_descuento(i_mes)
            End If

            ' SAC enters the taxable accumulation only when the semester's average gross exceeds
            ' its limit: the first-semester average against PRIMER_LIMITE_SUELDO_NETO1 for months
            ' 1 to 6, the second-semester average against TERCER_LIMITE_SUELDO_NETO1 for later
            ' months.
            If i_mes <= 6 Then
                If remuneracion_bruta_promedio_primer_semestre <= PRIMER_LIMITE_SUELDO_NETO1 Then
                    remuneracion_bruta_acumulada = remuneracion_bruta_acumulada + remuneracion_con_descuento_mes + remuneracion_sin_descuento_mes
                Else
                    remuneracion_bruta_acumulada = remuneracion_bruta_acumulada + remuneracion_con_descuento_mes + remuneracion_sin_descuento_mes + sac_con_descuento_mes + sac_sin_descuento_mes
                End If
            ElseIf remuneracion_bruta_promedio_segundo_semestre <= TERCER_LIMITE_SUELDO_NETO1 Then
                remuneracion_bruta_acumulada = remuneracion_bruta_acumulada + remuneracion_con_descuento_mes + remuneracion_sin_descuento_mes
            Else
                remuneracion_bruta_acumulada = remuneracion_bruta_acumulada + remuneracion_con_descuento_mes + remuneracion_sin_descuento_mes + sac_con_descuento_mes + sac_sin_descuento_mes
            End If
            ' Withholdings accumulate for every month whatever the SAC decision.
            descuentos_acumulados += descuentos_mes
        Next

        ' Year-to-date overtime from horas_extras_dias_habiles arrays, taken in full.
        For i_mes = 1 To mes
            horas_extras_habiles_acumuladas = horas_extras_habiles_acumuladas + horas_extras_dias_habiles(i_mes) + horas_extras_dias_habiles_empleadores(i_mes)
        Next
        ' Copied into the field so EstablecerTramoTablaDeEscala can look up the bracket of the net
        ' without this overtime.
        horas_extras_dias_habiles_acumuladas = horas_extras_habiles_acumuladas

        ' DEDUCCIONES GENERALES
        Dim total_cuotas_medico_asistenciales As Decimal = 0
        Dim total_donaciones As Decimal = 0
        Dim total_personal_domestico As Decimal = 0
        Dim total_intereses_hipotecarios As Decimal = 0
        Dim total_gastos_sepelio As Decimal = 0
        Dim total_amortizacion_rodados As Decimal = 0
        Dim total_aportes_capital_social As Decimal = 0
        Dim total_aportes_caja_prevision As Decimal = 0
        Dim total_alquiler_vivienda As Decimal = 0
        Dim total_gastos_viaticos As Decimal = 0
        Dim total_indumentaria_trabajo As Decimal = 0

        ' Sums months 1 to mes of each general deduction; rent counts at 40 percent, so 1000 of
        ' rent adds 400.
        For i_mes = 1 To mes
            total_donaciones += donacionesfisco(i_mes)
            total_personal_domestico += personaldomestico(i_mes)
            total_intereses_hipotecarios += intereseshipotecariosmes(i_mes)
            total_gastos_sepelio += gastossepeliomes(i_mes)
            total_amortizacion_rodados += gastosamortizacionrodados(i_mes)
            total_aportes_capital_social += aportescapitalsocial(i_mes)
            total_aportes_caja_prevision += aportescajaprevision(i_mes)
            total_alquiler_vivienda += gastosalquilervivienda(i_mes) * 0.4D
            total_gastos_viaticos += gastosviaticos(i_mes)
            total_indumentaria_trabajo += gastosindumentariatrabajo(i_mes)
            total_cuotas_medico_asistenciales += cuotasmedicoasistenciales(i_mes)
        Next

        ' Topes de las deducciones generales
        Dim seguro_vida_deducible As Decimal
        Dim gastos_sepelio_deducible As Decimal = 0
        Dim intereses_hipotecarios_deducible As Decimal = 0
        Dim personal_domestico_deducible As Decimal

        ' Each capped deduction is the smaller of its total and its cap: a sepelio total of 5000
        ' against a cap of 3000 deducts 3000. Seguro de vida compares the whole-year amount, the
        ' others the totals of months 1 to mes.
        If seguro_vida_contratado_anual > tope_monto_seguro_vida Then
            seguro_vida_deducible = tope_monto_seguro_vida
        Else
            seguro_vida_deducible = seguro_vida_contratado_anual
        End If
        If total_gastos_sepelio > tope_monto_gastos_sepelio Then
            gastos_sepelio_deducible = tope_monto_gastos_sepelio
        Else
            gastos_sepelio_deducible = total_gastos_sepelio
        End If
        If total_personal_domestico > tope_monto_personal_domestico Then
            personal_domestico_deducible = tope_monto_personal_domestico
        Else
            personal_domestico_deducible = total_personal_domestico
        End If
        If total_intereses_hipotecarios > tope_monto_itereses_hipotecarios Then
            intereses_hipotecarios_deducible = tope_monto_itereses_hipotecarios
        Else
            intereses_hipotecarios_deducible = total_intereses_hipotecarios
        End If

        ' Ganancia neta para el tope del 5% de cuotas medico asistenciales y donaciones
        Dim ganancia_neta_sin_cuotas_medicas_ni_donaciones As Decimal = remuneracion_bruta_acumulada - descuentos_acumulados - personal_domestico_deducible - gastos_sepelio_deducible -
                                                                        seguro_vida_deducible - intereses_hipotecarios_deducible - total_amortizacion_rodados - total_aportes_capital_social -
                                                                        total_aportes_caja_prevision - total_alquiler_vivienda - total_gastos_viaticos - total_indumentaria_trabajo -
                                                                        gastos_medicos_anual - cuota_partes_fondos_inversion_anual - plan_retiro_privado_anual

        ' The 5 percent base, ganancia_neta_sin_cuotas_medicas_ni_donaciones just above, is the
        ' accumulated gross less withholdings and every other general deduction after caps. With a
        ' base of 200000 the cap is 10000: cuotas of 12000 deduct 10000 and donations of 3000
        ' deduct 3000.
        Dim cuotas_medico_asistenciales_deducible As Decimal
        Dim donaciones_deducible As Decimal

        If total_cuotas_medico_asistenciales > ganancia_neta_sin_cuotas_medicas_ni_donaciones * 5 / 100 Then
            cuotas_medico_asistenciales_deducible = ganancia_neta_sin_cuotas_medicas_ni_donaciones * 5 / 100
        Else
            cuotas_medico_asistenciales_deducible = total_cuotas_medico_asistenciales
        End If
        If total_donaciones > ganancia_neta_sin_cuotas_medicas_ni_donaciones * 5 / 100 Then
            donaciones_deducible = ganancia_neta_sin_cuotas_medicas_ni_donaciones * 5 / 100
        Else
            donaciones_deducible = total_donaciones
        End If

        ' Sum of the general deductions after caps, with rent already at 40 percent;
        ' gastos_medicos_anual, cuota_partes_fondos_inversion_anual and plan_retiro_privado_anual
        ' enter uncapped.
        Dim total_deducciones_generales As Decimal = personal_domestico_deducible + gastos_sepelio_deducible + seguro_vida_deducible + intereses_hipotecarios_deducible +
                                                     total_amortizacion_rodados + total_aportes_capital_social + total_aportes_caja_prevision + total_alquiler_vivienda +
                                                     total_gastos_viaticos + total_indumentaria_trabajo + gastos_medicos_anual + cuota_partes_fondos_inversion_anual +
                                                     plan_retiro_privado_anual + cuotas_medico_asistenciales_deducible + donaciones_deducible

        ' Must run before the personal deductions are totalled, since they include the accumulated
        ' increments it reads.
        LeerDeduccionEspecialIncrementadaAcumuladaLey20628()

        ' Remuneracion neta del mes para el incremento de la deduccion especial
        Dim remuneracion_neta_mes As Decimal = remuneracion_con_descuento_mes + remuneracion_sin_descuento_mes - descuentos_mes - deduccion_minimo_prorrateo_mensual -
                                               deduccion_especial_prorrateo_mensual - deduccion_hijos_prorrateo_mensual - deduccion_conyuge_prorrateo_mensual -
                                               deduccion_familiar_prorrateo_mensuala

        ' remuneracion_neta_mes just above is month mes's own pay less its withholdings and the
        ' per-month shares of the personal deductions; it feeds incremento uno only.
        Dim incremento_deduccion_especial_uno As Decimal = 0
        Dim incremento_deduccion_especial_dos As Decimal = 0

        ' Branches by the month being calculated. Mes 1 to 5 use the PRIMER limits and
        ' TABLA_RG_5076_2022_01. Mes 6 to 10 use the SEGUNDO limits and TABLA_RG_5076_2022_06.
        ' Every other month (11 and 12) uses the TERCER limits and TABLA_RG_5076_2022_11. At or
        ' under the first limit, incremento uno takes the month's net when positive. Between the
        ' first and second limit, incremento dos takes the value the table function returns for
        ' the computable gross. Above the second limit both stay 0. The two increments are never
        ' both set.
        If mes <= 5 Then
            ' With mes 3, a computable gross at or under PRIMER_LIMITE_SUELDO_NETO1 and a month
            ' net of 5000, incremento uno is 5000; a month net of -200 gives 0.
            If remuneracion_bruta_computable <= PRIMER_LIMITE_SUELDO_NETO1 Then
                If remuneracion_neta_mes > 0 Then
                    incremento_deduccion_especial_uno = remuneracion_neta_mes
                Else
                    incremento_deduccion_especial_uno = 0
                End If
            ElseIf remuneracion_bruta_computable <= PRIMER_LIMITE_SUELDO_NETO2 Then
                incremento_deduccion_especial_dos = M_GANANCIAS.TABLA_RG_5076_2022_01(remuneracion_bruta_computable)
            Else
                incremento_deduccion_especial_dos = 0
            End If
        ElseIf mes > 5 And mes < 11 Then
            If remuneracion_bruta_computable <= SEGUNDO_LIMITE_SUELDO_NETO1 Then
                If remuneracion_neta_mes > 0 Then
                    incremento_deduccion_especial_uno = remuneracion_neta_mes
                Else
                    incremento_deduccion_especial_uno = 0
                End If
            ElseIf remuneracion_bruta_computable <= SEGUNDO_LIMITE_SUELDO_NETO2 Then
                incremento_deduccion_especial_dos = M_GANANCIAS.TABLA_RG_5076_2022_06(remuneracion_bruta_computable)
            Else
                incremento_deduccion_especial_dos = 0
            End If
        ElseIf remuneracion_bruta_computable <= TERCER_LIMITE_SUELDO_NETO1 Then
            If remuneracion_neta_mes > 0 Then
                incremento_deduccion_especial_uno = remuneracion_neta_mes
            Else
                incremento_deduccion_especial_uno = 0
            End If
        ElseIf remuneracion_bruta_computable <= TERCER_LIMITE_SUELDO_NETO2 Then
            incremento_deduccion_especial_dos = M_GANANCIAS.TABLA_RG_5076_2022_11(remuneracion_bruta_computable)
        Else
            incremento_deduccion_especial_dos = 0
        End If

        ' DEDUCCIONES PERSONALES
        Dim total_deducciones_personales As Decimal = deduccion_minimo + deduccion_especial + deduccion_hijos + deduccion_conyuge + deduccion_familiar +
                                                      deduccion_especial_incrementada_uno_ley_20628_acumulada + deduccion_especial_incrementada_dos_ley_20628_acumulada +
                                                      incremento_deduccion_especial_uno + incremento_deduccion_especial_dos

        ' Year-to-date net: accumulated gross less withholdings, general deductions and personal
        ' deductions, the latter including the increments of earlier months and of this one. It
        ' can be negative.
        remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 = remuneracion_bruta_acumulada - descuentos_acumulados - total_deducciones_generales - total_deducciones_personales

        ' Needs the net just computed and the overtime total; sets the cap rate and the bracket
        ' fields used next.
        EstablecerTramoTablaDeEscala()

        ' Tax = MONTO + (net - EXCEDENTE) * PORCENTAJE / 100, with the row found for the net less
        ' overtime. MONTO 5000, EXCEDENTE 100000, PORCENTAJE 10 and a net of 150000 give 5000 +
        ' 50000 * 10 / 100 = 10000. A net of 0 or less gives no tax.
        If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 > 0 Then
            impuesto_determinado = monto_escala90 + (remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - excedente_escala90) * porcentaje_escala90_sin_con_horas_extras / 100
        Else
            impuesto_determinado = 0
        End If

        ' Monto de retencion antes del tope de maximo de retencion
        retencion_antes_del_tope_porcentaje_maximo = impuesto_determinado - retenciones_ganancias_del_ejercicio - retenciones_ganancias_del_ejercicio_empleadores - ajuste_ganancias_siguiente_ejercicio

        ' The pre-cap amount above is the tax less this year's withholdings, those of other
        ' employers and the following-year amount. Only Informativa runs cap it at
        ' porcentaje_maximo_retenible percent of the month's gross: gross 100000 at 35 percent
        ' turns 40000 into 35000. Other types return it uncapped, negative when earlier
        ' withholdings exceed the tax.
        If tipo_liquidacion = TiposLiquidacionGananciasENUM.Informativa Then
            If retencion_antes_del_tope_porcentaje_maximo <= remuneracion_bruta_mes * porcentaje_maximo_retenible / 100 Then
                retencion_ganancias_del_mes = retencion_antes_del_tope_porcentaje_maximo
            Else
                ' tope porcentaje retencion
                retencion_ganancias_del_mes = remuneracion_bruta_mes * porcentaje_maximo_retenible / 100
            End If
        Else
            retencion_ganancias_del_mes = retencion_antes_del_tope_porcentaje_maximo

        End If

        ' TACHO TODO LIMPIANDO VARIABLES
        RESULTADO_TRANSPORTE_LARGA_DISTANCIA = 0
        ' Resets the published results before filling them, so fields not filled below read 0.
        RESULTADO_REMUNERACION_BRUTA = 0
        RESULTADO_REMUNERACION_BRUTA_EVENTUAL = 0
        RESULTADO_REMUNERACION_SAC_1RACUOTA = 0
        RESULTADO_REMUNERACION_SAC_2DACUOTA = 0
        RESULTADO_REMUNERACION_HORAS_EXTRAS = 0
        RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS = 0
        RESULTADO_REMUNERACION_MATERIAL_DIDACTICO = 0
        RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD = 0
        RESULTADO_REMUNERACION_FALLO_CAJA = 0
        RESULTADO_REMUNERACION_EXENTO = 0
        RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO = 0
        RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO = 0
        RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO = 0
        RESULTADO_REMUNERACION_EXENTO_L27549 = 0
        RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO = 0
        RESULTADO_REMUNERACION_FALLO_CAJA_EXENTO = 0
        RESULTADO_REMUNERACION_COMPENSACION_GASTOS_TELETRABAJO_EXENTO = 0
        RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO = 0
        RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO = 0

        RESULTADO_DEDUCCION_JUBILACION = 0
        RESULTADO_DEDUCCION_OBRA_SOCIAL = 0
        RESULTADO_DEDUCCION_CUOTA_SINDICAL = 0
        RESULTADO_DEDUCCION_OTROS_DESCUENTOS = 0

        RESULTADO_REMUNERACION_EMPLEADORES_BRUTA = 0
        RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL = 0
        RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA = 0
        RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA = 0

        RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES = 0
        RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES = 0
        RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES = 0
        RESULTADO_REMUNERACION_EXENTO_EMPLEADORES = 0

        RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES = 0
        RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES = 0
        RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES = 0

        RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES = 0
        RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES = 0
        RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES = 0
        RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES = 0

        RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES = 0
        RESULTADO_DEDUCCION_SEGURO_VIDA = 0
        RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO = 0
        RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION = 0
        RESULTADO_DEDUCCION_GASTOS_SEPELIO = 0
        RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS = 0
        RESULTADO_DEDUCCION_DONACIONES_FISCO = 0
        RESULTADO_DEDUCCION_HONORARIOS_MEDICOS = 0
        RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS = 0
        RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL = 0
        RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION = 0
        RESULTADO_DEDUCCION_ALQUILER_VIVIENDA = 0
        RESULTADO_DEDUCCION_PERSONAL_DOMESTICO = 0
        RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR = 0
        RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO = 0
        RESULTADO_DEDUCCION_GNI = 0
        RESULTADO_DEDUCCION_ESPECIAL = 0
        RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628 = 0
        RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628 = 0
        RESULTADO_DEDUCCION_ESPECIFICA = 0
        RESULTADO_DEDUCCION_FAMILIARES = 0
        RESULTADO_DEDUCCION_CONYUGE = 0
        RESULTADO_CANTIDAD_HIJOS = 0
        RESULTADO_DEDUCCION_HIJOS = 0

        RESULTADO_IMPUESTO_REMUNERACION_NETA = 0
        RESULTADO_IMPUESTO_ALICUOTA_90 = 0
        RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS = 0
        RESULTADO_IMPUESTO_DETERMINADO = 0

        RESULTADO_IMPUESTO_RETENIDO = 0
        RESULTADO_IMPUESTO_PAGOS_CUENTA = 0
        RESULTADO_IMPUESTO_SALDO = 0

        RESULTADO_TOTAL_REMUNERACION_GRAVADA = 0
        RESULTADO_TOTAL_REMUNERACION_EXENTA = 0
        RESULTADO_TOTAL_DEDUCCION_GENERAL = 0
        RESULTADO_TOTAL_DEDUCCION_PERSONAL = 0

        RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628 = 0
        RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628 = 0

        '   POPULAMOS LOS CAMPOS 

        If SELECT_INGRESO(legajo) < DateSerial(anio, 1, 1) Then
            ' RESULTADO_FECHA_DESDE is January 1 of anio, or the FECHA_INGRESO from SELECT_INGRESO
            ' when later; each SELECT_INGRESO call runs its own query.
            RESULTADO_FECHA_DESDE = DateSerial(anio, 1, 1)
        Else
            RESULTADO_FECHA_DESDE = SELECT_INGRESO(legajo)
        End If

        ' Anual ends at December 31; other types end at the egreso date when one is set and not
        ' after December 31 of anio, otherwise at December 31.
        If Me.tipo_liquidacion = TiposLiquidacionGananciasENUM.Anual Then
            RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)
        Else
            ' SELECT_EGRESO returns Nothing, the default Date, for a null egreso, which is what
            ' the <> Nothing test detects; it is queried up to twice.
            If SELECT_EGRESO(legajo) <> Nothing Then
                If SELECT_EGRESO(legajo) <= DateSerial(anio, 12, 31) Then
                    RESULTADO_FECHA_HASTA = SELECT_EGRESO(legajo)
                Else
                    RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)
                End If
            Else
                RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)
            End If
        End If

        ' Counts months from the start month to the end month inclusive: a start in March and an
        ' end in December give 10. Only the month parts are used.
        RESULTADO_MESES = RESULTADO_FECHA_HASTA.Month - RESULTADO_FECHA_DESDE.Month + 1

        ' DEDUCCION ESPECIAL
        RESULTADO_BENEFICIO = 1

        ' GASTOS MEDICOS
        RESULTADO_DEDUCCION_HONORARIOS_MEDICOS = gastos_medicos_anual


        ' The net is reported floored at 0.
        If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 >= 0 Then
            RESULTADO_IMPUESTO_REMUNERACION_NETA = remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628
        Else
            RESULTADO_IMPUESTO_REMUNERACION_NETA = 0
        End If

        RESULTADO_IMPUESTO_ALICUOTA_90 = porcentaje_escala90_con_horas_extras
        RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS = porcentaje_escala90_sin_con_horas_extras
        RESULTADO_IMPUESTO_DETERMINADO = impuesto_determinado
        ' The reported retained amount is this year's own withholdings plus the following-year
        ' amount, without other employers'.
        RESULTADO_IMPUESTO_RETENIDO = retenciones_ganancias_del_ejercicio + ajuste_ganancias_siguiente_ejercicio
        RESULTADO_IMPUESTO_PAGOS_CUENTA = 0
        ' The balance is the withholding before the Informativa cap, so it can differ from the
        ' value returned.
        RESULTADO_IMPUESTO_SALDO = retencion_antes_del_tope_porcentaje_maximo


        ' Builds the report totals over months 1 to mes. SAC goes to the taxed or exento field of
        ' its semester by the same average-against-limit test that decided whether it entered the
        ' taxable accumulation.
        For mes_acumuladorCUADRO3 = 1 To mes
            ' Reported gross is con descuento pay plus both non-remunerative arrays, without
            ' overtime or non-habitual pay.
            RESULTADO_REMUNERACION_BRUTA += remuneracion_con_descuento(mes_acumuladorCUADRO3) + remuneracion_sin_descuento_computable_sac(mes_acumuladorCUADRO3) + remuneracion_sin_descuento_no_computable_sac(mes_acumuladorCUADRO3)
            ' Non-habitual pay is reported as spread by CalcularProrrateosConceptosNoHabituales,
            ' not as paid.
            RESULTADO_REMUNERACION_BRUTA_EVENTUAL += remuneracion_con_descuento_prorrateo_no_habitual(mes_acumuladorCUADRO3) + remuneracion_sin_descuento_prorrateo_no_habitual(mes_acumuladorCUADRO3)
            RESULTADO_REMUNERACION_HORAS_EXTRAS += horas_extras_dias_habiles(mes_acumuladorCUADRO3)
            RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS += remuneracion_movilidad_viaticos(mes_acumuladorCUADRO3)
            RESULTADO_REMUNERACION_MATERIAL_DIDACTICO += remuneracion_material_didactico(mes_acumuladorCUADRO3)

            RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO += horas_extras_dias_no_habiles(mes_acumuladorCUADRO3)
            RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO += remuneracion_movilidad_viaticos_exento(mes_acumuladorCUADRO3)
            RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO += remuneracion_material_didactico_exento(mes_acumuladorCUADRO3)

            ' Non-Final runs report the provision for a semester not yet closed, mes before 6 for
            ' the first and before 12 for the second, and the paid SAC once it is; Final runs
            ' always report the paid SAC.
            If Me.tipo_liquidacion <> TiposLiquidacionGananciasENUM.Final Then
                If mes_acumuladorCUADRO3 <= 6 Then
                    If remuneracion_bruta_promedio_primer_semestre > PRIMER_LIMITE_SUELDO_NETO1 Then
                        If mes < 6 Then
                            RESULTADO_REMUNERACION_SAC_1RACUOTA += remuneracion_provision_sac_con_descuento(mes_acumuladorCUADRO3) + remuneracion_provision_sac_sin_descuento(mes_acumuladorCUADRO3)
                        Else
                            RESULTADO_REMUNERACION_SAC_1RACUOTA += remuneracion_sac_con_descuento(mes_acumuladorCUADRO3) + remuneracion_sac_sin_descuento(mes_acumuladorCUADRO3)
                        End If
                    Else
                        If mes < 6 Then
                            RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO += remuneracion_provision_sac_con_descuento(mes_acumuladorCUADRO3) + remuneracion_provision_sac_sin_descuento(mes_acumuladorCUADRO3)
                        Else
                            RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO += remuneracion_sac_con_descuento(mes_acumuladorCUADRO3) + remuneracion_sac_sin_descuento(mes_acumuladorCUADRO3)
                        End If
                    End If

                Else
                    If remuneracion_bruta_promedio_segundo_semestre > TERCER_LIMITE_SUELDO_NETO1 Then
                        If mes < 12 Then
                            RESULTADO_REMUNERACION_SAC_2DACUOTA += remuneracion_provision_sac_con_descuento(mes_acumuladorCUADRO3) + remuneracion_provision_sac_sin_descuento(mes_acumuladorCUADRO3)
                        Else
                            RESULTADO_REMUNERACION_SAC_2DACUOTA += remuneracion_sac_con_descuento(mes_acumuladorCUADRO3) + remuneracion_sac_sin_descuento(mes_acumuladorCUADRO3)
                        End If
                    Else
                        If mes < 12 Then
                            RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO += remuneracion_provision_sac_con_descuento(mes_acumuladorCUADRO3) + remuneracion_provision_sac_sin_descuento(mes_acumuladorCUADRO3)
                        Else
                            RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO += remuneracion_sac_con_descuento(mes_acumuladorCUADRO3) + remuneracion_sac_sin_descuento(mes_acumuladorCUADRO3)
                        End If
                    End If
                End If
            Else
                If mes_acumuladorCUADRO3 <= 6 Then
                    If remuneracion_bruta_promedio_primer_semestre > PRIMER_LIMITE_SUELDO_NETO1 Then
                        RESULTADO_REMUNERACION_SAC_1RACUOTA += remuneracion_sac_con_descuento(mes_acumuladorCUADRO3) + remuneracion_sac_sin_descuento(mes_acumuladorCUADRO3)
                    Else
                        RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO += remuneracion_sac_con_descuento(mes_acumuladorCUADRO3) + remuneracion_sac_sin_descuento(mes_acumuladorCUADRO3)
                    End If

                Else
                    If remuneracion_bruta_promedio_segundo_semestre > TERCER_LIMITE_SUELDO_NETO1 Then
                        RESULTADO_REMUNERACION_SAC_2DACUOTA += remuneracion_sac_con_descuento(mes_acumuladorCUADRO3) + remuneracion_sac_sin_descuento(mes_acumuladorCUADRO3)
                    Else
                        RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO += remuneracion_sac_con_descuento(mes_acumuladorCUADRO3) + remuneracion_sac_sin_descuento(mes_acumuladorCUADRO3)
                    End If
                End If
            End If
            ' Withholdings are reported with their prorated share, as in descuentos_mes.
            RESULTADO_DEDUCCION_JUBILACION += ju(mes_acumuladorCUADRO3) + ju_prorrateo_no_habitual(mes_acumuladorCUADRO3)
            RESULTADO_DEDUCCION_OBRA_SOCIAL += os(mes_acumuladorCUADRO3) + os_prorrateo_no_habitual(mes_acumuladorCUADRO3)
            RESULTADO_DEDUCCION_CUOTA_SINDICAL += gr(mes_acumuladorCUADRO3) + gr_prorrateo_no_habitual(mes_acumuladorCUADRO3)
            RESULTADO_DEDUCCION_OTROS_DESCUENTOS += otros_descuentos(mes_acumuladorCUADRO3)

            RESULTADO_REMUNERACION_EMPLEADORES_BRUTA += remuneracion_con_descuento_empleadores(mes_acumuladorCUADRO3) + remuneracion_sin_descuento_empleadores(mes_acumuladorCUADRO3)
            RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL += remuneracion_con_descuento_prorrateo_no_habitual_empleadores(mes_acumuladorCUADRO3) + remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(mes_acumuladorCUADRO3)

            RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES += horas_extras_dias_habiles_empleadores(mes_acumuladorCUADRO3)
            RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES += remuneracion_movilidad_viaticos_empleadores(mes_acumuladorCUADRO3)
            RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES += remuneracion_material_didactico_empleadores(mes_acumuladorCUADRO3)

            RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES += horas_extras_dias_no_habiles_empleadores(mes_acumuladorCUADRO3)
            RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES += remuneracion_movilidad_viaticos_exento_empleadores(mes_acumuladorCUADRO3)
            RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES += remuneracion_material_didactico_exento_empleadores(mes_acumuladorCUADRO3)

            RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES += ju_empleadores(mes_acumuladorCUADRO3) + ju_prorrateo_no_habitual_empleadores(mes_acumuladorCUADRO3)
            RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES += os_empleadores(mes_acumuladorCUADRO3) + os_prorrateo_no_habitual_empleadores(mes_acumuladorCUADRO3)
            RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES += gr_empleadores(mes_acumuladorCUADRO3) + gr_prorrateo_no_habitual_empleadores(mes_acumuladorCUADRO3)
            RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES += otros_descuentos_empleadores(mes_acumuladorCUADRO3)

            ' Deductions are reported as the monthly totals, before the caps and before the 40
            ' percent rent factor, so RESULTADO_TOTAL_DEDUCCION_GENERAL is not the
            ' total_deducciones_generales that entered the net.
            RESULTADO_DEDUCCION_GASTOS_SEPELIO += gastossepeliomes(mes_acumuladorCUADRO3)
            RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS += gastosamortizacionrodados(mes_acumuladorCUADRO3)
            RESULTADO_DEDUCCION_DONACIONES_FISCO += donacionesfisco(mes_acumuladorCUADRO3)
            RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS += intereseshipotecariosmes(mes_acumuladorCUADRO3)
            RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL += aportescapitalsocial(mes_acumuladorCUADRO3)
            RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION += aportescajaprevision(mes_acumuladorCUADRO3)
            ' Full rent, not the 40 percent deducted.
            RESULTADO_DEDUCCION_ALQUILER_VIVIENDA += gastosalquilervivienda(mes_acumuladorCUADRO3)
            RESULTADO_DEDUCCION_PERSONAL_DOMESTICO += personaldomestico(mes_acumuladorCUADRO3)
            RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR += gastosviaticos(mes_acumuladorCUADRO3)
            RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO += gastosindumentariatrabajo(mes_acumuladorCUADRO3)

            RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES += cuotasmedicoasistenciales(mes_acumuladorCUADRO3)

        Next
        ' Annual amounts as read; the seguro de vida figure is before its cap.
        RESULTADO_DEDUCCION_SEGURO_VIDA = Me.seguro_vida_contratado_anual
        RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO = Me.plan_retiro_privado_anual
        RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION = Me.cuota_partes_fondos_inversion_anual

        RESULTADO_DEDUCCION_GNI = deduccion_minimo
        RESULTADO_DEDUCCION_ESPECIAL = deduccion_especial
        ' Accumulated increments of earlier months plus this month's.
        RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628 = deduccion_especial_incrementada_uno_ley_20628_acumulada + incremento_deduccion_especial_uno
        RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628 = deduccion_especial_incrementada_dos_ley_20628_acumulada + incremento_deduccion_especial_dos
        RESULTADO_DEDUCCION_HIJOS = deduccion_hijos
        RESULTADO_DEDUCCION_CONYUGE = deduccion_conyuge
        RESULTADO_DEDUCCION_FAMILIARES = deduccion_familiar

        ' Taxed total: own and other-employer gross, prorated non-habitual pay, taxed SAC,
        ' overtime, movilidad and material.
        RESULTADO_TOTAL_REMUNERACION_GRAVADA = RESULTADO_REMUNERACION_BRUTA +
                    RESULTADO_REMUNERACION_BRUTA_EVENTUAL +
                    RESULTADO_REMUNERACION_SAC_1RACUOTA +
                    RESULTADO_REMUNERACION_SAC_2DACUOTA +
                    RESULTADO_REMUNERACION_HORAS_EXTRAS +
                    RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS +
                    RESULTADO_REMUNERACION_MATERIAL_DIDACTICO +
                    RESULTADO_REMUNERACION_EMPLEADORES_BRUTA +
                    RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL +
                    RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA +
                    RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA +
                    RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES +
                    RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES +
                    RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES

        ' The exento total includes the SAC of semesters at or under their limit.
        RESULTADO_TOTAL_REMUNERACION_EXENTA = RESULTADO_REMUNERACION_EXENTO +
                RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO +
                RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO +
                RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO +
                RESULTADO_REMUNERACION_EXENTO_EMPLEADORES +
                RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES +
                RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES +
                RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES +
                RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO +
                RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO

        ' Adds the withholdings as well as the general deductions, all as reported above.
        RESULTADO_TOTAL_DEDUCCION_GENERAL = RESULTADO_DEDUCCION_JUBILACION +
                           RESULTADO_DEDUCCION_OBRA_SOCIAL +
                           RESULTADO_DEDUCCION_CUOTA_SINDICAL +
                           RESULTADO_DEDUCCION_OTROS_DESCUENTOS +
                           RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES +
                           RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES +
                           RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES +
                           RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES +
                           RESULTADO_DEDUCCION_SEGURO_VIDA +
                           RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO +
                           RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION +
                           RESULTADO_DEDUCCION_GASTOS_SEPELIO +
                           RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS +
                           RESULTADO_DEDUCCION_DONACIONES_FISCO +
                           RESULTADO_DEDUCCION_HONORARIOS_MEDICOS +
                           RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS +
                           RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL +
                           RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION +
                           RESULTADO_DEDUCCION_ALQUILER_VIVIENDA +
                           RESULTADO_DEDUCCION_PERSONAL_DOMESTICO +
                           RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR +
                           RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES


        ' Personal total as reported, with the increments of earlier months and this one inside
        ' the two ley 20628 fields.
        RESULTADO_TOTAL_DEDUCCION_PERSONAL = RESULTADO_DEDUCCION_GNI +
                         RESULTADO_DEDUCCION_ESPECIAL +
                         RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628 +
                         RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628 +
                         RESULTADO_DEDUCCION_ESPECIFICA +
                         RESULTADO_DEDUCCION_FAMILIARES +
                         RESULTADO_DEDUCCION_CONYUGE +
                         RESULTADO_DEDUCCION_HIJOS

        ' This month's increments only.
        RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628 = incremento_deduccion_especial_uno
        RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628 = incremento_deduccion_especial_dos

        ' Withholding for month mes, capped only for Informativa.
        Return retencion_ganancias_del_mes
    End Function

    ''' <summary>
    ''' Runs a new instance as Informativa with the given concepts and returns its tax determined;
    ''' this instance's fields do not change. The parameters shadow the fields of the same name.
    ''' </summary>
    Public Function Impuesto(legajo As Long, anio As Short, mes As Short, tipo_liquidacion As TiposLiquidacionGananciasENUM, oCONCEPTOS As Dictionary(Of Integer, ClassConceptoLiquidacion)) As Decimal

        Dim oG As New ClassGanancias
        oG.Calcular(legajo, anio, mes, TiposLiquidacionGananciasENUM.Informativa, oCONCEPTOS)
        Return oG.RESULTADO_IMPUESTO_DETERMINADO
    End Function

    ''' <summary>
    ''' Runs a new instance as Informativa with no in-memory concepts, so only stored receipts
    ''' count, and returns that run's first increment for month mes.
    ''' </summary>
    Public Function IncrementoDeduccionEspecialUnoMensualLey20628(legajo As Long, anio As Short, mes As Short) As Decimal

        Dim oG As New ClassGanancias
        oG.Calcular(legajo, anio, mes, TiposLiquidacionGananciasENUM.Informativa, Nothing)
        Return oG.RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628
    End Function
    ''' <summary>
    ''' Returns FECHA_INGRESO of the legajo for REGISTRO_CUIT, used for the report start date.
    ''' </summary>
    Public Shared Function SELECT_INGRESO(Legajo As Long) As Date
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT FECHA_INGRESO FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@LEGAJO", Legajo)
                ' ExecuteScalar returns the first column of the first matching row, converted here
                ' to Date.
                Return CType(cm.ExecuteScalar(), Date)
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Returns FECHA_EGRESO, or Nothing, the default Date, when the column is DBNull; callers
    ''' compare with Nothing to tell an unset egreso. Only the first row is read.
    ''' </summary>
    Public Shared Function SELECT_EGRESO(Legajo As Long) As Date
        Dim fecha_egreso As Date
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT FECHA_EGRESO FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@LEGAJO", Legajo)
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader()
                dr.Read()
                ' DBNull is checked before the conversion, since a null column cannot convert to
                ' Date.
                If Not IsDBNull(dr.Item("FECHA_EGRESO")) Then
                    fecha_egreso = CType(dr.Item("FECHA_EGRESO"), Date)
                Else
                    fecha_egreso = Nothing
                End If
                dr.Close()
            End Using
        End Using
        Return fecha_egreso
    End Function


    ''' <summary>
    ''' These limits are compared with the semester averages and with remuneracion_bruta_computable.
    ''' The NETO1 values bound incremento uno and the NETO2 values bound incremento dos. PRIMER
    ''' covers mes 1 to 5 and the first-semester SAC test. SEGUNDO covers mes 6 to 10. TERCER covers
    ''' the remaining months and the second-semester SAC test.
    ''' </summary>
    Const PRIMER_LIMITE_SUELDO_NETO1 As Decimal = 225937
    Const PRIMER_LIMITE_SUELDO_NETO2 As Decimal = 260580
    Const SEGUNDO_LIMITE_SUELDO_NETO1 As Decimal = 280792
    Const SEGUNDO_LIMITE_SUELDO_NETO2 As Decimal = 324182
    Const TERCER_LIMITE_SUELDO_NETO1 As Decimal = 330000
    Const TERCER_LIMITE_SUELDO_NETO2 As Decimal = 431988
End Class
