' Computes the tax to withhold for one legajo in month mes of year anio, and fills the public
' RESULTADO_ fields with a breakdown of how it was reached. Calcular stores the period, zeroes the
' per-month arrays and then calls the Leer readers. The readers fill shared private fields from
' the passed concepts and from SQL Server tables, so their order matters: the prorating step needs
' the non-habitual arrays already read, and the scale lookup needs the net amount and the
' accumulated overtime set before it runs. From those fields Calcular builds cumulative taxable
' pay and deductions up to mes, applies caps, limits and special-deduction increments, looks up
' the scale bracket and subtracts what was already withheld. Impuesto and
' IncrementoDeduccionEspecialUnoMensualLey20628_2021 run the same calculation on a fresh instance
' and return one of its results.
Imports GalteMex

''' <summary>
''' Every field is instance state shared between Calcular and the private readers. The month arrays
''' are declared with upper bound 12 so that month numbers 1 to 12 index them directly, without any
''' offset.
''' </summary>
Public Class ClassGanancias2021
    ''' <summary>
    ''' anio and mes are copied from Calcular's arguments. mes bounds every 1-to-mes loop and
    ''' divides the personal deductions and several averages, so a mes of 0 throws on a division and
    ''' a mes above 12 runs past the end of the arrays.
    ''' </summary>
    Private anio As Int16
    Private mes As Int16
    ''' <summary>
    ''' Together with the global REGISTRO_CUIT, legajo selects this employee's rows in every table
    ''' the readers query.
    ''' </summary>
    Private legajo As Int64
    ''' <summary>
    ''' Final makes LeerDeduccionesPersonales read the month 12 deduction row instead of the row for
    ''' mes. Anual turns on the porcentaje_maximo_retenible cap on the month's withholding. Nulo
    ''' sets RESULTADO_FECHA_HASTA to December 31 of anio, whatever the egreso date is.
    ''' </summary>
    Private tipo_liquidacion As mSJ_TIPOS.TiposLiquidacionGananciasENUM
    ''' <summary>
    ''' Concepts of the receipt being built, as passed to Calcular. LeerDatosRecibos adds them into
    ''' month mes only. It skips them when this is Nothing, which is the case for the per-month
    ''' recalculations run by IncrementoDeduccionEspecialUnoMensualLey20628_2021.
    ''' </summary>
    Private _CONCEPTOS As Dictionary(Of Integer, ClassConceptoLiquidacion)
    ''' <summary>
    ''' Pay from this employer's receipts, one entry per month. Remunerative and SAC-type items of
    ''' the RemuneracionBruta kind are added and Descuento items are subtracted, so the value is net
    ''' of discounts and can be negative.
    ''' </summary>
    Private remuneracion_con_descuento(12) As Decimal
    ''' <summary>
    ''' Non-remunerative RemuneracionBruta items are split by the concept's SAC flag. Both halves
    ''' enter the monthly taxable totals, but only this computable half also feeds the SAC provision
    ''' that Calcular computes for a month.
    ''' </summary>
    Private remuneracion_sin_descuento_computable_sac(12) As Decimal
    Private remuneracion_sin_descuento_no_computable_sac(12) As Decimal
    ''' <summary>
    ''' Fed by HorasExtrasGravadas concepts. It counts in full in the monthly totals and is summed,
    ''' with its other-employers counterpart, into horas_extras_dias_habiles_acumuladas for the
    ''' second bracket lookup.
    ''' </summary>
    Private horas_extras_dias_habiles(12) As Decimal
    ''' <summary>
    ''' Fed by HorasExtrasExentas concepts. The monthly taxable totals add only half of this amount,
    ''' while the report lists the whole amount as exempt.
    ''' </summary>
    Private horas_extras_dias_no_habiles(12) As Decimal
    ''' <summary>
    ''' The movilidad/viáticos and material didáctico arrays, both the taxed and the exempt ones,
    ''' are read and then summed into their RESULTADO fields only. None of them enters the taxable
    ''' totals, RNSI or the withholding.
    ''' </summary>
    Private remuneracion_movilidad_viaticos(12) As Decimal
    Private remuneracion_material_didactico(12) As Decimal
    Private remuneracion_material_didactico_exento(12) As Decimal
    Private remuneracion_movilidad_viaticos_exento(12) As Decimal
    ''' <summary>
    ''' SAC provisions, assigned by Calcular as one twelfth of a month's pay for months that have no
    ''' paid SAC. Whether a provision is added to that month's pay depends on the half-year average,
    ''' but the report sums the provisions either way.
    ''' </summary>
    Private remuneracion_provision_sac_con_descuento(12) As Decimal
    Private remuneracion_provision_sac_sin_descuento(12) As Decimal
    ''' <summary>
    ''' SAC actually paid, recorded in the month of payment. A paid SAC in month 12, or failing that
    ''' in month 5 or 6, selects which of the three branches Calcular uses to fold SAC into the
    ''' cumulative pay.
    ''' </summary>
    Private remuneracion_sac_con_descuento(12) As Decimal
    Private remuneracion_sac_sin_descuento(12) As Decimal
    ''' <summary>
    ''' Non-habitual items recorded in the month they were paid.
    ''' CalcularProrrateosConceptosNoHabituales spreads them into the two _prorrateo_ arrays. The
    ''' con_descuento part reaches the cumulative pay only through its prorated array, while the
    ''' sin_descuento part is added as paid.
    ''' </summary>
    Private remuneracion_con_descuento_no_habitual(12) As Decimal
    Private remuneracion_sin_descuento_no_habitual(12) As Decimal
    Private remuneracion_con_descuento_prorrateo_no_habitual(12) As Decimal
    Private remuneracion_sin_descuento_prorrateo_no_habitual(12) As Decimal
    ''' <summary>
    ''' Same breakdown for pay declared for other employers. LeerOtrosEmpleadoresF572 adds into the
    ''' con_descuento, prorated non-habitual and SAC arrays of this group, and Calcular adds each
    ''' array of the group next to its own-receipt counterpart.
    ''' </summary>
    Private remuneracion_con_descuento_empleadores(12) As Decimal
    Private remuneracion_sin_descuento_empleadores(12) As Decimal
    Private horas_extras_dias_habiles_empleadores(12) As Decimal
    Private horas_extras_dias_no_habiles_empleadores(12) As Decimal
    Private remuneracion_movilidad_viaticos_empleadores(12) As Decimal
    Private remuneracion_material_didactico_empleadores(12) As Decimal
    Private remuneracion_movilidad_viaticos_exento_empleadores(12) As Decimal
    Private remuneracion_material_didactico_exento_empleadores(12) As Decimal
    ''' <summary>
    ''' SAC declared by other employers, per month. It is folded into a month's pay only in the
    ''' branches that count paid SAC, beside remuneracion_sac_con_descuento.
    ''' </summary>
    Private remuneracion_sac_mes_empleadores(12) As Decimal
    Private remuneracion_con_descuento_no_habitual_empleadores(12) As Decimal
    Private remuneracion_sin_descuento_no_habitual_empleadores(12) As Decimal
    Private remuneracion_con_descuento_prorrateo_no_habitual_empleadores(12) As Decimal
    Private remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(12) As Decimal
    ''' <summary>
    ''' Per-month deductions from RetencionJubilatoria, RetencionObraSocial and RetencionSindical
    ''' concepts respectively. A concept flagged for prorating goes to the matching _no_habitual
    ''' array instead, and then only its prorated share is deducted.
    ''' </summary>
    Private ju(12) As Decimal
    Private ju_sac(12) As Decimal
    ''' <summary>
    ''' One twelfth of ju for months that get a SAC provision. It is added to that month's
    ''' deductions and, when BASE_ganancias_anual exceeds the threshold of its half, to
    ''' RESULTADO_DEDUCCION_JUBILACION.
    ''' </summary>
    Private ju_provision_sac(12) As Decimal
    Private os(12) As Decimal
    Private gr(12) As Decimal
    ''' <summary>
    ''' Filled from RetencionObligatoriaOtros concepts. Unlike ju, os and gr, these amounts are
    ''' never prorated and are deducted in the month they are read.
    ''' </summary>
    Private otros_descuentos(12) As Decimal
    ''' <summary>
    ''' Prorated deductions recorded in the month paid. The prorating step divides each one among
    ''' that month and the months left in the year; the prorated arrays below, not these, are what
    ''' gets deducted and reported.
    ''' </summary>
    Private ju_no_habitual(12) As Decimal
    Private os_no_habitual(12) As Decimal
    Private gr_no_habitual(12) As Decimal
    Private ju_prorrateo_no_habitual(12) As Decimal
    Private os_prorrateo_no_habitual(12) As Decimal
    Private gr_prorrateo_no_habitual(12) As Decimal
    ''' <summary>
    ''' Other employers' deductions. The retencion_*1 columns land in these arrays, and the
    ''' retencion_*2 columns go to the _no_habitual_empleadores arrays, which are spread in the same
    ''' way as the own ones.
    ''' </summary>
    Private ju_empleadores(12) As Decimal
    Private os_empleadores(12) As Decimal
    Private gr_empleadores(12) As Decimal
    Private otros_descuentos_empleadores(12) As Decimal
    Private ju_no_habitual_empleadores(12) As Decimal
    Private os_no_habitual_empleadores(12) As Decimal
    Private gr_no_habitual_empleadores(12) As Decimal
    Private ju_prorrateo_no_habitual_empleadores(12) As Decimal
    Private os_prorrateo_no_habitual_empleadores(12) As Decimal
    Private gr_prorrateo_no_habitual_empleadores(12) As Decimal
    ''' <summary>
    ''' Monthly amounts from the F572 general-deduction table, one array per CONCEPTO text. Calcular
    ''' sums months 1 to mes, caps sepelio, personal doméstico and intereses hipotecarios by their
    ''' topes, limits cuotas médicas and donaciones to a share of the net, and reports the uncapped
    ''' sums.
    ''' </summary>
    Private cuotasmedicoasistenciales(12) As Decimal
    Private donacionesfisco(12) As Decimal
    Private personaldomestico(12) As Decimal
    Private intereseshipotecariosmes(12) As Decimal
    Private gastossepeliomes(12) As Decimal
    Private gastosamortizacionrodados(12) As Decimal
    Private aportescapitalsocial(12) As Decimal
    Private aportescajaprevision(12) As Decimal
    ''' <summary>
    ''' Rent is read in full, but only 40 percent of each month's amount is deducted. The report
    ''' shows the full amount.
    ''' </summary>
    Private gastosalquilervivienda(12) As Decimal
    Private gastosviaticos(12) As Decimal
    Private gastosindumentariatrabajo(12) As Decimal
    Private incrementoDeduccionEspecial(12) As Decimal
    ' ***  historial_recibos()
    Private gastos_medicos_anual As Decimal
    ''' <summary>
    ''' Year totals read with ISNULL(SUM, 0) over every month of anio, not only the months up to
    ''' mes. Seguro de vida is capped by tope_monto_seguro_vida; the other three are subtracted with
    ''' no cap, and gastos_medicos_anual is also reported as honorarios médicos.
    ''' </summary>
    Private seguro_vida_contratado_anual As Decimal = 0.0
    Private cuota_partes_fondos_inversion_anual As Decimal = 0.0
    Private plan_retiro_privado_anual As Decimal = 0.0
    ' ***  TopesMontoDeduccionesGenerales()
    Private tope_monto_seguro_vida As Decimal
    ''' <summary>
    ''' Caps read for period anio/mes by LeerTopesMontoDeduccionesGenerales. With no matching row
    ''' they keep their previous value, which is 0 on a new instance, and a cap of 0 reduces the
    ''' capped deduction to 0.
    ''' </summary>
    Private tope_monto_gastos_sepelio As Decimal
    Private tope_monto_itereses_hipotecarios As Decimal
    Private tope_monto_personal_domestico As Decimal
    ' ***  DeduccionesPersonales()
    Private mes_deducciones As Integer
    ''' <summary>
    ''' mes_deducciones selects the SJ_GANANCIAS_DEDUCCIONES row: mes for ordinary runs and 12 for
    ''' Final runs. deduccion_minimo and deduccion_especial take that row's MINIMO and ESPECIAL,
    ''' keep their previous value when no row exists, and enter the annual total in full.
    ''' </summary>
    Private deduccion_minimo As Decimal
    Private deduccion_especial As Decimal
    ''' <summary>
    ''' Family deductions accumulated member by member in LeerDeduccionesPersonales. Each member
    ''' adds the difference between two periods of the deduction table, plus the matching sums from
    ''' the increment table.
    ''' </summary>
    Private deduccion_hijos As Decimal
    Private deduccion_conyuge As Decimal
    Private deduccion_familiar As Decimal
    ''' <summary>
    ''' Monthly shares of the personal deductions. Minimo and especial are divided by mes, and each
    ''' family member's amount is divided by that member's own month count. These shares are
    ''' subtracted from the month's net, which decides the special-deduction increment.
    ''' </summary>
    Private deduccion_minimo_prorrateo_mensual As Decimal
    Private deduccion_especial_prorrateo_mensual As Decimal
    Private deduccion_hijos_prorrateo_mensual As Decimal
    Private deduccion_conyuge_prorrateo_mensual As Decimal
    Private deduccion_familiar_prorrateo_mensuala As Decimal
    ''' <summary>
    ''' What was already withheld this year, by this employer and as declared for other employers.
    ''' Both amounts are subtracted from the determined tax.
    ''' </summary>
    Private retenciones_ganancias_del_ejercicio As Decimal
    Private retenciones_ganancias_del_ejercicio_empleadores As Decimal
    ''' <summary>
    ''' Read from receipts of anio + 1. It is subtracted from the tax and also reported as withheld.
    ''' </summary>
    Private ajuste_ganancias_siguiente_ejercicio As Decimal
    ''' <summary>
    ''' Increments of the special deduction recorded on earlier months' receipts of anio. They are
    ''' added to this month's increment in the annual deduction total.
    ''' </summary>
    Private deduccion_especial_incrementada_uno_ley_20628_acumulada As Decimal
    Private deduccion_especial_incrementada_dos_ley_20628_acumulada As Decimal
    ''' <summary>
    ''' PORCENTAJE of the first scale row of the period whose HASTA reaches 999999999. It is used
    ''' only as the cap percentage for Anual runs.
    ''' </summary>
    Private porcentaje_maximo_retenible As Decimal
    ''' <summary>
    ''' Sum of HorasExtrasGravadas pay, own and other employers', for months 1 to mes. It is set
    ''' before the scale lookup so that the second bracket can be chosen without it.
    ''' </summary>
    Private horas_extras_dias_habiles_acumuladas As Decimal
    ''' <summary>
    ''' Copy of RNSI that EstablecerTramoTablaDeEscala reads. Calcular must set it before calling
    ''' that method.
    ''' </summary>
    Private remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 As Decimal
    ''' <summary>
    ''' porcentaje_escala90_con_horas_extras comes from the bracket of the full RNSI and is only
    ''' reported. The sin_con percentage, MONTO and EXCEDENTE come from the bracket of RNSI less
    ''' overtime, and those are what drive the tax.
    ''' </summary>
    Private porcentaje_escala90_con_horas_extras As Decimal
    Private porcentaje_escala90_sin_con_horas_extras As Decimal
    ''' <summary>
    ''' The bracket's fixed amount and its lower bound. The tax adds the rate applied to the part of
    ''' RNSI above excedente_escala90.
    ''' </summary>
    Private monto_escala90 As Decimal
    Private excedente_escala90 As Decimal
    ''' <summary>
    ''' impuesto_determinado is the scale tax on RNSI. retencion_antes_del_tope_porcentaje_maximo
    ''' subtracts what was already withheld and can be negative. retencion_ganancias_del_mes is the
    ''' value Calcular returns, capped only for Anual runs.
    ''' </summary>
    Private impuesto_determinado As Decimal
    Private retencion_antes_del_tope_porcentaje_maximo As Decimal
    Private retencion_ganancias_del_mes As Decimal

    ''' <summary>
    ''' Report fields filled at the end of each Calcular. The amount fields are reset to 0 and then
    ''' summed, so they reflect only the latest call, and none of them feeds back into the returned
    ''' withholding.
    ''' </summary>
    Public RESULTADO_FECHA_DESDE As DateTime
    Public RESULTADO_FECHA_HASTA As DateTime
    ''' <summary>
    ''' RESULTADO_MESES counts months from the month numbers of the two dates. RESULTADO_BENEFICIO
    ''' is set to 1 on every call.
    ''' </summary>
    Public RESULTADO_MESES As Byte
    Public RESULTADO_TRANSPORTE_LARGA_DISTANCIA As Byte
    Public RESULTADO_BENEFICIO As Byte
    ''' <summary>
    ''' Own-receipt report sums over months 1 to mes. The SAC fields split paid and provisioned SAC
    ''' into taxed and exempt according to the half-year averages.
    ''' </summary>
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
    Public RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO As Decimal
    Public RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO As Decimal
    Public RESULTADO_DEDUCCION_JUBILACION As Decimal
    Public RESULTADO_DEDUCCION_OBRA_SOCIAL As Decimal
    Public RESULTADO_DEDUCCION_CUOTA_SINDICAL As Decimal
    Public RESULTADO_DEDUCCION_OTROS_DESCUENTOS As Decimal
    ''' <summary>
    ''' Other employers' report sums, built from the _empleadores arrays in the same way as the own
    ''' ones.
    ''' </summary>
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
    ''' <summary>
    ''' General-deduction report values. The monthly ones are summed over months 1 to mes and the
    ''' annual ones are copied, all taken before caps and limits.
    ''' </summary>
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
    ''' <summary>
    ''' Personal-deduction report values. GNI is deduccion_minimo and ESPECIAL is
    ''' deduccion_especial; the Ley20628 pair are the recorded increments plus the current ones; the
    ''' family fields are the accumulated member amounts.
    ''' </summary>
    Public RESULTADO_DEDUCCION_GNI As Decimal
    Public RESULTADO_DEDUCCION_ESPECIAL As Decimal
    Public RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628 As Decimal
    Public RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628 As Decimal
    Public RESULTADO_DEDUCCION_ESPECIFICA As Decimal
    Public RESULTADO_DEDUCCION_FAMILIARES As Decimal
    Public RESULTADO_DEDUCCION_CONYUGE As Decimal
    Public RESULTADO_CANTIDAD_HIJOS As Integer
    Public RESULTADO_DEDUCCION_HIJOS As Decimal
    ''' <summary>
    ''' Tax report values. Remuneración neta is RNSI floored at 0, the two rates come from the two
    ''' bracket lookups, and SALDO is the withholding before the Anual cap.
    ''' </summary>
    Public RESULTADO_IMPUESTO_REMUNERACION_NETA As Decimal
    Public RESULTADO_IMPUESTO_ALICUOTA_90 As Decimal
    Public RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS As Decimal
    Public RESULTADO_IMPUESTO_DETERMINADO As Decimal
    Public RESULTADO_IMPUESTO_RETENIDO As Decimal
    Public RESULTADO_IMPUESTO_PAGOS_CUENTA As Decimal
    Public RESULTADO_IMPUESTO_SALDO As Decimal
    ''' <summary>
    ''' Totals of the report fields above. They are display sums and do not feed the returned
    ''' withholding.
    ''' </summary>
    Public RESULTADO_TOTAL_REMUNERACION_GRAVADA As Decimal
    Public RESULTADO_TOTAL_REMUNERACION_EXENTA As Decimal
    Public RESULTADO_TOTAL_DEDUCCION_GENERAL As Decimal
    Public RESULTADO_TOTAL_DEDUCCION_PERSONAL As Decimal
    ''' <summary>
    ''' This month's increments only; IncrementoDeduccionEspecialUnoMensualLey20628_2021 reads the
    ''' UNO value back.
    ''' </summary>
    Public RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628 As Decimal
    Public RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628 As Decimal

    ''' <summary>
    ''' Fills this employer's pay and deduction arrays from two sources: the passed concepts, which
    ''' are added into month mes, and the stored receipt concepts for months 1 to mes, read from SQL
    ''' Server. Each item is routed to an array by its ganancias kind and signed by its tipo, with
    ''' Descuento subtracting. The stored-receipt pass runs even when the passed concepts are
    ''' skipped.
    ''' </summary>
    Private Sub LeerDatosRecibos()
        ' The passed concepts count only when the global SJ_MES_ACTIVADO is not past mes.
        ' Otherwise only the stored receipts feed the arrays.
        If SJ_MES_ACTIVADO <= mes Then
            If Not _CONCEPTOS Is Nothing Then
                For Each concepto As ClassConceptoLiquidacion In _CONCEPTOS.Values
                    ' Example: a Remunerativo concept of 1000 and a Descuento of 100, both of the
                    ' RemuneracionBruta kind, leave remuneracion_con_descuento(mes) at 900. Kinds
                    ' not listed in this Select, and tipos not listed in the inner Selects, are
                    ' ignored.
                    Select Case concepto.tipo_ganancias
                        Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.RemuneracionBruta
                            Select Case concepto.tipo
                                Case mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo
                                    remuneracion_con_descuento(mes) += concepto.ValorMonto
                                Case mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento
                                    remuneracion_con_descuento(mes) -= concepto.ValorMonto
                                Case mSJ_TIPOS.SJ_TiposConceptoENUM.SAC
                                    remuneracion_con_descuento(mes) += concepto.ValorMonto
                                Case mSJ_TIPOS.SJ_TiposConceptoENUM.NoRemunerativo
                                    ' computa_SAC sends non-remunerative pay to the computable
                                    ' array, which is also used for the SAC provision. Otherwise
                                    ' the amount goes to the non-computable array, which only
                                    ' enters the monthly totals.
                                    If concepto.computa_SAC Then
                                        remuneracion_sin_descuento_computable_sac(mes) += concepto.ValorMonto
                                    Else
                                        remuneracion_sin_descuento_no_computable_sac(mes) += concepto.ValorMonto
                                    End If
                            End Select
                        ' Non-habitual pay is kept apart so that its discounted part can be spread
                        ' over the months left in the year instead of being taxed in full in the
                        ' month paid.
                        Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.RemuneracionBrutaNoHabitual
                            Select Case concepto.tipo
                                Case mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo
                                    remuneracion_con_descuento_no_habitual(mes) += concepto.ValorMonto
                                Case mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento
                                    remuneracion_con_descuento_no_habitual(mes) -= concepto.ValorMonto
                                Case mSJ_TIPOS.SJ_TiposConceptoENUM.SAC
                                    remuneracion_con_descuento_no_habitual(mes) += concepto.ValorMonto
                                Case mSJ_TIPOS.SJ_TiposConceptoENUM.NoRemunerativo
                                    remuneracion_sin_descuento_no_habitual(mes) += concepto.ValorMonto
                            End Select
                        Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.HorasExtrasGravadas
                            ' For the overtime, movilidad and material kinds, any tipo other than
                            ' Descuento adds. Remunerativo, NoRemunerativo and SAC items all count
                            ' as positive.
                            If concepto.tipo <> mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento Then
                                horas_extras_dias_habiles(mes) += concepto.ValorMonto
                            Else
                                horas_extras_dias_habiles(mes) -= concepto.ValorMonto
                            End If
                        Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.HorasExtrasExentas
                            If concepto.tipo <> mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento Then
                                horas_extras_dias_no_habiles(mes) += concepto.ValorMonto
                            Else
                                horas_extras_dias_no_habiles(mes) -= concepto.ValorMonto
                            End If
                        Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.MovilidadViaticosGravado
                            If concepto.tipo <> mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento Then
                                remuneracion_movilidad_viaticos(mes) += concepto.ValorMonto
                            Else
                                remuneracion_movilidad_viaticos(mes) -= concepto.ValorMonto
                            End If
                        Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.MovilidadViaticosExento
                            If concepto.tipo <> mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento Then
                                remuneracion_movilidad_viaticos_exento(mes) += concepto.ValorMonto
                            Else
                                remuneracion_movilidad_viaticos_exento(mes) -= concepto.ValorMonto
                            End If
                        Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.MaterialDidacticoGravado
                            If concepto.tipo <> mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento Then
                                remuneracion_material_didactico(mes) += concepto.ValorMonto
                            Else
                                remuneracion_material_didactico(mes) -= concepto.ValorMonto
                            End If
                        Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.MaterialDidacticoExento
                            If concepto.tipo <> mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento Then
                                remuneracion_material_didactico_exento(mes) += concepto.ValorMonto
                            Else
                                remuneracion_material_didactico_exento(mes) -= concepto.ValorMonto
                            End If
                        Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.SAC
                            ' Passed SAC concepts count only when mes is 12; in any other month
                            ' this branch leaves the arrays untouched. Stored SAC receipts of any
                            ' month are still read further down.
                            If mes = 12 Then
                                If concepto.tipo <> mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento Then
                                    remuneracion_sac_con_descuento(mes) += concepto.ValorMonto
                                Else
                                    remuneracion_sac_con_descuento(mes) -= concepto.ValorMonto
                                End If
                            End If
                        Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.SACNoRemunerativo
                            If mes = 12 Then
                                If concepto.tipo <> mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento Then
                                    remuneracion_sac_sin_descuento(mes) += concepto.ValorMonto
                                Else
                                    remuneracion_sac_sin_descuento(mes) -= concepto.ValorMonto
                                End If
                            End If
                        Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.RetencionJubilatoria
                            ' prorratear_ganancias moves the deduction to the non-habitual array,
                            ' so that only a prorated share is deducted each month.
                            If concepto.prorratear_ganancias = False Then
                                ju(mes) += concepto.ValorMonto
                            Else
                                ju_no_habitual(mes) += concepto.ValorMonto
                            End If
                        Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.RetencionObraSocial
                            If concepto.prorratear_ganancias = False Then
                                os(mes) += concepto.ValorMonto
                            Else
                                os_no_habitual(mes) += concepto.ValorMonto
                            End If
                        Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.RetencionSindical
                            If concepto.prorratear_ganancias = False Then
                                gr(mes) += concepto.ValorMonto
                            Else
                                gr_no_habitual(mes) += concepto.ValorMonto
                            End If
                        Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.RetencionObligatoriaOtros
                            ' RetencionObligatoriaOtros is added whatever its tipo, with no
                            ' Descuento sign test.
                            otros_descuentos(mes) += concepto.ValorMonto
                        Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.IncrementoDeduccionEspecial
                            incrementoDeduccionEspecial(mes) += concepto.ValorMonto
                    End Select
                Next
            End If
        End If
        ' **********************************************************************************************************************
        ' PROPIOS
        ' **********************************************************************************************************************
        Using _Sql_Connection_Liquidaciones As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' One connection serves all months. Each month's command and reader are created and
            ' closed inside the loop.
            _Sql_Connection_Liquidaciones.Open()
            ' Months 1 to mes, mes included, are read from stored receipts of this REGISTRO_CUIT,
            ' legajo and anio.
            For x_mes = 1 To mes
                Dim consulta_lee As String
                ' The join brings from SJ_TABLA_CONCEPTOS the kind, the prorating flag and the SAC
                ' flag of each receipt concept code. These are the stored counterparts of
                ' tipo_ganancias, prorratear_ganancias and computa_SAC on the passed concepts,
                ' while TIPO comes from the receipt row itself.
                consulta_lee = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SJ_TABLA_CONCEPTOS.TIPO_GANANCIAS, SJ_TABLA_CONCEPTOS.PRORRATEAR_GANANCIAS, SJ_TABLA_CONCEPTOS.SAC FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES"
                Using _Sql_Command As New SqlClient.SqlCommand(consulta_lee, _Sql_Connection_Liquidaciones)
                    _Sql_Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    _Sql_Command.Parameters.AddWithValue("@LEGAJO", legajo)
                    _Sql_Command.Parameters.AddWithValue("@ANIO", anio)
                    _Sql_Command.Parameters.AddWithValue("@MES", x_mes)
                    Dim _Sql_Reader As SqlClient.SqlDataReader = _Sql_Command.ExecuteReader
                    ' Each stored row is classified as the passed concepts are, with MONTO
                    ' converted to Decimal before it is added or subtracted.
                    While _Sql_Reader.Read
                        Select Case CType(_Sql_Reader("tipo_ganancias"), mSJ_TIPOS.SJ_TiposConceptoGananciaENUM)
                            Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.RemuneracionBruta
                                Select Case CType(_Sql_Reader("TIPO"), mSJ_TIPOS.SJ_TiposConceptoENUM)
                                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo
                                        remuneracion_con_descuento(x_mes) += CDec(_Sql_Reader("MONTO"))
                                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento
                                        remuneracion_con_descuento(x_mes) -= CDec(_Sql_Reader("MONTO"))
                                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.SAC
                                        remuneracion_con_descuento(x_mes) += CDec(_Sql_Reader("MONTO"))
                                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.NoRemunerativo
                                        ' The SAC column plays the part that computa_SAC plays for
                                        ' passed concepts.
                                        If _Sql_Reader("SAC") Then
                                            remuneracion_sin_descuento_computable_sac(x_mes) += CDec(_Sql_Reader("MONTO"))
                                        Else
                                            remuneracion_sin_descuento_no_computable_sac(x_mes) += CDec(_Sql_Reader("MONTO"))
                                        End If
                                End Select
                            ' Here only Remunerativo and Descuento tipos count for the movilidad
                            ' and material kinds, and a stored item of any other tipo is ignored.
                            ' In the passed-concept branch, by contrast, every non-Descuento tipo
                            ' adds.
                            Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.MovilidadViaticosGravado
                                Select Case CType(_Sql_Reader("TIPO"), mSJ_TIPOS.SJ_TiposConceptoENUM)
                                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo
                                        remuneracion_movilidad_viaticos(x_mes) += CDec(_Sql_Reader("MONTO"))
                                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento
                                        remuneracion_movilidad_viaticos(x_mes) -= CDec(_Sql_Reader("MONTO"))
                                End Select
                            Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.MovilidadViaticosExento
                                Select Case CType(_Sql_Reader("TIPO"), mSJ_TIPOS.SJ_TiposConceptoENUM)
                                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo
                                        remuneracion_movilidad_viaticos_exento(x_mes) += CDec(_Sql_Reader("MONTO"))
                                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento
                                        remuneracion_movilidad_viaticos_exento(x_mes) -= CDec(_Sql_Reader("MONTO"))
                                End Select
                            Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.MaterialDidacticoGravado
                                Select Case CType(_Sql_Reader("TIPO"), mSJ_TIPOS.SJ_TiposConceptoENUM)
                                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo
                                        remuneracion_material_didactico(x_mes) += CDec(_Sql_Reader("MONTO"))
                                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento
                                        remuneracion_material_didactico(x_mes) -= CDec(_Sql_Reader("MONTO"))
                                End Select
                            Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.MaterialDidacticoExento
                                Select Case CType(_Sql_Reader("TIPO"), mSJ_TIPOS.SJ_TiposConceptoENUM)
                                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo
                                        remuneracion_material_didactico_exento(x_mes) += CDec(_Sql_Reader("MONTO"))
                                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento
                                        remuneracion_material_didactico_exento(x_mes) -= CDec(_Sql_Reader("MONTO"))
                                End Select
                            Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.HorasExtrasGravadas
                                If CType(_Sql_Reader("TIPO"), mSJ_TIPOS.SJ_TiposConceptoENUM) <> mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento Then
                                    horas_extras_dias_habiles(x_mes) += CDec(_Sql_Reader("MONTO"))
                                Else
                                    horas_extras_dias_habiles(x_mes) -= CDec(_Sql_Reader("MONTO"))
                                End If
                            Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.HorasExtrasExentas
                                If CType(_Sql_Reader("TIPO"), mSJ_TIPOS.SJ_TiposConceptoENUM) <> mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento Then
                                    horas_extras_dias_no_habiles(x_mes) += CDec(_Sql_Reader("MONTO"))
                                Else
                                    horas_extras_dias_no_habiles(x_mes) -= CDec(_Sql_Reader("MONTO"))
                                End If
                            Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.RemuneracionBrutaNoHabitual
                                Select Case CType(_Sql_Reader("TIPO"), mSJ_TIPOS.SJ_TiposConceptoENUM)
                                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo
                                        remuneracion_con_descuento_no_habitual(x_mes) += CDec(_Sql_Reader("MONTO"))
                                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento
                                        remuneracion_con_descuento_no_habitual(x_mes) -= CDec(_Sql_Reader("MONTO"))
                                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.SAC
                                        remuneracion_con_descuento_no_habitual(x_mes) += CDec(_Sql_Reader("MONTO"))
                                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.NoRemunerativo
                                        remuneracion_sin_descuento_no_habitual(x_mes) += CDec(_Sql_Reader("MONTO"))
                                End Select
                            ' Stored SAC receipts count in the month they were paid, whatever that
                            ' month is. This is what lets Calcular detect SAC in month 5, 6 or 12.
                            Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.SAC
                                If CType(_Sql_Reader("TIPO"), mSJ_TIPOS.SJ_TiposConceptoENUM) <> mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento Then
                                    remuneracion_sac_con_descuento(x_mes) += CDec(_Sql_Reader("MONTO"))
                                Else
                                    remuneracion_sac_con_descuento(x_mes) -= CDec(_Sql_Reader("MONTO"))
                                End If
                            Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.SACNoRemunerativo
                                If CType(_Sql_Reader("TIPO"), mSJ_TIPOS.SJ_TiposConceptoENUM) <> mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento Then
                                    remuneracion_sac_sin_descuento(x_mes) += CDec(_Sql_Reader("MONTO"))
                                Else
                                    remuneracion_sac_sin_descuento(x_mes) -= CDec(_Sql_Reader("MONTO"))
                                End If
                            Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.RetencionJubilatoria
                                ' PRORRATEAR_GANANCIAS from the concept table chooses between the
                                ' regular and the non-habitual array, as prorratear_ganancias does
                                ' for passed concepts.
                                If CBool(_Sql_Reader("PRORRATEAR_GANANCIAS")) = False Then
                                    ju(x_mes) += CDec(_Sql_Reader("MONTO"))
                                Else
                                    ju_no_habitual(x_mes) += CDec(_Sql_Reader("MONTO"))
                                End If
                            Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.RetencionObraSocial
                                If CBool(_Sql_Reader("PRORRATEAR_GANANCIAS")) = False Then
                                    os(x_mes) += CDec(_Sql_Reader("MONTO"))
                                Else
                                    os_no_habitual(x_mes) += CDec(_Sql_Reader("MONTO"))
                                End If
                            Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.RetencionSindical
                                If CBool(_Sql_Reader("PRORRATEAR_GANANCIAS")) = False Then
                                    gr(x_mes) += CDec(_Sql_Reader("MONTO"))
                                Else
                                    gr_no_habitual(x_mes) += CDec(_Sql_Reader("MONTO"))
                                End If
                            Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.RetencionObligatoriaOtros
                                otros_descuentos(x_mes) += CDec(_Sql_Reader("MONTO"))
                            Case mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.IncrementoDeduccionEspecial
                                incrementoDeduccionEspecial(x_mes) += CDec(_Sql_Reader("MONTO"))
                        End Select
                    End While
                    _Sql_Reader.Close()
                End Using
            Next
        End Using
        ' **********************************************************************************************************************
    End Sub

    ''' <summary>
    ''' Adds the amounts declared for other employers in SJ_TABLA_LEGAJOS_F572_OTROS_EMPLEADORES,
    ''' for each month 1 to mes. Several rows for the same month add up, and a month with no row
    ''' leaves its arrays at 0.
    ''' </summary>
    Private Sub LeerOtrosEmpleadoresF572()
        Dim fecha_limite As String
        Using _Sql_Connection_Liquidaciones As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            _Sql_Connection_Liquidaciones.Open()
            For x_mes = 1 To mes
                fecha_limite = Format(anio, "0000") & "/" & Format(x_mes, "00")
                Using _mySQL_Command As New SqlClient.SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_F572_OTROS_EMPLEADORES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", _Sql_Connection_Liquidaciones)
                    _mySQL_Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    _mySQL_Command.Parameters.AddWithValue("@LEGAJO", legajo)
                    _mySQL_Command.Parameters.AddWithValue("@ANIO", LTrim(anio.ToString))
                    _mySQL_Command.Parameters.AddWithValue("@MES", CStr(x_mes))
                    Dim _Sql_Reader As SqlClient.SqlDataReader = _mySQL_Command.ExecuteReader
                    While _Sql_Reader.Read
                        ' REMUNERACION
                        remuneracion_con_descuento_empleadores(x_mes) += CDec(_Sql_Reader("bruto1"))
                        ' bruto2 goes straight into the prorated non-habitual array, so it enters
                        ' the cumulative pay as given. The retencion_*2 columns, in contrast, go
                        ' to the _no_habitual_empleadores arrays, which the prorating step
                        ' spreads.
                        remuneracion_con_descuento_prorrateo_no_habitual_empleadores(x_mes) += CDec(_Sql_Reader("bruto2"))
                        ' The sac column feeds remuneracion_sac_mes_empleadores, which Calcular
                        ' folds in only in the branches that count paid SAC.
                        remuneracion_sac_mes_empleadores(x_mes) += CDec(_Sql_Reader("sac"))
                        ' DEDUCCIONES
                        ju_empleadores(x_mes) += CDec(_Sql_Reader("retencion_ju1"))
                        ' retencion_ju1, os1 and gr1 are deducted in the month declared;
                        ' retencion_ju2, os2 and gr2 are deducted only through their prorated
                        ' shares.
                        ju_no_habitual_empleadores(x_mes) += CDec(_Sql_Reader("retencion_ju2"))
                        os_empleadores(x_mes) += CDec(_Sql_Reader("retencion_os1"))
                        os_no_habitual_empleadores(x_mes) += CDec(_Sql_Reader("retencion_os2"))
                        gr_empleadores(x_mes) += CDec(_Sql_Reader("retencion_gr1"))
                        gr_no_habitual_empleadores(x_mes) += CDec(_Sql_Reader("retencion_gr2"))
                    End While
                    _Sql_Reader.Close()
                End Using
            Next x_mes
        End Using
    End Sub

    ''' <summary>
    ''' Spreads each month's non-habitual amounts over the rest of the year: month m receives, for
    ''' every month p from 1 to m, the amount of p divided by 12 - p + 1. Example: 1200 paid in
    ''' month 3 gives 1200 / 10 = 120 to each of months 3 to mes, and by month 12 the ten shares add
    ''' back to 1200. Must run after both readers that fill the _no_habitual arrays.
    ''' </summary>
    Private Sub CalcularProrrateosConceptosNoHabituales()
        For x_mes = 1 To mes
            For x_mes_prorrateo = 1 To x_mes
                ' cantidad_meses counts month p and the months after it, from 12 for January down
                ' to 1 for December, so it is never 0.
                Dim cantidad_meses As Int32 = 12 - x_mes_prorrateo + 1
                ' The shares only add into the prorated arrays, so those arrays must start at 0;
                ' the reset in Calcular provides that.
                remuneracion_con_descuento_prorrateo_no_habitual(x_mes) += remuneracion_con_descuento_no_habitual(x_mes_prorrateo) / cantidad_meses
                remuneracion_sin_descuento_prorrateo_no_habitual(x_mes) += remuneracion_sin_descuento_no_habitual(x_mes_prorrateo) / cantidad_meses
                ' EMPLEADORES
                remuneracion_con_descuento_prorrateo_no_habitual_empleadores(x_mes) += remuneracion_con_descuento_no_habitual_empleadores(x_mes_prorrateo) / cantidad_meses
                ' Other employers' non-habitual pay and deductions are spread in the same way. The
                ' prorated pay array already holds bruto2, and these shares add on top of it.
                remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(x_mes) += remuneracion_sin_descuento_no_habitual_empleadores(x_mes_prorrateo) / cantidad_meses
                ' DEDUCCIONES NO HABITUALES
                ju_prorrateo_no_habitual(x_mes) += ju_no_habitual(x_mes_prorrateo) / cantidad_meses
                os_prorrateo_no_habitual(x_mes) += os_no_habitual(x_mes_prorrateo) / cantidad_meses
                gr_prorrateo_no_habitual(x_mes) += gr_no_habitual(x_mes_prorrateo) / cantidad_meses
                ju_prorrateo_no_habitual_empleadores(x_mes) += ju_no_habitual_empleadores(x_mes_prorrateo) / cantidad_meses
                os_prorrateo_no_habitual_empleadores(x_mes) += os_no_habitual_empleadores(x_mes_prorrateo) / cantidad_meses
                gr_prorrateo_no_habitual_empleadores(x_mes) += gr_no_habitual_empleadores(x_mes_prorrateo) / cantidad_meses
            Next
        Next x_mes
    End Sub

    ''' <summary>
    ''' Reads the F572 general deductions: one query per CONCEPTO text and per month 1 to mes into
    ''' the monthly arrays, then four year totals. The CONCEPTO literals must match the stored text
    ''' exactly; a concept spelled differently is never read.
    ''' </summary>
    Private Sub LeerDeduccionesGenerales()
        Dim fecha_limite As String
        Using _Sql_Connection_Liquidaciones As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            _Sql_Connection_Liquidaciones.Open()
            For x_mes = 1 To mes
                fecha_limite = Format(anio, "0000") & "/" & Format(x_mes, "00")
                ' Each monthly query adds every row of that concept for the month, so several
                ' declarations in one month sum up.
                Using _mySQL_Command As New SqlClient.SqlCommand("SELECT MONTO FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'CUOTAS MEDICAS' AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", _Sql_Connection_Liquidaciones)
                    _mySQL_Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    _mySQL_Command.Parameters.AddWithValue("@LEGAJO", legajo)
                    _mySQL_Command.Parameters.AddWithValue("@ANIO", anio)
                    _mySQL_Command.Parameters.AddWithValue("@MES", CStr(x_mes))
                    Dim _Sql_Reader As SqlClient.SqlDataReader = _mySQL_Command.ExecuteReader
                    While _Sql_Reader.Read
                        cuotasmedicoasistenciales(x_mes) += CDec(_Sql_Reader("MONTO"))
                    End While
                End Using
                Using _mySQL_Command As New SqlClient.SqlCommand("SELECT MONTO FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'DONACIONES' AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", _Sql_Connection_Liquidaciones)
                    _mySQL_Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    _mySQL_Command.Parameters.AddWithValue("@LEGAJO", legajo)
                    _mySQL_Command.Parameters.AddWithValue("@ANIO", anio)
                    _mySQL_Command.Parameters.AddWithValue("@MES", x_mes)
                    Dim _Sql_Reader As SqlClient.SqlDataReader = _mySQL_Command.ExecuteReader
                    While _Sql_Reader.Read
                        donacionesfisco(x_mes) += CDec(_Sql_Reader("MONTO"))
                    End While
                End Using
                Using _mySQL_Command As New SqlClient.SqlCommand("SELECT MONTO FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'PERSONAL DOMESTICO' AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", _Sql_Connection_Liquidaciones)
                    _mySQL_Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    _mySQL_Command.Parameters.AddWithValue("@LEGAJO", legajo)
                    _mySQL_Command.Parameters.AddWithValue("@ANIO", anio)
                    _mySQL_Command.Parameters.AddWithValue("@MES", x_mes)
                    Dim _Sql_Reader As SqlClient.SqlDataReader = _mySQL_Command.ExecuteReader
                    While _Sql_Reader.Read
                        personaldomestico(x_mes) += CDec(_Sql_Reader("MONTO"))
                    End While
                    _Sql_Reader.Close()
                End Using
                Using _mySQL_Command As New SqlClient.SqlCommand("SELECT MONTO FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'INTERESES HIPOTECARIOS' AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", _Sql_Connection_Liquidaciones)
                    _mySQL_Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    _mySQL_Command.Parameters.AddWithValue("@LEGAJO", legajo)
                    _mySQL_Command.Parameters.AddWithValue("@ANIO", anio)
                    _mySQL_Command.Parameters.AddWithValue("@MES", x_mes)
                    Dim _Sql_Reader As SqlClient.SqlDataReader = _mySQL_Command.ExecuteReader
                    While _Sql_Reader.Read
                        intereseshipotecariosmes(x_mes) += CDec(_Sql_Reader("MONTO"))
                    End While
                    _Sql_Reader.Close()
                End Using
                Using _mySQL_Command As New SqlClient.SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'SEPELIO' AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", _Sql_Connection_Liquidaciones)
                    _mySQL_Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    _mySQL_Command.Parameters.AddWithValue("@LEGAJO", legajo)
                    _mySQL_Command.Parameters.AddWithValue("@ANIO", anio)
                    _mySQL_Command.Parameters.AddWithValue("@MES", x_mes)
                    Dim _Sql_Reader As SqlClient.SqlDataReader = _mySQL_Command.ExecuteReader
                    While _Sql_Reader.Read
                        gastossepeliomes(x_mes) += CDec(_Sql_Reader("MONTO"))
                    End While
                    _Sql_Reader.Close()
                End Using
                Using _mySQL_Command As New SqlClient.SqlCommand("SELECT MONTO FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'AMORTIZACION RODADOS' AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", _Sql_Connection_Liquidaciones)
                    _mySQL_Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    _mySQL_Command.Parameters.AddWithValue("@LEGAJO", legajo)
                    _mySQL_Command.Parameters.AddWithValue("@ANIO", anio)
                    _mySQL_Command.Parameters.AddWithValue("@MES", x_mes)
                    Dim _Sql_Reader As SqlClient.SqlDataReader = _mySQL_Command.ExecuteReader
                    While _Sql_Reader.Read
                        gastosamortizacionrodados(x_mes) += CDec(_Sql_Reader("MONTO"))
                    End While
                End Using
                Using _mySQL_Command As New SqlClient.SqlCommand("SELECT MONTO FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'APORTES CAPITAL SOCIAL' AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", _Sql_Connection_Liquidaciones)
                    _mySQL_Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    _mySQL_Command.Parameters.AddWithValue("@LEGAJO", legajo)
                    _mySQL_Command.Parameters.AddWithValue("@ANIO", anio)
                    _mySQL_Command.Parameters.AddWithValue("@MES", x_mes)
                    Dim _Sql_Reader As SqlClient.SqlDataReader = _mySQL_Command.ExecuteReader
                    While _Sql_Reader.Read
                        aportescapitalsocial(x_mes) += CDec(_Sql_Reader("MONTO"))
                    End While
                End Using
                Using _mySQL_Command As New SqlClient.SqlCommand("SELECT MONTO FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'APORTES CAJA PREVISION' AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", _Sql_Connection_Liquidaciones)
                    _mySQL_Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    _mySQL_Command.Parameters.AddWithValue("@LEGAJO", legajo)
                    _mySQL_Command.Parameters.AddWithValue("@ANIO", anio)
                    _mySQL_Command.Parameters.AddWithValue("@MES", x_mes)
                    Dim _Sql_Reader As SqlClient.SqlDataReader = _mySQL_Command.ExecuteReader
                    While _Sql_Reader.Read
                        aportescajaprevision(x_mes) += CDec(_Sql_Reader("MONTO"))
                    End While
                End Using
                Using _mySQL_Command As New SqlClient.SqlCommand("SELECT MONTO FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'ALQUILER VIVIENDA' AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", _Sql_Connection_Liquidaciones)
                    _mySQL_Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    _mySQL_Command.Parameters.AddWithValue("@LEGAJO", legajo)
                    _mySQL_Command.Parameters.AddWithValue("@ANIO", anio)
                    _mySQL_Command.Parameters.AddWithValue("@MES", x_mes)
                    Dim _Sql_Reader As SqlClient.SqlDataReader = _mySQL_Command.ExecuteReader
                    While _Sql_Reader.Read
                        gastosalquilervivienda(x_mes) += CDec(_Sql_Reader("MONTO"))
                    End While
                End Using
                Using _mySQL_Command As New SqlClient.SqlCommand("SELECT MONTO FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'VIATICOS PAGADOS POR EMPLEADOR' AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", _Sql_Connection_Liquidaciones)
                    _mySQL_Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    _mySQL_Command.Parameters.AddWithValue("@LEGAJO", legajo)
                    _mySQL_Command.Parameters.AddWithValue("@ANIO", anio)
                    _mySQL_Command.Parameters.AddWithValue("@MES", x_mes)
                    Dim _Sql_Reader As SqlClient.SqlDataReader = _mySQL_Command.ExecuteReader
                    While _Sql_Reader.Read
                        gastosviaticos(x_mes) += CDec(_Sql_Reader("MONTO"))
                    End While
                End Using
                Using _mySQL_Command As New SqlClient.SqlCommand("SELECT MONTO FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'INDUMENTARIA TRABAJO' AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", _Sql_Connection_Liquidaciones)
                    _mySQL_Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    _mySQL_Command.Parameters.AddWithValue("@LEGAJO", legajo)
                    _mySQL_Command.Parameters.AddWithValue("@ANIO", anio)
                    _mySQL_Command.Parameters.AddWithValue("@MES", x_mes)
                    Dim _Sql_Reader As SqlClient.SqlDataReader = _mySQL_Command.ExecuteReader
                    While _Sql_Reader.Read
                        gastosindumentariatrabajo(x_mes) += CDec(_Sql_Reader("MONTO"))
                    End While
                End Using
            Next
            ' These totals ignore MES and cover the whole of anio, so an amount declared for a
            ' later month already counts in an earlier month's calculation. ISNULL returns 0 when
            ' nothing is declared.
            Using _mySQL_Command As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'GASTOS MEDICOS' AND LEGAJO = @LEGAJO AND ANIO = @ANIO", _Sql_Connection_Liquidaciones)
                _mySQL_Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                _mySQL_Command.Parameters.AddWithValue("@LEGAJO", legajo)
                _mySQL_Command.Parameters.AddWithValue("@ANIO", anio)
                ' ExecuteScalar returns an Object, which is converted implicitly to Decimal; the
                ' ISNULL wrapper ensures it is never DBNull.
                gastos_medicos_anual = _mySQL_Command.ExecuteScalar
            End Using
            Using _mySQL_Command As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'SEGURO DE VIDA' AND LEGAJO = @LEGAJO AND ANIO = @ANIO", _Sql_Connection_Liquidaciones)
                _mySQL_Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                _mySQL_Command.Parameters.AddWithValue("@LEGAJO", legajo)
                _mySQL_Command.Parameters.AddWithValue("@ANIO", anio)
                seguro_vida_contratado_anual = _mySQL_Command.ExecuteScalar
            End Using
            Using _mySQL_Command As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'CUOTAPARTES FONDOS INVERSION' AND LEGAJO = @LEGAJO AND ANIO = @ANIO", _Sql_Connection_Liquidaciones)
                _mySQL_Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                _mySQL_Command.Parameters.AddWithValue("@LEGAJO", legajo)
                _mySQL_Command.Parameters.AddWithValue("@ANIO", anio)
                cuota_partes_fondos_inversion_anual = _mySQL_Command.ExecuteScalar
            End Using
            Using _mySQL_Command As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = 'PLAN DE RETIRO PRIVADO' AND LEGAJO = @LEGAJO AND ANIO = @ANIO", _Sql_Connection_Liquidaciones)
                _mySQL_Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                _mySQL_Command.Parameters.AddWithValue("@LEGAJO", legajo)
                _mySQL_Command.Parameters.AddWithValue("@ANIO", anio)
                plan_retiro_privado_anual = _mySQL_Command.ExecuteScalar
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Reads the four caps for the period key, built from the four-digit year, a slash and the
    ''' two-digit month; Format pads month 3 to 03. Only the first row returned is used.
    ''' </summary>
    Private Sub LeerTopesMontoDeduccionesGenerales()
        Using _Sql_Connection_SQLSERVER As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            _Sql_Connection_SQLSERVER.Open()
            Using _Sql_Command As New SqlClient.SqlCommand("SELECT * FROM SJ_GANANCIAS_TOPES_DEDUCCIONES WHERE PERIODO = @PERIODO", _Sql_Connection_SQLSERVER)
                _Sql_Command.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
                Dim _Sql_Reader As SqlClient.SqlDataReader = _Sql_Command.ExecuteReader
                ' With no row for the period, the caps keep their previous values, which are 0 on
                ' a new instance.
                If _Sql_Reader.Read Then
                    tope_monto_seguro_vida = _Sql_Reader("SEGURO_VIDA")
                    tope_monto_gastos_sepelio = _Sql_Reader("GASTOS_SEPELIO")
                    tope_monto_itereses_hipotecarios = _Sql_Reader("INTERESES_HIPOTECARIOS")
                    tope_monto_personal_domestico = _Sql_Reader("PERSONAL_DOMESTICO")
                End If
                _Sql_Reader.Close()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Reads the minimum and special deductions for the period, then adds each qualifying F572
    ''' family member's deduction and monthly share. For each member, the amount is the table value
    ''' at the member's last counted month, minus the value at the month before registration, plus
    ''' what the increment table holds for those months.
    ''' </summary>
    Private Sub LeerDeduccionesPersonales()
        ' Buscamos el Tope Imposible tomando el Mes actual para las Liquidaciones sin TOPE HISTÓRICO
        ' Buscamos el Tope Imposible tomando el Mes actual para las Liquidaciones sin TOPE HISTÓRICO
        ' Buscamos el Tope Imposible tomando el Mes actual para las Liquidaciones sin TOPE HISTÓRICO
        ' Buscamos el Tope Imposible tomando el Mes actual para las Liquidaciones sin TOPE HISTÓRICO
        ' Buscamos el Tope Imposible tomando el Mes actual para las Liquidaciones sin TOPE HISTÓRICO
        If tipo_liquidacion <> mSJ_TIPOS.TiposLiquidacionGananciasENUM.Final Then
            ' Final runs read the month 12 row and ordinary runs read the row for mes. The monthly
            ' shares below are still divided by mes.
            mes_deducciones = mes
        Else
            mes_deducciones = 12
        End If
        Using _Sql_Connection_Gan_Deducc As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            _Sql_Connection_Gan_Deducc.Open()
            Using _mySQL_Command_Gan_Deducc As New SqlClient.SqlCommand("SELECT * FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO", _Sql_Connection_Gan_Deducc)
                ' Unlike the family lookups, this query has no TABLA filter. The first row
                ' returned for the period supplies MINIMO and ESPECIAL.
                _mySQL_Command_Gan_Deducc.Parameters.AddWithValue("@PERIODO", Format$(anio, "0000") & "/" & Format(mes_deducciones, "00"))
                Dim _Sql_Reader_Gan_Deducc As SqlClient.SqlDataReader = _mySQL_Command_Gan_Deducc.ExecuteReader
                ' When no row is found, both values stay unchanged, which is 0 on a new instance.
                If _Sql_Reader_Gan_Deducc.Read Then
                    deduccion_minimo = _Sql_Reader_Gan_Deducc("MINIMO")
                    deduccion_especial = _Sql_Reader_Gan_Deducc("ESPECIAL")
                End If
                _Sql_Reader_Gan_Deducc.Close()
            End Using
            ' Example: a MINIMO of 120000 read for month 6 gives a monthly share of 20000.
            deduccion_minimo_prorrateo_mensual = deduccion_minimo / mes
            deduccion_especial_prorrateo_mensual = deduccion_especial / mes


            ' All F572 family rows of the employee are read, whatever their dates; the test below
            ' drops the rows that fall outside months 1 to mes of anio.
            Using _mySQL_Command As New SqlClient.SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_FAMILIA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", _Sql_Connection_Gan_Deducc)
                _mySQL_Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                _mySQL_Command.Parameters.AddWithValue("@LEGAJO", legajo)
                Dim _Sql_Reader As SqlClient.SqlDataReader = _mySQL_Command.ExecuteReader
                Dim x_mes_alta As Integer
                Dim x_mes_baja As Integer
                While _Sql_Reader.Read
                    ' A member registered after month mes, or whose baja falls before anio, has no
                    ' month of anio to count.
                    If _Sql_Reader("fecha_alta") > DateSerial(anio, mes + 1, 0) Or _Sql_Reader("fecha_baja") < DateSerial(anio, 1, 1) Then Continue While
                    ' PARENTESCO selects the deduction. HIJO needs an age or incapacity test,
                    ' CONYUGE has no test, and any other relation qualifies only through the list
                    ' test in Case Else.
                    Select Case _Sql_Reader("PARENTESCO").ToString
                        Case "HIJO"
                            ' DateSerial(anio, mes + 1, 0) is the last day of month mes, because
                            ' day 0 rolls back one day; with mes 12 it gives December 31 of anio.
                            ' A child qualifies when mSJ_FUNCIONES_LEGAJOS.Anios, from the birth
                            ' date to that day, is 18 or less, or when incapacitado is set.
                            If mSJ_FUNCIONES_LEGAJOS.Anios(_Sql_Reader("nacimiento"), DateSerial(anio, mes + 1, 0)) <= 18 Or CBool(_Sql_Reader("incapacitado")) Then
                                Dim hijos_x_mes_ant As Decimal = 0
                                ' A member registered before anio counts from month 1; otherwise
                                ' counting starts at the month of fecha_alta.
                                x_mes_alta = If(Year(_Sql_Reader("fecha_alta")) < anio, 1, Month(_Sql_Reader("fecha_alta")))
                                If x_mes_alta > 1 Then
                                    ' The value at the month before registration is subtracted. If
                                    ' no TABLA = 1 row exists for that period, Read returns False
                                    ' and reading hijo throws.
                                    Using _mySQL_Command_Gan_Deducc_Ant As New SqlClient.SqlCommand("SELECT * FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", _Sql_Connection_Gan_Deducc)
                                        ' The key is the year text, a slash and the padded month
                                        ' before registration, so an alta in month 4 reads month
                                        ' 03.
                                        _mySQL_Command_Gan_Deducc_Ant.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(x_mes_alta - 1, "00"))
                                        Dim _Sql_Reader_Gan_Deducc As SqlClient.SqlDataReader = _mySQL_Command_Gan_Deducc_Ant.ExecuteReader
                                        _Sql_Reader_Gan_Deducc.Read()
                                        hijos_x_mes_ant = _Sql_Reader_Gan_Deducc("hijo")
                                        _Sql_Reader_Gan_Deducc.Close()
                                    End Using
                                Else
                                    hijos_x_mes_ant = 0
                                End If
                                Dim hijos_x_mes_ult As Decimal = 0
                                ' A baja after anio counts up to month 12, and the month is then
                                ' clamped to mes so that no later month is counted. Example: a
                                ' baja in a later year with mes 9 gives 9.
                                x_mes_baja = If(Year(_Sql_Reader("fecha_baja")) > anio, 12, Month(_Sql_Reader("fecha_baja")))
                                If x_mes_baja > mes Then
                                    x_mes_baja = mes
                                End If
                                ' Value at the last counted month, from the TABLA = 1 row. As in
                                ' the lookup above, a missing row makes the read throw.
                                Using _mySQL_Command_Gan_Deducc_Ult As New SqlClient.SqlCommand("SELECT * FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", _Sql_Connection_Gan_Deducc)
                                    _mySQL_Command_Gan_Deducc_Ult.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(x_mes_baja, "00"))
                                    Dim _Sql_Reader_Gan_Deducc As SqlClient.SqlDataReader = _mySQL_Command_Gan_Deducc_Ult.ExecuteReader
                                    _Sql_Reader_Gan_Deducc.Read()
                                    hijos_x_mes_ult = _Sql_Reader_Gan_Deducc("hijo")
                                    _Sql_Reader_Gan_Deducc.Close()
                                End Using
                                ' The total before this member is kept so that the monthly share
                                ' below uses only this member's amount.
                                Dim deduccion_hijos_anterior As Decimal = deduccion_hijos
                                ' Adds the member's amount as the difference between the two
                                ' periods' values. Example: hijo at 60000 for the baja month and
                                ' 20000 for the month before alta adds 40000; with alta in month
                                ' 1, the whole value of the baja month is added.
                                deduccion_hijos = deduccion_hijos + (hijos_x_mes_ult - hijos_x_mes_ant)
                                ' *****************************************************************************************************************************
                                ' AJUSTE SOLO PARA ESTE EJERCICIO
                                ' *****************************************************************************************************************************
                                Using _SqlCommand_ As New SqlClient.SqlCommand("SELECT SUM(HIJO) AS SUMA_HIJO FROM SJ_TABLA_LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA", _Sql_Connection_Gan_Deducc)
                                    ' PERIODO is compared as text, and the two-digit month from
                                    ' Format keeps the range in order: months 4 to 9 select 04
                                    ' through 09 of anio.
                                    _SqlCommand_.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                                    _SqlCommand_.Parameters.AddWithValue("@LEGAJO", legajo)
                                    _SqlCommand_.Parameters.AddWithValue("@PERIODO_DESDE", anio.ToString & "/" & Format(x_mes_alta, "00"))
                                    _SqlCommand_.Parameters.AddWithValue("@PERIODO_HASTA", anio.ToString & "/" & Format(x_mes_baja, "00"))
                                    Dim _Sql_Reader_Ajuste_zona As SqlClient.SqlDataReader = _SqlCommand_.ExecuteReader
                                    _Sql_Reader_Ajuste_zona.Read()
                                    ' SUM returns NULL when the member's months have no rows in
                                    ' the increment table, and the check then leaves
                                    ' deduccion_hijos unchanged.
                                    If Not IsDBNull(_Sql_Reader_Ajuste_zona("suma_hijo")) Then
                                        deduccion_hijos += CDec(_Sql_Reader_Ajuste_zona("suma_hijo"))
                                    End If
                                    _Sql_Reader_Ajuste_zona.Close()
                                End Using
                                ' *****************************************************************************************************************************
                                ' *****************************************************************************************************************************
                                ' *****************************************************************************************************************************
                                ' Each member adds its own amount over its own months: children of 12 and of 6
                                ' months add a / 12 + b / 6.
                                deduccion_hijos_prorrateo_mensual += (deduccion_hijos - deduccion_hijos_anterior) / (x_mes_baja - x_mes_alta + 1)
                            End If
                        ' The spouse follows the same steps as a child, using the conyuge columns
                        ' and with no age or incapacity test.
                        Case "CONYUGE"
                            Dim conyuge_x_mes_ant As Decimal = 0
                            x_mes_alta = If(Year(_Sql_Reader("fecha_alta")) < anio, 1, Month(_Sql_Reader("fecha_alta")))
                            If x_mes_alta > 1 Then
                                Using _mySQL_Command_Gan_Deducc_Ant As New SqlClient.SqlCommand("SELECT * FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", _Sql_Connection_Gan_Deducc)
                                    _mySQL_Command_Gan_Deducc_Ant.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(x_mes_alta - 1, "00"))
                                    Dim _Sql_Reader_Gan_Deducc As SqlClient.SqlDataReader = _mySQL_Command_Gan_Deducc_Ant.ExecuteReader
                                    _Sql_Reader_Gan_Deducc.Read()
                                    conyuge_x_mes_ant = _Sql_Reader_Gan_Deducc("conyuge")
                                    _Sql_Reader_Gan_Deducc.Close()
                                End Using
                            Else
                                conyuge_x_mes_ant = 0
                            End If
                            Dim conyuge_x_mes_ult_aumentado As Decimal = 0
                            x_mes_baja = If(Year(_Sql_Reader("fecha_baja")) > anio, 12, Month(_Sql_Reader("fecha_baja")))
                            If x_mes_baja > mes Then
                                x_mes_baja = mes
                            End If
                            Using _mySQL_Command_Gan_Deducc_Ult As New SqlClient.SqlCommand("SELECT * FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", _Sql_Connection_Gan_Deducc)
                                _mySQL_Command_Gan_Deducc_Ult.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(x_mes_baja, "00"))
                                Dim _Sql_Reader_Gan_Deducc As SqlClient.SqlDataReader = _mySQL_Command_Gan_Deducc_Ult.ExecuteReader
                                _Sql_Reader_Gan_Deducc.Read()
                                conyuge_x_mes_ult_aumentado = _Sql_Reader_Gan_Deducc("conyuge")
                                _Sql_Reader_Gan_Deducc.Close()
                            End Using
                            Dim deduccion_conyuge_anterior As Decimal = deduccion_conyuge
                            ' Difference between the value at the last counted month and the value
                            ' at the month before registration, as for children. Example: alta in
                            ' month 1 adds the whole value of the baja month.
                            deduccion_conyuge = deduccion_conyuge + (conyuge_x_mes_ult_aumentado - conyuge_x_mes_ant)
                            ' *****************************************************************************************************************************
                            ' AJUSTE SOLO PARA ESTE EJERCICIO
                            ' *****************************************************************************************************************************
                            Using _SqlCommand_ As New SqlClient.SqlCommand("SELECT SUM(CONYUGE) AS SUMA_CONYUGE FROM SJ_TABLA_LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA", _Sql_Connection_Gan_Deducc)
                                _SqlCommand_.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                                _SqlCommand_.Parameters.AddWithValue("@LEGAJO", legajo)
                                _SqlCommand_.Parameters.AddWithValue("@PERIODO_DESDE", anio.ToString & "/" & Format(x_mes_alta, "00"))
                                _SqlCommand_.Parameters.AddWithValue("@PERIODO_HASTA", anio.ToString & "/" & Format(x_mes_baja, "00"))
                                Dim _Sql_Reader_Ajuste_zona As SqlClient.SqlDataReader = _SqlCommand_.ExecuteReader
                                _Sql_Reader_Ajuste_zona.Read()
                                If Not IsDBNull(_Sql_Reader_Ajuste_zona("suma_conyuge")) Then
                                    deduccion_conyuge += CDec(_Sql_Reader_Ajuste_zona("suma_conyuge"))
                                End If
                                _Sql_Reader_Ajuste_zona.Close()
                            End Using
                            ' *****************************************************************************************************************************
                            ' *****************************************************************************************************************************
                            ' *****************************************************************************************************************************
                            deduccion_conyuge_prorrateo_mensual += (deduccion_conyuge - deduccion_conyuge_anterior) / (x_mes_baja - x_mes_alta + 1)
                        Case Else
                            ' VB gives And priority over Or, so this test passes in three cases:
                            ' the relative is in the first list and 18 or younger; the relative is
                            ' incapacitado, whatever the relation; or the relative is in the
                            ' second list, at any age. InStr looks for a substring of each list,
                            ' so any PARENTESCO text contained in a list matches.
                            If InStr("NIETO BISNIETO HERMANO YERNO NUERA", _Sql_Reader("PARENTESCO").ToString) <> 0 And mSJ_FUNCIONES_LEGAJOS.Anios(_Sql_Reader("nacimiento"), DateSerial(anio, mes + 1, 0)) <= 18 Or CBool(_Sql_Reader("incapacitado")) Or InStr("PADRE MADRE PADRASTRO MADRASTRA ABUELO BISABUELO SUEGRO", _Sql_Reader("PARENTESCO").ToString) <> 0 Then
                                Dim familiar_x_mes_ant As Decimal = 0
                                x_mes_alta = If(Year(_Sql_Reader("fecha_alta")) < anio, 1, Month(_Sql_Reader("fecha_alta")))
                                If x_mes_alta > 1 Then
                                    Using _mySQL_Command_Gan_Deducc_Ant As New SqlClient.SqlCommand("SELECT * FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", _Sql_Connection_Gan_Deducc)
                                        _mySQL_Command_Gan_Deducc_Ant.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(x_mes_alta - 1, "00"))
                                        Dim _Sql_Reader_Gan_Deducc As SqlClient.SqlDataReader = _mySQL_Command_Gan_Deducc_Ant.ExecuteReader
                                        _Sql_Reader_Gan_Deducc.Read()
                                        familiar_x_mes_ant = _Sql_Reader_Gan_Deducc("familiar")
                                        _Sql_Reader_Gan_Deducc.Close()
                                    End Using
                                Else
                                    familiar_x_mes_ant = 0
                                End If
                                Dim familiar_x_mes_ult_aumentado As Decimal = 0
                                x_mes_baja = If(Year(_Sql_Reader("fecha_baja")) > anio, 12, Month(_Sql_Reader("fecha_baja")))
                                If x_mes_baja > mes Then
                                    x_mes_baja = mes
                                End If
                                Using _mySQL_Command_Gan_Deducc_Ult As New SqlClient.SqlCommand("SELECT * FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", _Sql_Connection_Gan_Deducc)
                                    _mySQL_Command_Gan_Deducc_Ult.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(x_mes_baja, "00"))
                                    Dim _Sql_Reader_Gan_Deducc As SqlClient.SqlDataReader = _mySQL_Command_Gan_Deducc_Ult.ExecuteReader
                                    _Sql_Reader_Gan_Deducc.Read()
                                    familiar_x_mes_ult_aumentado = _Sql_Reader_Gan_Deducc("familiar")
                                    _Sql_Reader_Gan_Deducc.Close()
                                End Using
                                Dim deduccion_familiar_anterior As Decimal = deduccion_familiar
                                ' Same difference-plus-increments rule as for children, applied to
                                ' the familiar columns.
                                deduccion_familiar = deduccion_familiar + (familiar_x_mes_ult_aumentado - familiar_x_mes_ant)
                                ' *****************************************************************************************************************************
                                ' AJUSTE SOLO PARA ESTE EJERCICIO
                                ' *****************************************************************************************************************************
                                Using _SqlCommand_ As New SqlClient.SqlCommand("SELECT SUM(FAMILIAR) AS SUMA_FAMILIAR FROM SJ_TABLA_LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA", _Sql_Connection_Gan_Deducc)
                                    _SqlCommand_.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                                    _SqlCommand_.Parameters.AddWithValue("@LEGAJO", legajo)
                                    _SqlCommand_.Parameters.AddWithValue("@PERIODO_DESDE", anio.ToString & "/" & Format(x_mes_alta, "00"))
                                    _SqlCommand_.Parameters.AddWithValue("@PERIODO_HASTA", anio.ToString & "/" & Format(x_mes_baja, "00"))
                                    Dim _Sql_Reader_Ajuste_zona As SqlClient.SqlDataReader = _SqlCommand_.ExecuteReader
                                    _Sql_Reader_Ajuste_zona.Read()
                                    If Not IsDBNull(_Sql_Reader_Ajuste_zona("suma_familiar")) Then
                                        deduccion_familiar += CDec(_Sql_Reader_Ajuste_zona("suma_familiar"))
                                    End If
                                    _Sql_Reader_Ajuste_zona.Close()
                                End Using
                                ' *****************************************************************************************************************************
                                ' *****************************************************************************************************************************
                                ' *****************************************************************************************************************************
                                deduccion_familiar_prorrateo_mensuala += (deduccion_familiar - deduccion_familiar_anterior) / (x_mes_baja - x_mes_alta + 1)
                            End If
                    End Select
                End While
                _Sql_Reader.Close()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Reads three amounts, all subtracted from the determined tax: this employer's withholding
    ''' concepts for months 1 to mes; the RETENCION_GA declared for other employers in those months;
    ''' and the receipts of anio + 1 whose concepts are of the RetencionGananciasEjercicioAnterior
    ''' kind.
    ''' </summary>
    Private Sub LeerRentecionesGanancias()
        ' ***************************************************************************
        ' RETENCIONES LIQUIDACIONES DE ESTE EMPLEADOR
        Using _Sql_Connection_Liquidaciones As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            _Sql_Connection_Liquidaciones.Open()
            ' Adds the concepts with TIPO_GANANCIAS 90 on receipts of anio up to month mes, mes
            ' included. ISNULL makes the sum 0 when there are none.
            Dim consulta_lee_conceptos As String = "SELECT ISNULL(SUM(MONTO), 0) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND SJ_TABLA_CONCEPTOS.TIPO_GANANCIAS = 90 AND ANIO = @ANIO AND MES <= @MES"
            Using _Sql_Command_Conceptos As New SqlClient.SqlCommand(consulta_lee_conceptos, _Sql_Connection_Liquidaciones)
                _Sql_Command_Conceptos.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                _Sql_Command_Conceptos.Parameters.AddWithValue("@LEGAJO", legajo)
                _Sql_Command_Conceptos.Parameters.AddWithValue("@ANIO", anio)
                _Sql_Command_Conceptos.Parameters.AddWithValue("@MES", mes)
                retenciones_ganancias_del_ejercicio = _Sql_Command_Conceptos.ExecuteScalar
            End Using


            Using _Sql_Command_Next As New SqlClient.SqlCommand("
         SELECT 
         ISNULL(SUM(RETENCION_GA), 0) AS SUMA_RETENCION_GA 
         FROM SJ_TABLA_LEGAJOS_F572_OTROS_EMPLEADORES 
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND 
         LEGAJO = @LEGAJO AND 
         ANIO = @ANIO AND 
         MES <= @MES", _Sql_Connection_Liquidaciones)
                _Sql_Command_Next.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                _Sql_Command_Next.Parameters.AddWithValue("@LEGAJO", legajo)
                _Sql_Command_Next.Parameters.AddWithValue("@ANIO", anio)
                ' Months 1 to mes of anio; ISNULL makes the sum 0 when no other employer was declared.
                _Sql_Command_Next.Parameters.AddWithValue("@MES", mes)
                retenciones_ganancias_del_ejercicio_empleadores = _Sql_Command_Next.ExecuteScalar
            End Using


            ' No MES filter applies here, so every receipt of anio + 1 carrying a concept of this
            ' kind counts.
            Dim consulta_lee_conceptos_next_ejercicio As String = "SELECT ISNULL(SUM(MONTO), 0) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND SJ_TABLA_CONCEPTOS.TIPO_GANANCIAS = " & mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.RetencionGananciasEjercicioAnterior & " AND ANIO = @ANIO"
            Using _Sql_Command_Conceptos As New SqlClient.SqlCommand(consulta_lee_conceptos_next_ejercicio, _Sql_Connection_Liquidaciones)
                _Sql_Command_Conceptos.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                _Sql_Command_Conceptos.Parameters.AddWithValue("@LEGAJO", legajo)
                ' anio + 1 selects the following year's receipts.
                _Sql_Command_Conceptos.Parameters.AddWithValue("@ANIO", anio + 1)
                ajuste_ganancias_siguiente_ejercicio = _Sql_Command_Conceptos.ExecuteScalar
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Reads the two special-deduction increments already recorded on earlier months' receipts of
    ''' anio into the _acumulada fields. With mes 1 no earlier month exists, so both sums are 0.
    ''' Calcular calls it after the general deductions and before it computes this month's
    ''' increment.
    ''' </summary>
    Private Sub LeerDeduccionEspecialIncrementadaAcumuladaLey20628()

        Using _Sql_Connection_Liquidaciones As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            _Sql_Connection_Liquidaciones.Open()
            ' Adds the increments already recorded for months 1 to mes - 1 of anio. ANIO = @ANIO
            ' together with the ANIO * 12 + MES test keeps only earlier months of the same year.
            ' When a month has several rows, only the one with the highest ORDEN for that
            ' REGISTRO_CUIT, ANIO, MES and LEGAJO counts. If March has ORDEN 1 and 2, only ORDEN 2
            ' is summed.
            Using _Sql_Command_Conceptos As New SqlClient.SqlCommand("
         SELECT 
         ISNULL(SUM(ISNULL(INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628, 0)), 0)
         FROM SJ_LIQUIDACIONES_RECIBOS_GANANCIAS AS T1
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND
         ANIO = @ANIO AND 
         ANIO * 12 + MES < @ANIO * 12 + @MES AND 
         LEGAJO = @LEGAJO AND
         ORDEN = (SELECT MAX(ORDEN) FROM SJ_LIQUIDACIONES_RECIBOS_GANANCIAS AS T2 WHERE T2.REGISTRO_CUIT = T1.REGISTRO_CUIT AND T2.ANIO = T1.ANIO AND T2.MES = T1.MES AND T2.LEGAJO = T1.LEGAJO)", _Sql_Connection_Liquidaciones)
                _Sql_Command_Conceptos.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                _Sql_Command_Conceptos.Parameters.AddWithValue("@ANIO", anio)
                _Sql_Command_Conceptos.Parameters.AddWithValue("@MES", mes)
                _Sql_Command_Conceptos.Parameters.AddWithValue("@LEGAJO", legajo)
                ' ExecuteScalar's Object is converted implicitly to Decimal; the outer ISNULL
                ' ensures a number even when no row matches.
                deduccion_especial_incrementada_uno_ley_20628_acumulada = _Sql_Command_Conceptos.ExecuteScalar
            End Using
        End Using

        ' A second connection runs the same query on the DOS column, with the same latest-ORDEN
        ' rule per month.
        Using _Sql_Connection_Liquidaciones As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            _Sql_Connection_Liquidaciones.Open()
            Using _Sql_Command_Conceptos As New SqlClient.SqlCommand("
         SELECT 
         ISNULL(SUM(ISNULL(INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628,0)), 0) 
         FROM SJ_LIQUIDACIONES_RECIBOS_GANANCIAS AS T1
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND
         ANIO = @ANIO AND 
         ANIO * 12 + MES < @ANIO * 12 + @MES AND 
         LEGAJO = @LEGAJO AND
         ORDEN = (SELECT MAX(ORDEN) FROM SJ_LIQUIDACIONES_RECIBOS_GANANCIAS AS T2 WHERE T2.REGISTRO_CUIT = T1.REGISTRO_CUIT AND T2.ANIO = T1.ANIO AND T2.MES = T1.MES AND T2.LEGAJO = T1.LEGAJO)", _Sql_Connection_Liquidaciones)
                _Sql_Command_Conceptos.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                _Sql_Command_Conceptos.Parameters.AddWithValue("@ANIO", anio)
                _Sql_Command_Conceptos.Parameters.AddWithValue("@MES", mes)
                _Sql_Command_Conceptos.Parameters.AddWithValue("@LEGAJO", legajo)
                deduccion_especial_incrementada_dos_ley_20628_acumulada = _Sql_Command_Conceptos.ExecuteScalar
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Reads from the scale for the period of mes: the rate kept as the retention cap, and the
    ''' rates for the net amount with and without overtime, with the MONTO and EXCEDENTE that
    ''' Calcular's tax takes.
    ''' </summary>
    Private Sub EstablecerTramoTablaDeEscala()
        ' Reads the cap percentage first, from the first scale row of the period whose HASTA
        ' reaches 999999999. If no such row exists, Read returns False and reading PORCENTAJE
        ' throws.
        Using _cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            _cnn.Open()
            Using _cmd As New SqlClient.SqlCommand("SELECT PORCENTAJE FROM SJ_GANANCIAS_ESCALA90 WHERE PERIODO = @PERIODO AND HASTA >= @HASTA", _cnn)
                _cmd.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
                _cmd.Parameters.AddWithValue("@HASTA", 999999999)
                Dim _reader As SqlClient.SqlDataReader = _cmd.ExecuteReader
                _reader.Read()
                porcentaje_maximo_retenible = _reader("PORCENTAJE")
                _reader.Close()
            End Using
        End Using
        ' With RNSI at 0 or below, no bracket is looked up and the reported rate is 0. The tax is
        ' then 0 in Calcular, and monto and excedente keep their previous values.
        If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 > 0 Then
            Using _cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                _cnn.Open()
                ' A row matches when the amount lies above EXCEDENTE and at or below HASTA.
                ' Example: with rows for EXCEDENTE 0 to HASTA 100000 and EXCEDENTE 100000 to HASTA
                ' 200000, an amount of 150000 matches the second row and exactly 100000 matches
                ' the first.
                Dim _select As String = "SELECT MONTO, PORCENTAJE, EXCEDENTE FROM SJ_GANANCIAS_ESCALA90 WHERE PERIODO = @PERIODO AND HASTA >= @IMPORTE AND EXCEDENTE < @IMPORTE"
                Using _cmd As New SqlClient.SqlCommand(_select, _cnn)
                    _cmd.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
                    _cmd.Parameters.AddWithValue("@IMPORTE", remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628)
                    Dim _reader As SqlClient.SqlDataReader = _cmd.ExecuteReader
                    _reader.Read()
                    porcentaje_escala90_con_horas_extras = _reader("porcentaje")
                    _reader.Close()
                End Using
            End Using
        Else
            porcentaje_escala90_con_horas_extras = 0
        End If
        If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 > 0 Then
            Using _cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                _cnn.Open()
                Dim _select As String = "SELECT MONTO, PORCENTAJE, EXCEDENTE FROM SJ_GANANCIAS_ESCALA90 WHERE PERIODO = @PERIODO AND HASTA >= @IMPORTE AND EXCEDENTE < @IMPORTE"
                Using _cmd As New SqlClient.SqlCommand(_select, _cnn)
                    _cmd.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
                    ' This lookup uses the amount less horas_extras_dias_habiles_acumuladas, so
                    ' the bracket is chosen without those overtime hours (a cent, the lowest
                    ' bracket, when they take the amount to 0 or below).
                    _cmd.Parameters.AddWithValue("@IMPORTE", Math.Max(remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - horas_extras_dias_habiles_acumuladas, 0.01D))
                    Dim _reader As SqlClient.SqlDataReader = _cmd.ExecuteReader
                    _reader.Read()
                    ' MONTO, the percentage and EXCEDENTE of this row are what Calcular uses to
                    ' compute the tax on RNSI.
                    monto_escala90 = _reader("MONTO")
                    porcentaje_escala90_sin_con_horas_extras = _reader("porcentaje")
                    excedente_escala90 = _reader("excedente")
                    _reader.Close()
                End Using
            End Using
            Dim impuesto_determinado_sin_horas_extras As Decimal
            impuesto_determinado_sin_horas_extras = monto_escala90 + ((remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - excedente_escala90) * porcentaje_escala90_sin_con_horas_extras) / 100
        End If
    End Sub

    ''' <summary>
    ''' Runs the whole calculation for p_legajo in month p_mes of p_anio and returns the withholding
    ''' for the month. oCONCEPTOS may be Nothing. Every reader and later step reads the fields set
    ''' here, so they must be assigned first. The call opens several database connections and, for
    ''' month 11 of 2021, runs ten further calculations.
    ''' </summary>
    Public Function Calcular(p_legajo As Int64, p_anio As Int16, p_mes As Int16, p_tipo_liquidacion As mSJ_TIPOS.TiposLiquidacionGananciasENUM, oCONCEPTOS As Dictionary(Of Integer, ClassConceptoLiquidacion)) As Decimal
        anio = p_anio
        mes = p_mes
        legajo = p_legajo
        tipo_liquidacion = p_tipo_liquidacion

        ' ASIGNACION DE CONCEPTOS
        _CONCEPTOS = oCONCEPTOS

        ' INICIALIZAMOS A CERO TODAS LAS VARIABLES DEL MES ANTES DE COMENZAR EL LECTURA
        For x_mes = 1 To 12
            ' Every month array read below is filled with +=, so all of them must start at zero;
            ' index 0 is never used. deduccion_hijos, deduccion_conyuge and deduccion_familiar, and
            ' their monthly shares, are not reset here and are added to in LeerDeduccionesPersonales.
            ' A second Calcular on the same instance therefore starts from the previous totals. Impuesto and
            ' IncrementoDeduccionEspecialUnoMensualLey20628_2021 each use a new instance.
            remuneracion_con_descuento(x_mes) = 0
            remuneracion_sin_descuento_computable_sac(x_mes) = 0
            remuneracion_sin_descuento_no_computable_sac(x_mes) = 0
            horas_extras_dias_habiles(x_mes) = 0
            horas_extras_dias_no_habiles(x_mes) = 0
            remuneracion_movilidad_viaticos(x_mes) = 0
            remuneracion_material_didactico(x_mes) = 0
            remuneracion_movilidad_viaticos_exento(x_mes) = 0
            remuneracion_material_didactico_exento(x_mes) = 0
            remuneracion_sac_con_descuento(x_mes) = 0
            remuneracion_sac_sin_descuento(x_mes) = 0
            remuneracion_provision_sac_con_descuento(x_mes) = 0
            remuneracion_provision_sac_sin_descuento(x_mes) = 0
            remuneracion_con_descuento_no_habitual(x_mes) = 0
            remuneracion_sin_descuento_no_habitual(x_mes) = 0
            remuneracion_con_descuento_prorrateo_no_habitual(x_mes) = 0
            remuneracion_sin_descuento_prorrateo_no_habitual(x_mes) = 0
            remuneracion_con_descuento_empleadores(x_mes) = 0
            remuneracion_sin_descuento_empleadores(x_mes) = 0
            horas_extras_dias_habiles_empleadores(x_mes) = 0
            horas_extras_dias_no_habiles_empleadores(x_mes) = 0
            remuneracion_movilidad_viaticos_empleadores(x_mes) = 0
            remuneracion_material_didactico_empleadores(x_mes) = 0
            remuneracion_movilidad_viaticos_exento_empleadores(x_mes) = 0
            remuneracion_material_didactico_exento_empleadores(x_mes) = 0
            remuneracion_sac_mes_empleadores(x_mes) = 0
            remuneracion_con_descuento_no_habitual_empleadores(x_mes) = 0
            remuneracion_sin_descuento_no_habitual_empleadores(x_mes) = 0
            remuneracion_con_descuento_prorrateo_no_habitual_empleadores(x_mes) = 0
            remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(x_mes) = 0
            ju(x_mes) = 0
            ju_provision_sac(x_mes) = 0
            os(x_mes) = 0
            gr(x_mes) = 0
            otros_descuentos(x_mes) = 0
            ju_no_habitual(x_mes) = 0
            os_no_habitual(x_mes) = 0
            gr_no_habitual(x_mes) = 0
            ju_prorrateo_no_habitual(x_mes) = 0
            os_prorrateo_no_habitual(x_mes) = 0
            gr_prorrateo_no_habitual(x_mes) = 0
            ju_empleadores(x_mes) = 0
            os_empleadores(x_mes) = 0
            gr_empleadores(x_mes) = 0
            otros_descuentos_empleadores(x_mes) = 0
            ju_no_habitual_empleadores(x_mes) = 0
            os_no_habitual_empleadores(x_mes) = 0
            gr_no_habitual_empleadores(x_mes) = 0
            ju_prorrateo_no_habitual_empleadores(x_mes) = 0
            os_prorrateo_no_habitual_empleadores(x_mes) = 0
            gr_prorrateo_no_habitual_empleadores(x_mes) = 0
            cuotasmedicoasistenciales(x_mes) = 0
            donacionesfisco(x_mes) = 0
            personaldomestico(x_mes) = 0
            intereseshipotecariosmes(x_mes) = 0
            gastossepeliomes(x_mes) = 0
            gastosamortizacionrodados(x_mes) = 0
            aportescapitalsocial(x_mes) = 0
            aportescajaprevision(x_mes) = 0
            gastosalquilervivienda(x_mes) = 0
            gastosviaticos(x_mes) = 0
            gastosindumentariatrabajo(x_mes) = 0
            incrementoDeduccionEspecial(x_mes) = 0
        Next x_mes

        ' EMPIEZA A LEER DE CADA TABLA
        LeerDatosRecibos()
        ' Other employers' data must be read before the prorating step, because that step spreads
        ' their non-habitual deductions.
        LeerOtrosEmpleadoresF572()
        ' Needs both readers above to have filled the _no_habitual arrays, and adds into prorated
        ' arrays that were zeroed by the reset loop.
        CalcularProrrateosConceptosNoHabituales()
        LeerDeduccionesGenerales()
        LeerTopesMontoDeduccionesGenerales()
        LeerDeduccionesPersonales()
        ' Withholdings are read here, but they are used only after the tax is determined.
        LeerRentecionesGanancias()

        ' ACUMULAMOS FINAL PARA EL CÁLCULO DE GANANCIAS
        Dim remuneracion_sujeta_anual As Decimal = 0
        ' remuneracion_sujeta_anual and remuneracion_sac_anual are averages of the monthly totals:
        ' the first over up to six months from month 1, the second over months 7 to mes. They
        ' decide whether SAC counts, against 150000 for the first half and 175000 for the second.
        Dim remuneracion_sac_anual As Decimal = 0
        Dim BASE_ganancias_anual As Decimal
        Dim remuneracion_sujeta_acumulada As Decimal = 0
        Dim deduccion_sac_acumulada As Decimal = 0
        Dim horas_extras_habiles_anual As Decimal = 0
        ' Total for month mes across all employers, with exempt overtime counted at half. Example:
        ' pay of 100000 and HorasExtrasExentas of 10000 give 105000. It is the base of the Anual
        ' retention cap and one side of BASE_ganancias_anual.
        Dim remuneracion_sujeta_mensual As Decimal = remuneracion_con_descuento(mes) + remuneracion_sin_descuento_computable_sac(mes) + remuneracion_sin_descuento_no_computable_sac(mes) + horas_extras_dias_habiles(mes) + horas_extras_dias_no_habiles(mes) / 2 + remuneracion_con_descuento_empleadores(mes) + remuneracion_sin_descuento_empleadores(mes) + horas_extras_dias_habiles_empleadores(mes) + horas_extras_dias_no_habiles_empleadores(mes) / 2
        Dim remuneracion_con_descuento_anual As Decimal
        Dim remuneracion_sin_descuento_anual As Decimal
        Dim deduccion_sac_anual As Decimal

        ' CALCULAMOS R1 y R2
        For deducc_ganan_mes = 1 To If(mes > 6, 6, mes)
            ' Each term is divided by the month count, so the loop yields the average of months 1
            ' to min(mes, 6). Example: mes 4 with totals of 100000, 120000, 110000 and 130000
            ' gives 115000; with mes 9, only months 1 to 6 count, divided by 6.
            remuneracion_sujeta_anual += (remuneracion_con_descuento(deducc_ganan_mes) + remuneracion_sin_descuento_computable_sac(deducc_ganan_mes) + remuneracion_sin_descuento_no_computable_sac(deducc_ganan_mes) + horas_extras_dias_habiles(deducc_ganan_mes) + horas_extras_dias_no_habiles(deducc_ganan_mes) / 2 + remuneracion_con_descuento_empleadores(deducc_ganan_mes) + remuneracion_sin_descuento_empleadores(deducc_ganan_mes) + horas_extras_dias_habiles_empleadores(deducc_ganan_mes) + horas_extras_dias_no_habiles_empleadores(deducc_ganan_mes) / 2) / If(mes > 6, 6, mes)
        Next deducc_ganan_mes
        ' TEMPORALEMENTE CONTROL DE ÚLTIMOS 6 MESES PARA SAC 2DA CUOTA JUBILACION
        For deducc_ganan_mes_2dacuota_ju = 7 To mes
            ' Average of months 7 to mes, dividing by mes - 6. For mes 6 or less the loop does not
            ' run and the value stays 0, which never passes the 175000 test.
            remuneracion_sac_anual += (remuneracion_con_descuento(deducc_ganan_mes_2dacuota_ju) + remuneracion_sin_descuento_computable_sac(deducc_ganan_mes_2dacuota_ju) + remuneracion_sin_descuento_no_computable_sac(deducc_ganan_mes_2dacuota_ju) + horas_extras_dias_habiles(deducc_ganan_mes_2dacuota_ju) + horas_extras_dias_no_habiles(deducc_ganan_mes_2dacuota_ju) / 2 + remuneracion_con_descuento_empleadores(deducc_ganan_mes_2dacuota_ju) + remuneracion_sin_descuento_empleadores(deducc_ganan_mes_2dacuota_ju) + horas_extras_dias_habiles_empleadores(deducc_ganan_mes_2dacuota_ju) + horas_extras_dias_no_habiles_empleadores(deducc_ganan_mes_2dacuota_ju) / 2) / (mes - 7 + 1)
        Next deducc_ganan_mes_2dacuota_ju
        ' ******************************************************** AÑO 2021
        ' ******************************************************** AÑO 2021
        ' ******************************************************** AÑO 2021
        If anio = 2021 Then
            ' For anio 2021 the averages split after month 8: months 1 to min(mes, 8), or months 9
            ' to mes once mes passes 8.
            Dim remuneracion_sujeta_2damitad_anual As Decimal = 0
            Dim remuneracion_sujeta_ultimos_meses_anual As Decimal = 0
            For mes_sac = 1 To If(mes > 8, 8, mes)
                remuneracion_sujeta_2damitad_anual += (remuneracion_con_descuento(mes_sac) + remuneracion_sin_descuento_computable_sac(mes_sac) + remuneracion_sin_descuento_no_computable_sac(mes_sac) + horas_extras_dias_habiles(mes_sac) + horas_extras_dias_no_habiles(mes_sac) / 2 + remuneracion_con_descuento_empleadores(mes_sac) + remuneracion_sin_descuento_empleadores(mes_sac) + horas_extras_dias_habiles_empleadores(mes_sac) + horas_extras_dias_no_habiles_empleadores(mes_sac) / 2) / If(mes > 8, 8, mes)
            Next
            For deducc_ganan_mes_2dacuota_sac_2020 = 9 To mes
                remuneracion_sujeta_ultimos_meses_anual += (remuneracion_con_descuento(deducc_ganan_mes_2dacuota_sac_2020) + remuneracion_sin_descuento_computable_sac(deducc_ganan_mes_2dacuota_sac_2020) + remuneracion_sin_descuento_no_computable_sac(deducc_ganan_mes_2dacuota_sac_2020) + horas_extras_dias_habiles(deducc_ganan_mes_2dacuota_sac_2020) + horas_extras_dias_no_habiles(deducc_ganan_mes_2dacuota_sac_2020) / 2 + remuneracion_con_descuento_empleadores(deducc_ganan_mes_2dacuota_sac_2020) + remuneracion_sin_descuento_empleadores(deducc_ganan_mes_2dacuota_sac_2020) + horas_extras_dias_habiles_empleadores(deducc_ganan_mes_2dacuota_sac_2020) + horas_extras_dias_no_habiles_empleadores(deducc_ganan_mes_2dacuota_sac_2020) / 2) / (mes - 9 + 1)
            Next
            ' BASE_ganancias_anual is the smaller of the month total and the applicable average.
            ' Example: for mes 10 with months 9 and 10 at 180000 and 200000, the average is 190000
            ' and the month total 200000, so the base is 190000.
            If mes <= 8 Then
                If remuneracion_sujeta_mensual <= remuneracion_sujeta_2damitad_anual Then
                    BASE_ganancias_anual = remuneracion_sujeta_mensual
                Else
                    BASE_ganancias_anual = remuneracion_sujeta_2damitad_anual
                End If
            Else
                If remuneracion_sujeta_mensual <= remuneracion_sujeta_ultimos_meses_anual Then
                    BASE_ganancias_anual = remuneracion_sujeta_mensual
                Else
                    BASE_ganancias_anual = remuneracion_sujeta_ultimos_meses_anual
                End If
            End If
        Else
            ' *************************************************************************** MÁXIMO PROMEDIO ÚLTIMOS MESES
            ' *************************************************************************** MÁXIMO PROMEDIO ÚLTIMOS MESES
            ' *************************************************************************** MÁXIMO PROMEDIO ÚLTIMOS MESES
            Dim promedio_ultimos_meses_anual As Decimal = 0
            ' RECORDANDO QUE VA A DESCONTAR EN ROJO DEL PRIMER SAC DE QUINCENA NADA MÁS
            For mes_sac = 1 To mes
                ' Other years average every month from 1 to mes, and again keep the smaller of
                ' that average and the month total.
                promedio_ultimos_meses_anual += (remuneracion_con_descuento(mes_sac) + remuneracion_sin_descuento_computable_sac(mes_sac) + remuneracion_sin_descuento_no_computable_sac(mes_sac) + horas_extras_dias_habiles(mes_sac) + horas_extras_dias_no_habiles(mes_sac) / 2 + remuneracion_con_descuento_empleadores(mes_sac) + remuneracion_sin_descuento_empleadores(mes_sac) + horas_extras_dias_habiles_empleadores(mes_sac) + horas_extras_dias_no_habiles_empleadores(mes_sac) / 2) / mes
            Next
            If remuneracion_sujeta_mensual <= promedio_ultimos_meses_anual Then
                BASE_ganancias_anual = remuneracion_sujeta_mensual
            Else
                BASE_ganancias_anual = promedio_ultimos_meses_anual
            End If
        End If

        ' *************************************************************************** CONTROL SOBRE SAC JUBILACION DEDUCCION
        ' *************************************************************************** CONTROL SOBRE SAC JUBILACION DEDUCCION
        ' *************************************************************************** CONTROL SOBRE SAC JUBILACION DEDUCCION
        If (remuneracion_sac_con_descuento(12) + remuneracion_sac_sin_descuento(12)) <> 0 Then
            ' A SAC paid in December selects this branch. Each month's pay and deductions are
            ' built; then the month's paid SAC is either added to pay or left out with its
            ' jubilación share taken off the deductions, depending on the average for that half of
            ' the year.
            For deducc_ganan_mes_sac_jubilacion = 1 To mes
                ' TEMPORALEMENTE CONTROL DE ÚLTIMOS 6 MESES PARA SAC 2DA CUOTA JUBILACION
                If deducc_ganan_mes_sac_jubilacion <= 6 Then
                    ' These locals are overwritten each month. After the loop they hold the
                    ' figures for month mes, which the month's net uses for the special-deduction
                    ' increment.
                    remuneracion_con_descuento_anual = remuneracion_con_descuento(deducc_ganan_mes_sac_jubilacion) + remuneracion_con_descuento_prorrateo_no_habitual(deducc_ganan_mes_sac_jubilacion) + horas_extras_dias_habiles(deducc_ganan_mes_sac_jubilacion) + horas_extras_dias_no_habiles(deducc_ganan_mes_sac_jubilacion) / 2 + remuneracion_con_descuento_empleadores(deducc_ganan_mes_sac_jubilacion) + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion) + horas_extras_dias_habiles_empleadores(deducc_ganan_mes_sac_jubilacion) + horas_extras_dias_no_habiles_empleadores(deducc_ganan_mes_sac_jubilacion) / 2
                    remuneracion_sin_descuento_anual = remuneracion_sin_descuento_computable_sac(deducc_ganan_mes_sac_jubilacion) + remuneracion_sin_descuento_no_computable_sac(deducc_ganan_mes_sac_jubilacion) + remuneracion_sin_descuento_no_habitual(deducc_ganan_mes_sac_jubilacion) + remuneracion_sin_descuento_empleadores(deducc_ganan_mes_sac_jubilacion) + remuneracion_sin_descuento_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion)
                    deduccion_sac_anual = ju(deducc_ganan_mes_sac_jubilacion) + os(deducc_ganan_mes_sac_jubilacion) + gr(deducc_ganan_mes_sac_jubilacion) + otros_descuentos(deducc_ganan_mes_sac_jubilacion) + ju_prorrateo_no_habitual(deducc_ganan_mes_sac_jubilacion) + os_prorrateo_no_habitual(deducc_ganan_mes_sac_jubilacion) + gr_prorrateo_no_habitual(deducc_ganan_mes_sac_jubilacion) + ju_empleadores(deducc_ganan_mes_sac_jubilacion) + os_empleadores(deducc_ganan_mes_sac_jubilacion) + gr_empleadores(deducc_ganan_mes_sac_jubilacion) + otros_descuentos_empleadores(deducc_ganan_mes_sac_jubilacion) + ju_prorrateo_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion) + os_prorrateo_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion) + gr_prorrateo_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion)
                    ' When the first-half average is above 150000, the month's paid SAC, own and
                    ' other employers', joins its pay. Otherwise the SAC is left out, and the
                    ' deductions lose the part of ju proportional to it. Example: ju of 11000 on
                    ' pay of 100000 is 11 percent, so a SAC of 50000 removes 5500 from the month's
                    ' deductions.
                    If remuneracion_sujeta_anual > 150000 Then
                        remuneracion_con_descuento_anual = remuneracion_con_descuento_anual + remuneracion_sac_con_descuento(deducc_ganan_mes_sac_jubilacion) + remuneracion_sac_mes_empleadores(deducc_ganan_mes_sac_jubilacion)
                        remuneracion_sin_descuento_anual += remuneracion_sac_sin_descuento(deducc_ganan_mes_sac_jubilacion)
                    ElseIf remuneracion_con_descuento_anual <> 0 Then
                        ' The ElseIf guard keeps this ratio from dividing by a month's pay of 0;
                        ' when pay is 0, nothing is removed.
                        Dim porciento_sac_con_descuento_sujeto_a_jubilacion_100 As Decimal = (ju(deducc_ganan_mes_sac_jubilacion) / remuneracion_con_descuento_anual) * 100
                        deduccion_sac_anual -= (remuneracion_sac_con_descuento(deducc_ganan_mes_sac_jubilacion) * porciento_sac_con_descuento_sujeto_a_jubilacion_100) / 100
                    End If
                Else
                    remuneracion_con_descuento_anual = remuneracion_con_descuento(deducc_ganan_mes_sac_jubilacion) + remuneracion_con_descuento_prorrateo_no_habitual(deducc_ganan_mes_sac_jubilacion) + horas_extras_dias_habiles(deducc_ganan_mes_sac_jubilacion) + horas_extras_dias_no_habiles(deducc_ganan_mes_sac_jubilacion) / 2 + remuneracion_con_descuento_empleadores(deducc_ganan_mes_sac_jubilacion) + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion) + horas_extras_dias_habiles_empleadores(deducc_ganan_mes_sac_jubilacion) + horas_extras_dias_no_habiles_empleadores(deducc_ganan_mes_sac_jubilacion) / 2
                    remuneracion_sin_descuento_anual = remuneracion_sin_descuento_computable_sac(deducc_ganan_mes_sac_jubilacion) + remuneracion_sin_descuento_no_computable_sac(deducc_ganan_mes_sac_jubilacion) + remuneracion_sin_descuento_no_habitual(deducc_ganan_mes_sac_jubilacion) + remuneracion_sin_descuento_empleadores(deducc_ganan_mes_sac_jubilacion) + remuneracion_sin_descuento_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion)
                    deduccion_sac_anual = ju(deducc_ganan_mes_sac_jubilacion) + os(deducc_ganan_mes_sac_jubilacion) + gr(deducc_ganan_mes_sac_jubilacion) + otros_descuentos(deducc_ganan_mes_sac_jubilacion) + ju_prorrateo_no_habitual(deducc_ganan_mes_sac_jubilacion) + os_prorrateo_no_habitual(deducc_ganan_mes_sac_jubilacion) + gr_prorrateo_no_habitual(deducc_ganan_mes_sac_jubilacion) + ju_empleadores(deducc_ganan_mes_sac_jubilacion) + os_empleadores(deducc_ganan_mes_sac_jubilacion) + gr_empleadores(deducc_ganan_mes_sac_jubilacion) + otros_descuentos_empleadores(deducc_ganan_mes_sac_jubilacion) + ju_prorrateo_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion) + os_prorrateo_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion) + gr_prorrateo_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion)
                    ' Months 7 to mes use the second-half average and the 175000 threshold
                    ' instead.
                    If remuneracion_sac_anual > 175000 Then
                        remuneracion_con_descuento_anual = remuneracion_con_descuento_anual + remuneracion_sac_con_descuento(deducc_ganan_mes_sac_jubilacion) + remuneracion_sac_mes_empleadores(deducc_ganan_mes_sac_jubilacion)
                        remuneracion_sin_descuento_anual += remuneracion_sac_sin_descuento(deducc_ganan_mes_sac_jubilacion)
                    ElseIf remuneracion_con_descuento_anual <> 0 Then
                        Dim porciento_sac_con_descuento_sujeto_a_jubilacion_100 As Decimal = (ju(deducc_ganan_mes_sac_jubilacion) / remuneracion_con_descuento_anual) * 100
                        deduccion_sac_anual -= (remuneracion_sac_con_descuento(deducc_ganan_mes_sac_jubilacion) * porciento_sac_con_descuento_sujeto_a_jubilacion_100) / 100
                    End If
                End If
                ' Each month's pay and deductions add into the cumulative totals from which RNSI
                ' is computed.
                remuneracion_sujeta_acumulada = remuneracion_sujeta_acumulada + remuneracion_con_descuento_anual + remuneracion_sin_descuento_anual
                deduccion_sac_acumulada += deduccion_sac_anual
            Next
        ElseIf (remuneracion_sac_con_descuento(6) + remuneracion_sac_sin_descuento(6) + remuneracion_sac_con_descuento(5) + remuneracion_sac_sin_descuento(5)) <> 0 Then
            ' SAC paid in May or June but not in December. The first half handles the paid SAC as
            ' above, and months 7 to mes get a provision instead.
            For deducc_ganan_mes_sac_jubilacion = 1 To mes
                If deducc_ganan_mes_sac_jubilacion <= 6 Then
                    remuneracion_con_descuento_anual = remuneracion_con_descuento(deducc_ganan_mes_sac_jubilacion) + remuneracion_con_descuento_prorrateo_no_habitual(deducc_ganan_mes_sac_jubilacion) + horas_extras_dias_habiles(deducc_ganan_mes_sac_jubilacion) + horas_extras_dias_no_habiles(deducc_ganan_mes_sac_jubilacion) / 2 + remuneracion_con_descuento_empleadores(deducc_ganan_mes_sac_jubilacion) + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion) + horas_extras_dias_habiles_empleadores(deducc_ganan_mes_sac_jubilacion) + horas_extras_dias_no_habiles_empleadores(deducc_ganan_mes_sac_jubilacion) / 2
                    remuneracion_sin_descuento_anual = remuneracion_sin_descuento_computable_sac(deducc_ganan_mes_sac_jubilacion) + remuneracion_sin_descuento_no_computable_sac(deducc_ganan_mes_sac_jubilacion) + remuneracion_sin_descuento_no_habitual(deducc_ganan_mes_sac_jubilacion) + remuneracion_sin_descuento_empleadores(deducc_ganan_mes_sac_jubilacion) + remuneracion_sin_descuento_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion)
                    deduccion_sac_anual = ju(deducc_ganan_mes_sac_jubilacion) + os(deducc_ganan_mes_sac_jubilacion) + gr(deducc_ganan_mes_sac_jubilacion) + otros_descuentos(deducc_ganan_mes_sac_jubilacion) + ju_prorrateo_no_habitual(deducc_ganan_mes_sac_jubilacion) + os_prorrateo_no_habitual(deducc_ganan_mes_sac_jubilacion) + gr_prorrateo_no_habitual(deducc_ganan_mes_sac_jubilacion) + ju_empleadores(deducc_ganan_mes_sac_jubilacion) + os_empleadores(deducc_ganan_mes_sac_jubilacion) + gr_empleadores(deducc_ganan_mes_sac_jubilacion) + otros_descuentos_empleadores(deducc_ganan_mes_sac_jubilacion) + ju_prorrateo_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion) + os_prorrateo_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion) + gr_prorrateo_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion)
                    If remuneracion_sujeta_anual > 150000 Then
                        remuneracion_con_descuento_anual = remuneracion_con_descuento_anual + remuneracion_sac_con_descuento(deducc_ganan_mes_sac_jubilacion) + remuneracion_sac_mes_empleadores(deducc_ganan_mes_sac_jubilacion)
                        remuneracion_sin_descuento_anual += remuneracion_sac_sin_descuento(deducc_ganan_mes_sac_jubilacion)
                    ElseIf remuneracion_con_descuento_anual <> 0 Then
                        Dim porciento_sac_con_descuento_sujeto_a_jubilacion_100 As Decimal = (ju(deducc_ganan_mes_sac_jubilacion) / remuneracion_con_descuento_anual) * 100
                        deduccion_sac_anual -= (remuneracion_sac_con_descuento(deducc_ganan_mes_sac_jubilacion) * porciento_sac_con_descuento_sujeto_a_jubilacion_100) / 100
                    End If
                Else
                    remuneracion_con_descuento_anual = remuneracion_con_descuento(deducc_ganan_mes_sac_jubilacion) + remuneracion_con_descuento_prorrateo_no_habitual(deducc_ganan_mes_sac_jubilacion) + horas_extras_dias_habiles(deducc_ganan_mes_sac_jubilacion) + horas_extras_dias_no_habiles(deducc_ganan_mes_sac_jubilacion) / 2 + remuneracion_con_descuento_empleadores(deducc_ganan_mes_sac_jubilacion) + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion) + horas_extras_dias_habiles_empleadores(deducc_ganan_mes_sac_jubilacion) + horas_extras_dias_no_habiles_empleadores(deducc_ganan_mes_sac_jubilacion) / 2
                    remuneracion_sin_descuento_anual = remuneracion_sin_descuento_computable_sac(deducc_ganan_mes_sac_jubilacion) + remuneracion_sin_descuento_no_computable_sac(deducc_ganan_mes_sac_jubilacion) + remuneracion_sin_descuento_no_habitual(deducc_ganan_mes_sac_jubilacion) + remuneracion_sin_descuento_empleadores(deducc_ganan_mes_sac_jubilacion) + remuneracion_sin_descuento_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion)
                    deduccion_sac_anual = ju(deducc_ganan_mes_sac_jubilacion) + os(deducc_ganan_mes_sac_jubilacion) + gr(deducc_ganan_mes_sac_jubilacion) + otros_descuentos(deducc_ganan_mes_sac_jubilacion) + ju_prorrateo_no_habitual(deducc_ganan_mes_sac_jubilacion) + os_prorrateo_no_habitual(deducc_ganan_mes_sac_jubilacion) + gr_prorrateo_no_habitual(deducc_ganan_mes_sac_jubilacion) + ju_empleadores(deducc_ganan_mes_sac_jubilacion) + os_empleadores(deducc_ganan_mes_sac_jubilacion) + gr_empleadores(deducc_ganan_mes_sac_jubilacion) + otros_descuentos_empleadores(deducc_ganan_mes_sac_jubilacion) + ju_prorrateo_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion) + os_prorrateo_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion) + gr_prorrateo_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion)
                    ' The provision is one twelfth of the month's pay subject to discounts.
                    ' Example: 120000 gives 10000.
                    remuneracion_provision_sac_con_descuento(deducc_ganan_mes_sac_jubilacion) = remuneracion_con_descuento_anual / 12
                    ' Only the SAC-computable non-remunerative pay, own and other employers',
                    ' feeds the sin-descuento provision.
                    remuneracion_provision_sac_sin_descuento(deducc_ganan_mes_sac_jubilacion) = (remuneracion_sin_descuento_computable_sac(deducc_ganan_mes_sac_jubilacion) + remuneracion_sin_descuento_empleadores(deducc_ganan_mes_sac_jubilacion)) / 12
                    ' The provision and its ju share join the month only above the second-half
                    ' threshold. The provision arrays keep their values either way, and the report
                    ' includes them.
                    If remuneracion_sac_anual > 175000 Then
                        remuneracion_con_descuento_anual += remuneracion_provision_sac_con_descuento(deducc_ganan_mes_sac_jubilacion)
                        remuneracion_sin_descuento_anual += remuneracion_provision_sac_sin_descuento(deducc_ganan_mes_sac_jubilacion)
                    End If
                    If remuneracion_sac_anual > 175000 Then
                        ju_provision_sac(deducc_ganan_mes_sac_jubilacion) = ju(deducc_ganan_mes_sac_jubilacion) / 12
                        deduccion_sac_anual += ju_provision_sac(deducc_ganan_mes_sac_jubilacion)
                    End If
                End If
                remuneracion_sujeta_acumulada = remuneracion_sujeta_acumulada + remuneracion_con_descuento_anual + remuneracion_sin_descuento_anual
                deduccion_sac_acumulada += deduccion_sac_anual
            Next
        Else
            ' No SAC paid at all: every month from 1 to mes gets a provision. It is added to pay
            ' and to deductions only when the average for its half exceeds that half's threshold.
            For deducc_ganan_mes_sac_jubilacion = 1 To mes
                remuneracion_con_descuento_anual = remuneracion_con_descuento(deducc_ganan_mes_sac_jubilacion) + remuneracion_con_descuento_prorrateo_no_habitual(deducc_ganan_mes_sac_jubilacion) + horas_extras_dias_habiles(deducc_ganan_mes_sac_jubilacion) + horas_extras_dias_no_habiles(deducc_ganan_mes_sac_jubilacion) / 2 + remuneracion_con_descuento_empleadores(deducc_ganan_mes_sac_jubilacion) + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion) + horas_extras_dias_habiles_empleadores(deducc_ganan_mes_sac_jubilacion) + horas_extras_dias_no_habiles_empleadores(deducc_ganan_mes_sac_jubilacion) / 2
                remuneracion_sin_descuento_anual = remuneracion_sin_descuento_computable_sac(deducc_ganan_mes_sac_jubilacion) + remuneracion_sin_descuento_no_computable_sac(deducc_ganan_mes_sac_jubilacion) + remuneracion_sin_descuento_no_habitual(deducc_ganan_mes_sac_jubilacion) + remuneracion_sin_descuento_empleadores(deducc_ganan_mes_sac_jubilacion) + remuneracion_sin_descuento_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion)
                deduccion_sac_anual = ju(deducc_ganan_mes_sac_jubilacion) + os(deducc_ganan_mes_sac_jubilacion) + gr(deducc_ganan_mes_sac_jubilacion) + otros_descuentos(deducc_ganan_mes_sac_jubilacion) + ju_prorrateo_no_habitual(deducc_ganan_mes_sac_jubilacion) + os_prorrateo_no_habitual(deducc_ganan_mes_sac_jubilacion) + gr_prorrateo_no_habitual(deducc_ganan_mes_sac_jubilacion) + ju_empleadores(deducc_ganan_mes_sac_jubilacion) + os_empleadores(deducc_ganan_mes_sac_jubilacion) + gr_empleadores(deducc_ganan_mes_sac_jubilacion) + otros_descuentos_empleadores(deducc_ganan_mes_sac_jubilacion) + ju_prorrateo_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion) + os_prorrateo_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion) + gr_prorrateo_no_habitual_empleadores(deducc_ganan_mes_sac_jubilacion)
                ' The provisions are assigned before the threshold test, so the report sums them
                ' even for months where they were not added.
                remuneracion_provision_sac_con_descuento(deducc_ganan_mes_sac_jubilacion) = remuneracion_con_descuento_anual / 12
                remuneracion_provision_sac_sin_descuento(deducc_ganan_mes_sac_jubilacion) = (remuneracion_sin_descuento_computable_sac(deducc_ganan_mes_sac_jubilacion) + remuneracion_sin_descuento_empleadores(deducc_ganan_mes_sac_jubilacion)) / 12
                If deducc_ganan_mes_sac_jubilacion <= 6 Then
                    If remuneracion_sujeta_anual > 150000 Then
                        remuneracion_con_descuento_anual += remuneracion_provision_sac_con_descuento(deducc_ganan_mes_sac_jubilacion)
                        remuneracion_sin_descuento_anual += remuneracion_provision_sac_sin_descuento(deducc_ganan_mes_sac_jubilacion)
                    End If
                Else
                    If remuneracion_sac_anual > 175000 Then
                        remuneracion_con_descuento_anual += remuneracion_provision_sac_con_descuento(deducc_ganan_mes_sac_jubilacion)
                        remuneracion_sin_descuento_anual += remuneracion_provision_sac_sin_descuento(deducc_ganan_mes_sac_jubilacion)
                    End If
                End If
                If deducc_ganan_mes_sac_jubilacion <= 6 Then
                    If remuneracion_sujeta_anual > 150000 Then
                        ju_provision_sac(deducc_ganan_mes_sac_jubilacion) = ju(deducc_ganan_mes_sac_jubilacion) / 12
                        deduccion_sac_anual += ju_provision_sac(deducc_ganan_mes_sac_jubilacion)
                    End If
                Else
                    If remuneracion_sac_anual > 175000 Then
                        ju_provision_sac(deducc_ganan_mes_sac_jubilacion) = ju(deducc_ganan_mes_sac_jubilacion) / 12
                        deduccion_sac_anual += ju_provision_sac(deducc_ganan_mes_sac_jubilacion)
                    End If
                End If
                remuneracion_sujeta_acumulada = remuneracion_sujeta_acumulada + remuneracion_con_descuento_anual + remuneracion_sin_descuento_anual
                deduccion_sac_acumulada += deduccion_sac_anual
            Next
        End If

        ' ACUMULAMOS HORAS EXTRAS HABILES ANUAL
        For x_mes = 1 To mes
            ' Only HorasExtrasGravadas pay is summed here; exempt overtime stays in the taxable
            ' totals at half.
            horas_extras_habiles_anual = horas_extras_habiles_anual + horas_extras_dias_habiles(x_mes) + horas_extras_dias_habiles_empleadores(x_mes)
        Next
        ' Kept in a field because EstablecerTramoTablaDeEscala subtracts it when it chooses the
        ' bracket.
        horas_extras_dias_habiles_acumuladas = horas_extras_habiles_anual

        ' ACUMULAMOS DEDUCCIONES EXPOSITIVAS DEL EJERCICIO PARA RESTARLAS A LA BASE ⬇
        Dim sum_cuotasmedicoasistenciales As Decimal = 0
        Dim sum_donacionesfisco As Decimal = 0
        Dim sum_personaldomestico As Decimal = 0
        Dim sum_intereseshipotecariosmes As Decimal = 0
        Dim sum_gastossepeliomes As Decimal = 0
        Dim sum_gastosamortizacionrodados As Decimal = 0
        Dim sum_aportescapitalsocial As Decimal = 0
        Dim sum_aportescajaprevision As Decimal = 0
        Dim sum_gastosalquilervivienda As Decimal = 0
        Dim sum_gastosviaticos As Decimal = 0
        Dim sum_gastosindumentariatrabajo As Decimal = 0
        ' Sums months 1 to mes of each monthly general deduction; these sums are then capped or
        ' limited below.
        For x_mes = 1 To mes
            sum_donacionesfisco += donacionesfisco(x_mes)
            sum_personaldomestico += personaldomestico(x_mes)
            sum_intereseshipotecariosmes += intereseshipotecariosmes(x_mes)
            sum_gastossepeliomes += gastossepeliomes(x_mes)
            sum_gastosamortizacionrodados += gastosamortizacionrodados(x_mes)
            sum_aportescapitalsocial += aportescapitalsocial(x_mes)
            sum_aportescajaprevision += aportescajaprevision(x_mes)
            ' Only 40 percent of each month's rent is summed. Example: rent of 50000 adds 20000.
            sum_gastosalquilervivienda += gastosalquilervivienda(x_mes) * 0.4D
            sum_gastosviaticos += gastosviaticos(x_mes)
            sum_gastosindumentariatrabajo += gastosindumentariatrabajo(x_mes)
            sum_cuotasmedicoasistenciales += cuotasmedicoasistenciales(x_mes)
        Next

        ' ⬇ []SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇
        ' ⬇ []SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇
        ' ⬇ []SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇
        ' ⬇ []SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇
        ' ⬇ []SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇ [] SEGURO DE VIDA ⬇
        Dim sum_seguro_vida As Decimal
        ' Seguro de vida, sepelio, personal doméstico and intereses hipotecarios are capped by
        ' their topes; the amount used is the smaller of the declared amount and the cap.
        If seguro_vida_contratado_anual > tope_monto_seguro_vida Then
            sum_seguro_vida = tope_monto_seguro_vida
        Else
            sum_seguro_vida = seguro_vida_contratado_anual
        End If

        Dim gastos_sepelio_final As Decimal
        If sum_gastossepeliomes > tope_monto_gastos_sepelio Then
            gastos_sepelio_final = tope_monto_gastos_sepelio
        Else
            gastos_sepelio_final = sum_gastossepeliomes
        End If
        Dim personal_domestico_final As Decimal
        If sum_personaldomestico > tope_monto_personal_domestico Then
            personal_domestico_final = tope_monto_personal_domestico
        Else
            personal_domestico_final = sum_personaldomestico
        End If
        Dim interest_hipotecarios_final As Decimal
        If sum_intereseshipotecariosmes > tope_monto_itereses_hipotecarios Then
            interest_hipotecarios_final = tope_monto_itereses_hipotecarios
        Else
            interest_hipotecarios_final = sum_intereseshipotecariosmes
        End If
        ' Net before medical quotas and donations, each of which is limited to 5 percent of it.
        ' Example: a net of 2000000 limits cuotas médicas of 120000 to 100000.
        Dim remuneracion_neta_anual As Decimal = remuneracion_sujeta_acumulada - deduccion_sac_acumulada - personal_domestico_final - gastos_sepelio_final - sum_seguro_vida - interest_hipotecarios_final - sum_gastosamortizacionrodados - sum_aportescapitalsocial - sum_aportescajaprevision - sum_gastosalquilervivienda - sum_gastosviaticos - sum_gastosindumentariatrabajo - gastos_medicos_anual - cuota_partes_fondos_inversion_anual - plan_retiro_privado_anual
        Dim deduccion_gasto_medicos_anual As Decimal
        If sum_cuotasmedicoasistenciales > (remuneracion_neta_anual * 5 / 100) Then
            deduccion_gasto_medicos_anual = ((remuneracion_neta_anual * 5 / 100))
        Else
            deduccion_gasto_medicos_anual = sum_cuotasmedicoasistenciales
        End If
        Dim deduccion_donaciones_anual As Decimal
        If sum_donacionesfisco > (remuneracion_neta_anual * 5 / 100) Then
            deduccion_donaciones_anual = ((remuneracion_neta_anual * 5 / 100))
        Else
            deduccion_donaciones_anual = sum_donacionesfisco
        End If
        ' Total general deductions used for RNSI: the capped amounts, the rent share, the full
        ' annual sums and the two limited amounts.
        Dim deducciones_generales_anual As Decimal = personal_domestico_final + gastos_sepelio_final + sum_seguro_vida + interest_hipotecarios_final + sum_gastosamortizacionrodados + sum_aportescapitalsocial + sum_aportescajaprevision + sum_gastosalquilervivienda + sum_gastosviaticos + sum_gastosindumentariatrabajo + gastos_medicos_anual + cuota_partes_fondos_inversion_anual + plan_retiro_privado_anual + deduccion_gasto_medicos_anual + deduccion_donaciones_anual
        ' ⬆ [] SEGURO DE VIDA ⬆ [] SEGURO DE VIDA ⬆ [] SEGURO DE VIDA ⬆ [] SEGURO DE VIDA ⬆ [] SEGURO DE VIDA ⬆ [] SEGURO DE VIDA ⬆ [] SEGURO DE VIDA ⬆ []
        ' ⬆ [] SEGURO DE VIDA ⬆ [] SEGURO DE VIDA ⬆ [] SEGURO DE VIDA ⬆ [] SEGURO DE VIDA ⬆ [] SEGURO DE VIDA ⬆ [] SEGURO DE VIDA ⬆ [] SEGURO DE VIDA ⬆ []
        ' ⬆ [] SEGURO DE VIDA ⬆ [] SEGURO DE VIDA ⬆ [] SEGURO DE VIDA ⬆ [] SEGURO DE VIDA ⬆ [] SEGURO DE VIDA ⬆ [] SEGURO DE VIDA ⬆ [] SEGURO DE VIDA ⬆ []
        ' ⬆ [] SEGURO DE VIDA ⬆ [] SEGURO DE VIDA ⬆ [] SEGURO DE VIDA ⬆ [] SEGURO DE VIDA ⬆ [] SEGURO DE VIDA ⬆ [] SEGURO DE VIDA ⬆ [] SEGURO DE VIDA ⬆ []
        ' *** ********************************************************
        ' *** ********************************************************
        ' *** ********************************************************
        ' *** ********************************************************

        LeerDeduccionEspecialIncrementadaAcumuladaLey20628()
        ' Month net from the month-mes figures left by the SAC loop, less the monthly shares of
        ' the personal deductions. Example: pay of 200000, deductions of 34000 and shares of
        ' 150000 give 16000. When this is positive and the base is under the lower threshold, the
        ' whole of it becomes increment UNO.
        Dim remuneracion_neta_del_mes As Decimal = remuneracion_con_descuento_anual + remuneracion_sin_descuento_anual - deduccion_sac_anual - deduccion_minimo_prorrateo_mensual - deduccion_especial_prorrateo_mensual - deduccion_hijos_prorrateo_mensual - deduccion_conyuge_prorrateo_mensual - deduccion_familiar_prorrateo_mensuala
        Dim deduccion_especial_incrementada_uno_ley_20628_del_mes As Decimal = 0
        Dim deduccion_especial_incrementada_dos_ley_20628_del_mes As Decimal = 0

        ' The increment depends on BASE_ganancias_anual. Up to the lower threshold it is increment
        ' UNO, equal to the positive month net; between the lower and upper thresholds, increment
        ' DOS comes from SELECT_DEDUCCION_ESPECIAL(anio, base); above the upper threshold there is
        ' none. In 2021, months 1 to 8 use 150000 and 173000 with oTABLA_RG_5008; later months and
        ' other years use 175000 and 203000 with oTABLA_RG_5076.
        If anio = 2021 Then
            If mes <= 8 Then
                If BASE_ganancias_anual <= 150000 Then
                    If remuneracion_neta_del_mes > 0 Then
                        deduccion_especial_incrementada_uno_ley_20628_del_mes = remuneracion_neta_del_mes
                    Else
                        deduccion_especial_incrementada_uno_ley_20628_del_mes = 0
                    End If
                ElseIf BASE_ganancias_anual <= 173000 Then
                    deduccion_especial_incrementada_dos_ley_20628_del_mes = oTABLA_RG_5008.SELECT_DEDUCCION_ESPECIAL(anio, BASE_ganancias_anual)
                Else
                    deduccion_especial_incrementada_dos_ley_20628_del_mes = 0
                End If
            Else
                If BASE_ganancias_anual <= 175000 Then
                    If remuneracion_neta_del_mes > 0 Then
                        deduccion_especial_incrementada_uno_ley_20628_del_mes = remuneracion_neta_del_mes
                    Else
                        deduccion_especial_incrementada_uno_ley_20628_del_mes = 0
                    End If
                ElseIf BASE_ganancias_anual <= 203000 Then ' 200.000 + 3.000,00
                    deduccion_especial_incrementada_dos_ley_20628_del_mes = oTABLA_RG_5076.SELECT_DEDUCCION_ESPECIAL(anio, BASE_ganancias_anual)
                Else
                    deduccion_especial_incrementada_dos_ley_20628_del_mes = 0
                End If
            End If
            ' In month 11 of 2021, months 1 to 10 are recalculated, each on a fresh instance using
            ' only stored receipts. Any excess of those increments over the ones recorded is added
            ' to this month's. Example: 300000 recalculated against 260000 recorded adds 40000,
            ' while a shortfall adds nothing. The inner runs are for months below 11, so they do
            ' not recurse further.
            If mes = 11 Then
                Dim incremento_acumulado_meses_anteroires As Decimal = 0
                For mes_anteroior_proyeccion_ano_entero = 1 To mes - 1
                    incremento_acumulado_meses_anteroires += IncrementoDeduccionEspecialUnoMensualLey20628_2021(legajo, anio, mes_anteroior_proyeccion_ano_entero)
                Next
                If incremento_acumulado_meses_anteroires - deduccion_especial_incrementada_uno_ley_20628_acumulada > 0 Then
                    deduccion_especial_incrementada_uno_ley_20628_del_mes += incremento_acumulado_meses_anteroires - deduccion_especial_incrementada_uno_ley_20628_acumulada
                End If
            End If
        Else
            If BASE_ganancias_anual <= 175000 Then
                If remuneracion_neta_del_mes > 0 Then
                    deduccion_especial_incrementada_uno_ley_20628_del_mes = remuneracion_neta_del_mes
                Else
                    deduccion_especial_incrementada_uno_ley_20628_del_mes = 0
                End If
            ElseIf BASE_ganancias_anual <= 203000 Then ' 200.000 + 3.000,00
                deduccion_especial_incrementada_dos_ley_20628_del_mes = oTABLA_RG_5076.SELECT_DEDUCCION_ESPECIAL(anio, BASE_ganancias_anual)
            Else
                deduccion_especial_incrementada_dos_ley_20628_del_mes = 0
            End If
        End If
        ' TUNEANDO QUE EL IMPUESTO SE PROVISIONE TODOS LOS MESES DEL EJERCICIO ⬇ 
        ' TUNEANDO QUE EL IMPUESTO SE PROVISIONE TODOS LOS MESES DEL EJERCICIO ⬇ 
        ' TUNEANDO QUE EL IMPUESTO SE PROVISIONE TODOS LOS MESES DEL EJERCICIO ⬇ 
        Dim deduccion_total_anual As Decimal = deduccion_minimo + deduccion_especial + deduccion_hijos + deduccion_conyuge + deduccion_familiar + deduccion_especial_incrementada_uno_ley_20628_acumulada + deduccion_especial_incrementada_dos_ley_20628_acumulada + deduccion_especial_incrementada_uno_ley_20628_del_mes + deduccion_especial_incrementada_dos_ley_20628_del_mes

        ' TUNEANDO QUE EL IMPUESTO SE PROVISIONE TODOS LOS MESES DEL EJERCICIO ⬆ 
        ' TUNEANDO QUE EL IMPUESTO SE PROVISIONE TODOS LOS MESES DEL EJERCICIO ⬆ 
        ' TUNEANDO QUE EL IMPUESTO SE PROVISIONE TODOS LOS MESES DEL EJERCICIO ⬆ 


        Dim RNSI As Decimal = remuneracion_sujeta_acumulada - deduccion_sac_acumulada - deducciones_generales_anual - deduccion_total_anual
        ' deduccion_total_anual adds the full minimo, especial and family amounts, not their
        ' monthly shares, plus the recorded and current increments. RNSI is the cumulative pay
        ' less the cumulative deductions and both deduction totals. It is stored in the field
        ' before EstablecerTramoTablaDeEscala reads it.
        remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 = RNSI

        EstablecerTramoTablaDeEscala()
        If RNSI > 0 Then
            ' The tax is MONTO plus the rate applied to RNSI above EXCEDENTE, both taken from the
            ' bracket chosen without overtime. Example: MONTO 50000, EXCEDENTE 400000, a rate of
            ' 20 percent and an RNSI of 500000 give 50000 + 100000 * 20 / 100 = 70000.
            impuesto_determinado = monto_escala90 + ((RNSI - excedente_escala90) * porcentaje_escala90_sin_con_horas_extras) / 100
        Else
            impuesto_determinado = 0
        End If
        ' Subtracts the withholdings already made here and for other employers, plus next year's
        ' adjustments. The result can be negative.
        retencion_antes_del_tope_porcentaje_maximo = impuesto_determinado - retenciones_ganancias_del_ejercicio - retenciones_ganancias_del_ejercicio_empleadores - ajuste_ganancias_siguiente_ejercicio

        ' VERIFICAMOS SI TIPO DE EMPLEADOS TOPE MAXIMO PERMITIDO PARA DESCUENTO DEL SUELDO NETO MENSUAL SUJETO A IMPUESTO GANANCIAS, CASO EMPLEADOS DE ESCUELAS SOLO PUEDE GRAVAR EL 15% COMO MÁXIMO
        If tipo_liquidacion = mSJ_TIPOS.TiposLiquidacionGananciasENUM.Anual Then
            ' Anual runs limit the withholding to porcentaje_maximo_retenible percent of the month
            ' total. Any amount at or below the cap, including a negative one, passes unchanged.
            ' Example: a month total of 300000 with 35 percent caps the withholding at 105000.
            ' Other run kinds return the amount uncapped.
            If retencion_antes_del_tope_porcentaje_maximo <= ((remuneracion_sujeta_mensual * porcentaje_maximo_retenible) / 100) Then
                retencion_ganancias_del_mes = retencion_antes_del_tope_porcentaje_maximo
            Else
                retencion_ganancias_del_mes = ((remuneracion_sujeta_mensual * porcentaje_maximo_retenible) / 100)
            End If
        Else
            retencion_ganancias_del_mes = retencion_antes_del_tope_porcentaje_maximo
        End If

        ' PARA VERIFICAR EL RECIBO EN ACUALIZACION A GANANCIAS_GRABAR_1
        RESULTADO_TRANSPORTE_LARGA_DISTANCIA = 0

        ' The report fields are reset here, after the withholding is fixed, and summed below; they
        ' do not change the returned value.
        RESULTADO_REMUNERACION_BRUTA = 0

        ' MELRILIA
        ' *****************
        RESULTADO_REMUNERACION_BRUTA_EVENTUAL = 0
        RESULTADO_REMUNERACION_SAC_1RACUOTA = 0
        RESULTADO_REMUNERACION_SAC_2DACUOTA = 0
        ' *****************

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

        ' MELRILIA
        ' *****************
        RESULTADO_REMUNERACION_COMPENSACION_GASTOS_TELETRABAJO_EXENTO = 0
        RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO = 0
        RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO = 0
        ' *****************


        RESULTADO_DEDUCCION_JUBILACION = 0
        RESULTADO_DEDUCCION_OBRA_SOCIAL = 0
        RESULTADO_DEDUCCION_CUOTA_SINDICAL = 0
        RESULTADO_DEDUCCION_OTROS_DESCUENTOS = 0
        RESULTADO_REMUNERACION_EMPLEADORES_BRUTA = 0

        ' MELRILIA
        ' *****************
        RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL = 0
        RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA = 0
        RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA = 0
        ' *****************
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

        ' *************************
        ' APORTES CAJA JUB PATERNAL
        ' *************************
        RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION = 0
        ' *************************
        ' *************************
        ' *************************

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

        ' TOTALES PERIODO HABILITADO Según ALTA y BAJA y Mes de CALCULO
        RESULTADO_TOTAL_REMUNERACION_GRAVADA = 0
        RESULTADO_TOTAL_REMUNERACION_EXENTA = 0
        RESULTADO_TOTAL_DEDUCCION_GENERAL = 0
        RESULTADO_TOTAL_DEDUCCION_PERSONAL = 0
        RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628 = 0
        RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628 = 0


        ' *************************************************************
        ' FECHAS PERIODO HABILITADO ANUAL Según ALTA y BAJA
        '   GRABAR EN NUEVA TABLA
        ' *************************************************************
        If oSJ_TABLA_LEGAJOS.SELECT_INGRESO(legajo) < DateSerial(anio, 1, 1) Then
            ' FECHA_DESDE is January 1 of anio, or the ingreso date from oSJ_TABLA_LEGAJOS when
            ' that date falls within anio or later.
            RESULTADO_FECHA_DESDE = DateSerial(anio, 1, 1)
        Else
            RESULTADO_FECHA_DESDE = oSJ_TABLA_LEGAJOS.SELECT_INGRESO(legajo)
        End If

        If tipo_liquidacion = mSJ_TIPOS.TiposLiquidacionGananciasENUM.Nulo Then
            RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)
        Else
            ' #12:00:00 AM# is the default Date and is read here as no egreso. An egreso after
            ' anio is clamped to December 31.
            If oSJ_TABLA_LEGAJOS.SELECT_EGRESO(legajo) <> #12:00:00 AM# Then
                If oSJ_TABLA_LEGAJOS.SELECT_EGRESO(legajo) <= DateSerial(anio, 12, 31) Then
                    RESULTADO_FECHA_HASTA = oSJ_TABLA_LEGAJOS.SELECT_EGRESO(legajo)
                Else
                    RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)
                End If
            Else
                RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)
            End If
        End If

        ' Counts calendar months from the month numbers only, ignoring days. Example: an ingreso
        ' on the 15th of March and no egreso give 12 - 3 + 1 = 10.
        RESULTADO_MESES = RESULTADO_FECHA_HASTA.Month - RESULTADO_FECHA_DESDE.Month + 1

        RESULTADO_BENEFICIO = 1

        ' Para recibos masivos buscamos el monto de F572 HONORARIOS MÉDICOS
        RESULTADO_DEDUCCION_HONORARIOS_MEDICOS = gastos_medicos_anual

        ' A negative RNSI is reported as 0; the tax for it is already 0.
        If RNSI >= 0 Then
            RESULTADO_IMPUESTO_REMUNERACION_NETA = RNSI
        Else
            RESULTADO_IMPUESTO_REMUNERACION_NETA = 0.00
        End If
        RESULTADO_IMPUESTO_ALICUOTA_90 = porcentaje_escala90_con_horas_extras
        RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS = porcentaje_escala90_sin_con_horas_extras
        RESULTADO_IMPUESTO_DETERMINADO = impuesto_determinado
        ' RETENIDO adds only this employer's withholdings and next year's adjustments. The other
        ' employers' withholding reduces SALDO but is not listed here.
        RESULTADO_IMPUESTO_RETENIDO = retenciones_ganancias_del_ejercicio + ajuste_ganancias_siguiente_ejercicio
        RESULTADO_IMPUESTO_PAGOS_CUENTA = 0
        ' SALDO is the amount before the Anual cap, so it can differ from the value returned.
        RESULTADO_IMPUESTO_SALDO = retencion_antes_del_tope_porcentaje_maximo


        ' *************************************************************************************************************************
        ' *************************************************************************************************************************
        ' *************************************************************************************************************************
        ' *************************************************************************************************************************
        ' *************************************************************************************************************************
        ' ACUMULACIÓN INTERMEDIA DE DEDUCCIONES POSITIVAS PROPORCIONALES AL PERIODO EMPLEADOR POR MES AHORA QUE CONSIDERA RECIBOS Y F572 PRG_MAIN_GRABAR_1
        For x_mes = 1 To mes
            ' Report sums over months 1 to mes. Bruta covers the receipts' con- and sin-descuento
            ' pay without overtime; overtime is reported in full, the taxed part in HORAS_EXTRAS
            ' and the exempt part in HORAS_EXTRAS_EXENTO, not halved.
            RESULTADO_REMUNERACION_BRUTA = RESULTADO_REMUNERACION_BRUTA + remuneracion_con_descuento(x_mes) + remuneracion_sin_descuento_computable_sac(x_mes) + remuneracion_sin_descuento_no_computable_sac(x_mes)
            ' EVENTUAL shows the prorated non-habitual pay, not the amount paid.
            RESULTADO_REMUNERACION_BRUTA_EVENTUAL = RESULTADO_REMUNERACION_BRUTA_EVENTUAL + remuneracion_con_descuento_prorrateo_no_habitual(x_mes) + remuneracion_sin_descuento_prorrateo_no_habitual(x_mes)
            RESULTADO_REMUNERACION_HORAS_EXTRAS = RESULTADO_REMUNERACION_HORAS_EXTRAS + horas_extras_dias_habiles(x_mes)
            RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS = RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS + remuneracion_movilidad_viaticos(x_mes)
            RESULTADO_REMUNERACION_MATERIAL_DIDACTICO = RESULTADO_REMUNERACION_MATERIAL_DIDACTICO + remuneracion_material_didactico(x_mes)

            ' CALCULO_HORAS_EXTRAS_NO_VERIFICAR
            ' CALCULO_HORAS_EXTRAS_NO_VERIFICAR
            ' CALCULO_HORAS_EXTRAS_NO_VERIFICAR
            RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO = RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO + horas_extras_dias_no_habiles(x_mes)

            RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO = RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO + remuneracion_movilidad_viaticos_exento(x_mes)
            RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO = RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO + remuneracion_material_didactico_exento(x_mes)

            ' MELRILIA
            ' *****************
            If x_mes <= 6 Then
                ' SAC paid or provisioned in months 1 to 6 is reported as taxed when the
                ' first-half average exceeds 150000 and as exempt otherwise; months from 7 onward
                ' use the second-half average and 175000.
                If remuneracion_sujeta_anual > 150000 Then
                    RESULTADO_REMUNERACION_SAC_1RACUOTA = RESULTADO_REMUNERACION_SAC_1RACUOTA + remuneracion_sac_con_descuento(x_mes) + remuneracion_sac_sin_descuento(x_mes) + remuneracion_provision_sac_con_descuento(x_mes) + remuneracion_provision_sac_sin_descuento(x_mes)
                Else
                    RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO = RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO + remuneracion_sac_con_descuento(x_mes) + remuneracion_sac_sin_descuento(x_mes) + remuneracion_provision_sac_con_descuento(x_mes) + remuneracion_provision_sac_sin_descuento(x_mes)
                End If
            Else
                If remuneracion_sac_anual > 175000 Then
                    RESULTADO_REMUNERACION_SAC_2DACUOTA = RESULTADO_REMUNERACION_SAC_2DACUOTA + remuneracion_sac_con_descuento(x_mes) + remuneracion_sac_sin_descuento(x_mes) + remuneracion_provision_sac_con_descuento(x_mes) + remuneracion_provision_sac_sin_descuento(x_mes)
                Else
                    RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO = RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO + remuneracion_sac_con_descuento(x_mes) + remuneracion_sac_sin_descuento(x_mes) + remuneracion_provision_sac_con_descuento(x_mes) + remuneracion_provision_sac_sin_descuento(x_mes)
                End If
            End If
            ' *****************


            ' MELRILIA
            ' *****************
            If x_mes <= 6 Then
                ' Here the provision share of ju is reported according to BASE_ganancias_anual,
                ' rather than the half-year averages used when it was deducted.
                If BASE_ganancias_anual > 150000 Then
                    RESULTADO_DEDUCCION_JUBILACION = RESULTADO_DEDUCCION_JUBILACION + ju(x_mes) + ju_prorrateo_no_habitual(x_mes) + ju_provision_sac(x_mes)
                Else
                    RESULTADO_DEDUCCION_JUBILACION = RESULTADO_DEDUCCION_JUBILACION + ju(x_mes) + ju_prorrateo_no_habitual(x_mes)
                End If
            Else
                If BASE_ganancias_anual > 175000 Then
                    RESULTADO_DEDUCCION_JUBILACION = RESULTADO_DEDUCCION_JUBILACION + ju(x_mes) + ju_prorrateo_no_habitual(x_mes) + ju_provision_sac(x_mes)
                Else
                    RESULTADO_DEDUCCION_JUBILACION = RESULTADO_DEDUCCION_JUBILACION + ju(x_mes) + ju_prorrateo_no_habitual(x_mes)
                End If
            End If
            ' *****************

            RESULTADO_DEDUCCION_OBRA_SOCIAL = RESULTADO_DEDUCCION_OBRA_SOCIAL + os(x_mes) + os_prorrateo_no_habitual(x_mes)
            RESULTADO_DEDUCCION_CUOTA_SINDICAL = RESULTADO_DEDUCCION_CUOTA_SINDICAL + gr(x_mes) + gr_prorrateo_no_habitual(x_mes)
            RESULTADO_DEDUCCION_OTROS_DESCUENTOS = RESULTADO_DEDUCCION_OTROS_DESCUENTOS + otros_descuentos(x_mes)
            RESULTADO_REMUNERACION_EMPLEADORES_BRUTA = RESULTADO_REMUNERACION_EMPLEADORES_BRUTA + remuneracion_con_descuento_empleadores(x_mes) + remuneracion_sin_descuento_empleadores(x_mes)

            ' MELRILIA
            ' *****************
            RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL = RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(x_mes) + remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(x_mes)
            ' *****************

            RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES = RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES + horas_extras_dias_habiles_empleadores(x_mes)

            RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES = RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES + remuneracion_movilidad_viaticos_empleadores(x_mes)
            RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES = RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES + remuneracion_material_didactico_empleadores(x_mes)

            RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES = RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES + horas_extras_dias_no_habiles_empleadores(x_mes)

            RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES = RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES + remuneracion_movilidad_viaticos_exento_empleadores(x_mes)
            RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES = RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES + remuneracion_material_didactico_exento_empleadores(x_mes)

            ' Other employers' deductions are reported as declared in the first column, plus the
            ' prorated shares of the second.
            RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES = RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES + ju_empleadores(x_mes) + ju_prorrateo_no_habitual_empleadores(x_mes)
            RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES = RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES + os_empleadores(x_mes) + os_prorrateo_no_habitual_empleadores(x_mes)
            RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES = RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES + gr_empleadores(x_mes) + gr_prorrateo_no_habitual_empleadores(x_mes)
            RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES = RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES + otros_descuentos_empleadores(x_mes)


            RESULTADO_DEDUCCION_GASTOS_SEPELIO = RESULTADO_DEDUCCION_GASTOS_SEPELIO + gastossepeliomes(x_mes)
            RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS = RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS + gastosamortizacionrodados(x_mes)
            RESULTADO_DEDUCCION_DONACIONES_FISCO = RESULTADO_DEDUCCION_DONACIONES_FISCO + donacionesfisco(x_mes)
            RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS = RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS + intereseshipotecariosmes(x_mes)
            RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL = RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL + aportescapitalsocial(x_mes)
            RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION = RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION + aportescajaprevision(x_mes)
            RESULTADO_DEDUCCION_ALQUILER_VIVIENDA = RESULTADO_DEDUCCION_ALQUILER_VIVIENDA + gastosalquilervivienda(x_mes)
            RESULTADO_DEDUCCION_PERSONAL_DOMESTICO = RESULTADO_DEDUCCION_PERSONAL_DOMESTICO + personaldomestico(x_mes)
            RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR = RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR + gastosviaticos(x_mes)
            RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO = RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO + gastosindumentariatrabajo(x_mes)
            RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES = RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES + cuotasmedicoasistenciales(x_mes)
        Next

        ' Traemos DEDUCCIONES GENERALES GLOBALES DEL EJERCICIO
        RESULTADO_DEDUCCION_SEGURO_VIDA = seguro_vida_contratado_anual
        ' The declared annual sums are reported before caps; the monthly general deductions summed
        ' above are also uncapped, so these can exceed what was deducted.
        RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO = plan_retiro_privado_anual
        RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION = cuota_partes_fondos_inversion_anual
        ' Full-year personal deductions as read for the period, not their monthly shares.
        RESULTADO_DEDUCCION_GNI = deduccion_minimo
        RESULTADO_DEDUCCION_ESPECIAL = deduccion_especial
        ' Each increment is reported as the recorded earlier months plus this month's.
        RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628 = deduccion_especial_incrementada_uno_ley_20628_acumulada + deduccion_especial_incrementada_uno_ley_20628_del_mes
        RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628 = deduccion_especial_incrementada_dos_ley_20628_acumulada + deduccion_especial_incrementada_dos_ley_20628_del_mes
        RESULTADO_DEDUCCION_HIJOS = deduccion_hijos
        RESULTADO_DEDUCCION_CONYUGE = deduccion_conyuge
        RESULTADO_DEDUCCION_FAMILIARES = deduccion_familiar

        ' *********************************   TOTALES  TOTALES   *********************************
        ' *********************************   TOTALES  TOTALES   *********************************
        ' *********************************   TOTALES  TOTALES   *********************************
        RESULTADO_TOTAL_REMUNERACION_GRAVADA = RESULTADO_REMUNERACION_BRUTA + RESULTADO_REMUNERACION_BRUTA_EVENTUAL + RESULTADO_REMUNERACION_SAC_1RACUOTA + RESULTADO_REMUNERACION_SAC_2DACUOTA + RESULTADO_REMUNERACION_HORAS_EXTRAS + RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS + RESULTADO_REMUNERACION_MATERIAL_DIDACTICO + RESULTADO_REMUNERACION_EMPLEADORES_BRUTA + RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL + RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA + RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA + RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES + RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES + RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES
        ' The exempt total includes SAC reported as exempt. RESULTADO_REMUNERACION_EXENTO and its
        ' employers' counterpart stay at the 0 set above.
        RESULTADO_TOTAL_REMUNERACION_EXENTA = RESULTADO_REMUNERACION_EXENTO + RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO + RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO + RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO + RESULTADO_REMUNERACION_EXENTO_EMPLEADORES + RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES + RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES + RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES + RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO + RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO

        ' Report total built from the uncapped report sums above.
        RESULTADO_TOTAL_DEDUCCION_GENERAL = RESULTADO_DEDUCCION_JUBILACION + RESULTADO_DEDUCCION_OBRA_SOCIAL + RESULTADO_DEDUCCION_CUOTA_SINDICAL + RESULTADO_DEDUCCION_OTROS_DESCUENTOS + RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES + RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES + RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES + RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES + RESULTADO_DEDUCCION_SEGURO_VIDA + RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO + RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION + RESULTADO_DEDUCCION_GASTOS_SEPELIO + RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS + RESULTADO_DEDUCCION_DONACIONES_FISCO + RESULTADO_DEDUCCION_HONORARIOS_MEDICOS + RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS + RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL + RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION + RESULTADO_DEDUCCION_ALQUILER_VIVIENDA + RESULTADO_DEDUCCION_PERSONAL_DOMESTICO + RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR + RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES

        ' RESULTADO_DEDUCCION_ESPECIFICA is 0 at this point, so the personal total is the minimo,
        ' the especial, both increments and the family amounts.
        RESULTADO_TOTAL_DEDUCCION_PERSONAL = RESULTADO_DEDUCCION_GNI + RESULTADO_DEDUCCION_ESPECIAL + RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628 + RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628 + RESULTADO_DEDUCCION_ESPECIFICA + RESULTADO_DEDUCCION_FAMILIARES + RESULTADO_DEDUCCION_CONYUGE + RESULTADO_DEDUCCION_HIJOS

        ' *********************************** INFORMATIVOS INCREMENTOS DEDUCCION L20628
        RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628 = deduccion_especial_incrementada_uno_ley_20628_del_mes
        RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628 = deduccion_especial_incrementada_dos_ley_20628_del_mes

        ' A positive value is an amount to withhold this month; a negative value means more was
        ' withheld than the determined tax.
        Return retencion_ganancias_del_mes
    End Function

    ''' <summary>
    ''' Runs Calcular on a new instance as an Anual run with the given concepts, and returns the
    ''' determined tax before withholdings, not the month's withholding.
    ''' </summary>
    Public Function Impuesto(legajo As Int64, anio As Int16, mes As Int16, tipo_liquidacion As mSJ_TIPOS.TiposLiquidacionGananciasENUM, oCONCEPTOS As Dictionary(Of Integer, ClassConceptoLiquidacion)) As Decimal
        Dim Clase As New ClassGanancias2021
        Clase.Calcular(legajo, anio, mes, mSJ_TIPOS.TiposLiquidacionGananciasENUM.Anual, oCONCEPTOS)
        Return Clase.RESULTADO_IMPUESTO_DETERMINADO
    End Function

    Public Function IncrementoDeduccionEspecialUnoMensualLey20628_2021(legajo As Int64, anio As Int16, mes As Int16) As Decimal
        Dim Clase As New ClassGanancias2021
        ' Passing Nothing leaves out the receipt being built, so only stored receipts feed the
        ' recomputed month, and the value returned is that month's increment UNO.
        Clase.Calcular(legajo, anio, mes, mSJ_TIPOS.TiposLiquidacionGananciasENUM.Anual, Nothing)
        Return Clase.RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628
    End Function

End Class
