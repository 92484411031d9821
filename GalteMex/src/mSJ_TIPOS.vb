''' <summary>
''' Declares the integer codes for the payroll side: identity documents, marital status, concept
''' kinds and their income-tax and SICOSS classifications, how a concept value is obtained or
''' activated, family data, formats, and income-tax settlement kinds. Most are Byte-backed, so their
''' values must stay within 0 to 255. Several enumerations number members implicitly, so a member's
''' code depends on its position after the last explicit value.
''' </summary>
Public Module mSJ_TIPOS

  ''' <summary>
  ''' Values jump from 5 to 99 for SIN_IDENTIFICAR, so code that loops over or range-checks 1 to 5
  ''' does not include it.
  ''' </summary>
  Public Enum SJ_TiposDocumentoENUN As Byte
    DNI = 1
    LE = 2
    LC = 3
    CI = 4
    PASAPORTE = 5
    ''' <summary>
    ''' Ventas hasta $ 1000
    ''' </summary>
    SIN_IDENTIFICAR = 99
  End Enum

  Public Enum SJ_TiposEstadoCivilENUM As Byte
    Soltero = 1
    Casado = 2
    Viudo = 3
    Divorciado = 4
  End Enum

  Public Enum SJ_TiposConceptoENUM As Byte 'En Sueldos y Jornales
    Remunerativo = 1
    Descuento = 2
    SAC = 3
    NoRemunerativo = 4
    Redondeo = 5
    AsignacionFamiliar = 6
    Retencion = 7
    Contribucion = 8
    ProvisionSAC = 9
    Neto = 10
    Otro = 11
  End Enum

  ''' <summary>
  ''' Backed by Short, with codes grouped by tens: the 10s for gross pay items, the 20s for exempt
  ''' items, the 30s for mandatory retentions, and the 90s for income-tax retentions and refunds,
  ''' with 101 on its own. Gaps such as 12 and 33 have no member.
  ''' </summary>
  Public Enum SJ_TiposConceptoGananciaENUM As Short
    Nulo = 0
    RemuneracionBruta = 10
    RemuneracionBrutaNoHabitual = 11
    SAC = 13
    SACNoRemunerativo = 14
    HorasExtrasGravadas = 15
    MovilidadViaticosGravado = 16
    MaterialDidacticoGravado = 17

    RemuneracionExentaExcluidasHorasExtras = 20
    HorasExtrasExentas = 21
    MovilidadViaticosExento = 22
    MaterialDidacticoExento = 23

    RetencionJubilatoria = 30
    RetencionObraSocial = 31
    RetencionSindical = 32
    RetencionObligatoriaOtros = 34

    RetencionGananciasEjercicio = 90
    RetencionGananciasEjercicioAnterior = 91
    DevolucionRetencionGananciasNoComputableRTGA = 92
    DevolucionRetencionGananciasNoComputableRTGAEjercicioAnterior = 93

    IncrementoDeduccionEspecial = 101
  End Enum

  ''' <summary>
  ''' Se usan cuando se graba o se recupera de Datos en GTIW_DatosExportar
  ''' </summary>
  Public Enum TiposSJCaulsalLicenciaENUM As Byte
    Licencia = 1
    Suspencion = 2
  End Enum

  Public Enum SJ_TiposCondicionENUM As Short
    Mensualizado = 1
    Jornalizado = 2
    Destajo = 3
  End Enum

  Public Enum SJ_TiposSicossFormaPagoENUM As Byte
    Nulo = 0
    Efectivo = 1
    Cheque = 2
    Acreditacion = 3
  End Enum


  ''' <summary>
  ''' Values 0 to 5 carry the same names and numbers as SJ_TiposActivacionConceptoENUM. The two
  ''' differ only at 6 (FormulaConcepto here, ConceptoConvenio there), so converting between them by
  ''' number keeps the name only below 6.
  ''' </summary>
  Public Enum TiposSJCalculoCampoENUM As Byte
    Otro = 0
    Manual = 1
    ConceptoVariableLegajo = 2
    ConceptoVariableLiquidacion = 3
    ConceptoMensualLegajo = 4
    ConceptoFijoLegajo = 5
    FormulaConcepto = 6
  End Enum

  Public Enum SJ_TiposActivacionConceptoENUM As Byte
    Otro = 0
    Manual = 1
    ConceptoVariableLegajo = 2
    ConceptoVariableLiquidacion = 3
    ConceptoMensualLegajo = 4
    ConceptoFijoLegajo = 5
    ConceptoConvenio = 6
  End Enum

  Public Enum SJ_TiposSaludENUM As Byte
    Falta = 0
    Normal = 1
    Incapacitado = 2
  End Enum

  Public Enum SJ_TiposBaseCalculoENUM As Byte
    SIPA = 1
    INSSJyP = 2
    OS = 3
    FONDO_SOLIDARIO_DE_RETRIBUCION_EX_ANSAL = 4
    RENATEA = 5
    ASIGNACIONES_FAMILIARES = 6
    FONDO_NACIONAL_EMPLEO = 7
    LRT = 8
    SCVO = 9
    REGIMENES_DIFERENCIALES = 10
    RETIMENES_ESPECIALES = 11
  End Enum

  Public Enum SJ_TiposConceptoSicossENUM As Short
    ''' <summary>
    ''' VER OTROS OTROS EN BASES Y CPTOS
    ''' </summary>
    Otros = 0

    ''' <summary>
    ''' Remuneración no Imponible.
    ''' </summary>
    Noremunerativo = 3

    ''' <summary>
    ''' Unnumbered members take the previous value plus one, so this is 4 after Noremunerativo = 3,
    ''' Sueldos is 10 and PorcentajeAdicionalSeguridadSocial is 19.
    ''' </summary>
    AporteVoluntarioSeguridadSocial
    ''' <summary>
    ''' Asignación Familiar Excedente pagada
    ''' </summary>
    ExedenteSeguridadSocial


    ''' <summary>
    ''' The explicit 6 matches what implicit numbering after ExedenteSeguridadSocial (5) gives.
    ''' Inserting an unnumbered member between 3 and 6 would make two names share the code 6.
    ''' </summary>
    AsignacionFamiliarPagada = 6
    ''' <summary>
    ''' Aporte Diferencial de Obra Social
    ''' </summary>
    ExedenteAporteObraSocial
    ContribucionAdicionalObraSocial
    AporteAdicionalObraSocial
    Sueldos
    SAC
    HorasExtras
    ZonaDesfavorable
    Vacaciones
    ARTImporteFijoFFEyCoberturaTrabajador
    ARTPorcentajeSobreMasaSalarial
    Adicionales
    Premios
    PorcentajeAdicionalSeguridadSocial


    ''' <summary>
    ''' The explicit 20 again agrees with the running count. The members below continue from it, so
    ''' SeguroColectivoVidaObligatorio is 21 and BaseAdicionalAportesyContribucionesOS is 32.
    ''' </summary>
    Maternidad = 20

    SeguroColectivoVidaObligatorio
    Indemnizacion
    OtrosNoImponibles
    DetraccionLey27430
    BaseCalculoDiferencialAporteOS
    BaseCalculoDiferencialContribucionesOS
    BaseCalculoDiferencialLRT
    BaseCalculoDiferencialAporteSS
    BaseCalculoDiferencialContribucionSS
    RetencionSSNoInformadaRegimenesEspeciales
    IncrementoSalarial
    BaseAdicionalAportesyContribucionesOS

  End Enum


  ''' <summary>
  ''' No member has an explicit value, so Irrelevante is 0, the same as an unset field, and
  ''' ContribucionObraSocial is 11. Reordering members renumbers every code after the change.
  ''' </summary>
  Public Enum SJ_TiposDejosENUM As Byte
    ''' <summary>
    ''' Permita dejar un concepto salarial afuera del resguardo dejando iufo = 0. Ej. para los menores...
    ''' </summary>
    Irrelevante
    Remunerativo
    Noremunerativo
    SAC
    AporteAdherenteObraSocial
    AporteAdherenteServicioFunebre
    AporteJubilatorio
    AporteObraSocial
    AporteServicioFunebre
    OtrasRetenciones
    ContribucionJubilatoria
    ContribucionObraSocial
  End Enum

  ''' <summary>
  ''' Integer-backed, unlike the Byte-backed lookups beside it; 0 (Falta) is what an unset value
  ''' holds.
  ''' </summary>
  Public Enum TiposSJParentescoENUM As Integer
    Falta = 0
    Hijo = 1
    Conyuge = 2
    Familiar_a_cargo = 3
  End Enum

  Public Enum SJ_TiposSexoENUN As Byte
    Masculino = 1
    Femenino = 2
  End Enum

  Public Enum TiposSJNivelEscolarENUM As Byte
    Falta = 0
    Prescolar = 1
    Primaria = 2
    Secundaria = 3
    Terciario = 4
    Universidad = 5
  End Enum


  Public Enum SJ_TiposConstanciaEscolar As Byte
    Falta = 0
    Inscripcion = 1
    Finalizacion = 2
  End Enum


  Public Enum TiposSJDeduccionesGanancias As Byte
    PersonalDomestico = 1
    CuotasMedicas = 2
    Sepelio = 3
    SeguroVida = 4
    Donaciones = 5
    InteresesHipotecarios = 6
    GastosMedicos = 7
  End Enum


  Public Enum SJ_TiposImputacionContableFijosENUM As Byte
    Neto = 1
    Contribuciones = 2
  End Enum

  Public Enum SJ_TiposFormatoLibroSueldosENUM As Short
    Vertical = 1
    Horizontal = 2
  End Enum

  Public Enum SJ_TiposformatoReciboENUM As Short
      Indefinido = 0

      A4ArialNarrow8 = 1
      OficioArialNarrow8 = 2
      OficioLetraArialNarrow7 = 3

      ''' <summary>
      ''' Tamaño de Letra = 6 (Calibri)
      ''' </summary>
      A4Calibri6Orizontal = 4
      ''' <summary>
      ''' Tamaño de Letra = 7,5 (Calibri) (Utlizado el de Misiones)
      ''' </summary>
      A4Calibri9Orizontal = 5
      A4ArialNarrow8Logo = 6
      ReciboA4Calibri09OrizontalMisionesLogo = 7
  End Enum

    ''' <summary>
    ''' 0 (Nulo) selects the receipt-based ledger option, per its trailing comment, while 1 to 3
    ''' name the period length.
    ''' </summary>
    Public Enum SJ_TiposPeriodoLibroSueldosDigitalNUM As Byte
        Nulo = 0 ' Opción Libro sueldos de recibo
        Mes = 1
        Quincena = 2
        Semana = 3
    End Enum
    Public Enum LI_TiposformatoLibroIVAENUM As Byte
        General = 1
        Cooperativas = 2
    End Enum

    ''' <summary>
    ''' 0 (Nulo) is the default. The other three differ in whether the settlement is reported and
    ''' whether leaves and suspensions are included, as their summaries state.
    ''' </summary>
    Public Enum TiposLiquidacionGananciasENUM As Byte
        Nulo = 0
        ''' <summary>
        ''' Anual: Se informa a remuneraciones sin informar Suspenciones y licencias.
        ''' </summary>
        Anual = 1
        ''' <summary>
        ''' Final: Se informa a remuneraciones informando Suspenciones y licencias. 
        ''' </summary>
        Final = 2
        ''' <summary>
        ''' Solo a Efectos Inforamtivos. No se informa a remuneraciones.
        ''' </summary>
        Informativa = 3
    End Enum

End Module
