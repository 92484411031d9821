Public Module mLI_TIPOS

  ''' <summary>
  ''' Members carry implicit values from 0, so Preguntar is 0 and the default of an unset field.
  ''' Inserting a member shifts every later value.
  ''' </summary>
  Public Enum TiposLIValidacionDocumentosAFIPENUM As Byte
    Preguntar
    ValidarDocumento
    NoValidarDocumento
  End Enum


  ''' <summary>
  ''' Implicit values run from Nulo = 0 to Otro = 4. Add new members at the end so stored values
  ''' keep their meaning.
  ''' </summary>
  Public Enum LI_TiposTratamientoFiscalCMENUM As Byte
    Nulo
    Normal
    Exento
    Minorista
    Otro
  End Enum

  ''' <summary>
  ''' There is no member for 0, so an unset field holds a value that matches no name here.
  ''' </summary>
  Public Enum LI_TiposActividadIIBBENUM As Byte
    Gravada = 1
    Exenta = 2
  End Enum

  Public Enum LI_TiposCondicionIIBBENUM As Byte
    Nulo
    Inscripto
    Otro
  End Enum

  ''' <summary>
  ''' Implicit values run from Nulo = 0 to OtrosConcetos = 6. Appending keeps stored values stable,
  ''' while inserting shifts them.
  ''' </summary>
  Public Enum LI_TiposCreditoFiscalIVAENUM As Byte
    Nulo
    CompraBienesExeptoBienesUso
    Locaciones
    PrestacionServicios
    InversionBienesUso
    BienesUsadosCompradoConsumidoresFinales
    OtrosConcetos
  End Enum

  Public Enum LI_TiposDebitoFiscalIVAENUM As Byte
    Nulo
    VentaCosasMuebles
    VentaBienesDeUso
  End Enum

  Public Enum LI_TiposCondicionVentaENUM As Byte
    Contado = 1
    CuentaCorriente = 2
  End Enum

  ''' <summary>
  ''' These are internal codes and differ from LI_TiposPorcentajeIVAAFIPENUM. For example, 21% is
  ''' P2100 = 1 here but P21 = 5 there, and Exento is 5 here but 2 there. A numeric cast between the
  ''' two therefore gives the wrong rate, so map by member name. Values do not follow rate order: 7
  ''' is 2.5% and 8 is 5%.
  ''' </summary>
  Public Enum LI_TiposPorcentajeIVAENUM As Byte
    ''' <summary>
    ''' Producto / Servicio sin Iva
    ''' </summary>
    SIN_IVA = 0
    ''' <summary>
    ''' Producto / Servicio al 21%
    ''' </summary>
    P2100 = 1
    ''' <summary>
    ''' Producto / Servicio al 10.5%
    ''' </summary>
    P1050 = 2
    ''' <summary>
    ''' Producto / Servicio al 27%
    ''' </summary>
    P2700 = 3
    ''' <summary>
    ''' Producto / Servicio al 0% distinto a Exento o No Gravado.
    ''' </summary>
    P0000 = 4
    ''' <summary>
    ''' Producto / Servicio Exento
    ''' </summary>
    Exento = 5
    ''' <summary>
    ''' Producto / Servicio No Gravado
    ''' </summary>
    No_gravado = 6
    ''' <summary>
    ''' Producto / Servicio al 2.5%
    ''' </summary>
    P0250 = 7
    ''' <summary>
    ''' Producto / Servicio al 5%
    ''' </summary>
    P0500 = 8
    ''' <summary>
    ''' Nulo. Utilizado cuando el porcentaje no es alguno de los anteriores
    ''' </summary>
    Nulo = 99
  End Enum

  ''' <summary>
  ''' Códigos de Alicuota informados a la AFIP
  ''' </summary>
  Public Enum LI_TiposPorcentajeIVAAFIPENUM As Byte
    ''' <summary>
    ''' Nulo
    ''' </summary>
    Nulo = 0
    ''' <summary>
    ''' No gravado
    ''' </summary>
    No_gravado = 1
    ''' <summary>
    ''' Exento
    ''' </summary>
    Exento = 2
    ''' <summary>
    ''' 0% distinto a Exento o No Gravado.
    ''' </summary>
    P00 = 3
    ''' <summary>
    ''' 10,5 %
    ''' </summary>
    P105 = 4
    ''' <summary>
    ''' 21%
    ''' </summary>
    P21 = 5
    ''' <summary>
    ''' 27%
    ''' </summary>
    P27 = 6
    ''' <summary>
    ''' 5 %
    ''' </summary>
    P05 = 8
    ''' <summary>
    ''' 2.5%
    ''' </summary>
    P025 = 9
  End Enum

  Public Enum LI_TiposImpuestosENUM As Byte
    PERCEPCION_IIBB = 1
    PERCEPCION_MUNICIPAL = 2
  End Enum

  ''' <summary>
  ''' Value 14 has no member and Nulo sits at 99, so these values are not a continuous range.
  ''' </summary>
  Public Enum LI_TiposCondicionIVAENUM As Byte
    ResponsableInscripto = 1
    Monotributo = 2
    Exento = 3
    NoResponsable = 4
    ConsumidorFinal = 5
    ExentoExportacion = 6
    ClienteDelExterior = 7
    PequeñoContribuyenteEventual = 8
    PequeñoContribuyenteEventualSocial = 9
    MonotributoSocial = 10
    IvaLiberadoLey19640 = 11
    SujetoNoCategorizado = 12
    ResponsableNoInscripto = 13
    IVANoAlcanzado = 15
    Nulo = 99
  End Enum

  Public Enum LI_TiposJurisdiccionCMENUM As Byte
    ''' <summary>
    ''' (CM = Convenio Multilateral)
    ''' </summary>
    CoeficienteUnificado = 1
    Otros = 2
  End Enum

  ''' <summary>
  ''' Implicit values run from Nulo = 0 to ImportadoLibroIva = 4.
  ''' </summary>
  Public Enum LI_TiposCargaENUM As Byte
    Nulo
    ManualUsuario
    ImportadoRegimenInformatio
    ImportadoMisComprobantes
    ImportadoLibroIva
  End Enum

  ''' <summary>
  ''' Member values are an internal sequence. The three-digit numbers in each summary are a separate
  ''' code, so FacturaA is stored as 5 while its summary shows 001.
  ''' </summary>
  Public Enum LI_TiposComprobanteVentaENUM As Short
    ''' <summary>
    ''' No se informa, no pasaría a Libro Iva
    ''' </summary>
    Otro = 0

    ' Electronic Invoice
    ''' <summary>
    ''' 011. Factura C
    ''' </summary>
    FacturaC = 1
    ''' <summary>
    ''' 012. Nota de Débito C
    ''' </summary>
    NotaDebitoC = 2
    ''' <summary>
    ''' 013. Nota de Crédito C
    ''' </summary>
    NotaCreditoC = 3
    ''' <summary>
    ''' 015. Recibo C
    ''' </summary>
    ReciboC = 4
    ''' <summary>
    ''' 001. Factura A
    ''' </summary>
    FacturaA = 5
    ''' <summary>
    ''' 006. Factura B
    ''' </summary>
    FacturaB = 6
    ''' <summary>
    ''' 002. Nota de Débito A
    ''' </summary>
    NotaDebitoA = 7
    ''' <summary>
    ''' 007. Nota de Débito B
    ''' </summary>
    NotaDebitoB = 8
    ''' <summary>
    ''' 003. Nota de Crédito A
    ''' </summary>
    NotaCreditoA = 9
    ''' <summary>
    ''' 008. Nota de Crédito B
    ''' </summary>
    NotaCreditoB = 10
    ''' <summary>
    ''' 004. Recibo A
    ''' </summary>
    ReciboA = 11
    ''' <summary>
    ''' 009. Recibo B 
    ''' </summary>
    ReciboB = 12
    ''' <summary>
    ''' 51. Factura M
    ''' </summary>
    FacturaM = 13
    ''' <summary>
    ''' Nota de Débito M
    ''' </summary>
    NotaDebitoM = 14
    ''' <summary>
    ''' Nota de Crédito M
    ''' </summary>
    NotaCreditoM = 15
    ''' <summary>
    ''' No Utilizar
    ''' </summary>
    ReciboFacturaM = 16
    ''' <summary>
    ''' 019. Factura E
    ''' </summary>
    FacturaE = 17
    ''' <summary>
    ''' 020. Nota de Debito E
    ''' </summary>
    NotaDebitoE = 18
    ''' <summary>
    ''' 021. Nota de Crédito E
    ''' </summary>
    NotaCreditoE = 19

    ''' <summary>
    ''' Nota de Venta al Contado C
    ''' </summary>
    NotaVentaContadoC = 20
    ''' <summary>
    ''' Nota de Venta al Contado A
    ''' </summary>
    NotaVentaContadoA = 21
    ''' <summary>
    ''' Nota de Venta al Contado B
    ''' </summary>
    NotaVentaContadoB = 22
    ''' <summary>
    ''' Nota de Venta al Contado M
    ''' </summary>
    NotaVentaContadoM = 23

    ''' <summary>
    ''' Ticket Factura A
    ''' </summary>
    TicketFacturaA = 24
    ''' <summary>
    ''' Ticket Nota de Débito A
    ''' </summary>
    TicketNotaDebitoA = 25
    ''' <summary>
    ''' Ticket Nota de Crédito A
    ''' </summary>
    TicketNotaCreditoA = 26

    ''' <summary>
    ''' Ticket Factura B
    ''' </summary>
    TicketFacturaB = 27
    ''' <summary>
    ''' Ticket Nota de Débito B
    ''' </summary>
    TicketNotaDebitoB = 28
    ''' <summary>
    ''' Ticket Nota de Crédito B
    ''' </summary>
    TicketNotaCreditoB = 29

    ''' <summary>
    ''' Ticket Factura C
    ''' </summary>
    TicketC = 30
    ''' <summary>
    ''' Ticket Nota de Débito C
    ''' </summary>
    TicketNotaDebitoC = 31
    ''' <summary>
    ''' Ticket Nota de Crédito C
    ''' </summary>
    TicketNotaCreditoC = 32

    ''' <summary>
    ''' Values 33 to 37 have no member.
    ''' </summary>
    Tique = 38
  End Enum

  ''' <summary>
  ''' SIGNO of LI_TIPOS_COMPROBANTE, as oLI_TIPOS_COMPROBANTE.SELECT_SIGNO returns it.
  ''' </summary>
  Public Enum LI_TiposSignoENUM As Short
    Positivo = 1
    Negativo = -1
  End Enum

  ''' <summary>
  ''' Nulo is 99 rather than 0, so 0 matches no member.
  ''' </summary>
  Public Enum LI_TiposConceptoFEENUM As Byte
    Producto = 1
    Servicios = 2
    ProductoServicios = 3
    Otros = 4
    ''' <summary>
    ''' Nulo en e_CONCEPTO_TBL y que es atributo de MASTER_CONCEPTOS_TBL
    ''' </summary>
    Nulo = 99
  End Enum

  Public Enum LI_TiposRegimenIIBBENUM As Short
    ''' <summary>
    ''' Nulo (Utilizado en Banco que no tiene asignado un código de alicuota)
    ''' </summary>
    Nulo = 0
    ''' <summary>
    ''' Local (Utilizado solo en Porcentajes de IIBB de Provincias)
    ''' </summary>
    Local = 1
    ''' <summary>
    ''' Values are a running sequence, not the article number. Articulo2 = 2, but Articulo6 = 3 and
    ''' Articulo13 = 10.
    ''' </summary>
    Articulo2 = 2
    Articulo6 = 3
    Articulo7 = 4
    Articulo8 = 5
    Articulo9 = 6
    Articulo10 = 7
    Articulo11 = 8
    Articulo12 = 9
    Articulo13 = 10
  End Enum

  ''' <summary>
  ''' Short is needed because NULO is negative and several values exceed what the lettered sequence
  ''' would need. These values differ from SJ_TiposDocumentoENUN, where DNI is 1 instead of 3.
  ''' </summary>
  Public Enum LI_TiposDocumentoENUM As Short
    CUIT = 1
    CUIL = 2
    DNI = 3
    LE = 4
    LC = 5
    CI_EXTRANJERA = 6
    CI_POLICIA_FEDERAL = 7
    PASAPORTE = 8
    CERTIFICADO_DE_MIGRACION = 9
    CDI = 10 ' Código Único de Identificación
    ''' <summary>
    ''' Values 11 to 33 have no member.
    ''' </summary>
    EN_TRAMITE = 34
    ACTA_NACIMIENTO = 35
    ''' <summary>
    ''' Ventas hasta $ 1000
    ''' </summary>
    SIN_IDENTIFICAR = 99
    ''' <summary>
    ''' -32768 is Short.MinValue, which keeps the empty marker below every real code.
    ''' </summary>
    NULO = -32768
  End Enum

  ''' <summary>
  ''' Short is needed because 914 does not fit in a Byte.
  ''' </summary>
  Public Enum LI_TiposJurisdiccionENUM As Short
    'Anexo 1. Código de Jurisdicción
    MISIONES = 914
  End Enum

  ''' <summary>
  ''' Values start at 1, so 0 names no ledger target.
  ''' </summary>
  Public Enum LI_TiposImputacionContableVentasENUM As Byte
    Clientes = 1
    Ventas = 2
    DebitoFiscalIVA = 3
    PercepcionesPracticadasIVA = 4
    PercepcionesPracticadasIIBB = 5
    PercepcionesPracticadasMunicipales = 6
    PercepcionesPracticadasNacional = 7
    ImpuestosInternos = 8
    PercepcionIVANoCategorizados = 9
  End Enum

  ''' <summary>
  ''' Values start at 1 and share numbers with the sales enum but not meanings. For example, 9 is
  ''' PagosCuentaIVA here and PercepcionIVANoCategorizados there.
  ''' </summary>
  Public Enum LI_TiposImputacionContableComprasENUM As Byte
    Proveedores = 1
    Compras = 2
    CreditoFiscalIVA = 3
    PercepcionesIVA = 4
    PercepcionesIIBB = 5
    PercepcionesMunicipales = 6
    PercepcionesNacional = 7
    ImpuestosInternos = 8
    PagosCuentaIVA = 9
    OtrosTributos = 10
  End Enum

  ''' <summary>
  ''' The first three values are the ones offered for editing. CuentaAcreedora sits at 99, apart
  ''' from them, so new tax types can take 4 upward without colliding with it.
  ''' </summary>
  Public Enum LI_TiposImputacionContableRetencionesSufridasENUM As Byte
    ' Opciones que se muestran en frm_CG_ImputacionesContables_xxxx_EDICION
    RetencionesSufridaIVA = 1
    RetencionesSufridaIIBB = 2
    RetencionesSufridaGanancias = 3
    ' Opción que contempla en Libro de Retenciones Sufridas
    CuentaAcreedora = 99
  End Enum

  ''' <summary>
  ''' Same layout as the withholdings-suffered enum: 1 to 3 are the editable choices and
  ''' CuentaDeudora is 99.
  ''' </summary>
  Public Enum LI_TiposImputacionContableRetencionesPracticadasENUM As Byte
    ' Opciones que se muestran en frm_CG_ImputacionesContables_xxxx_EDICION
    RetencionesPracticadasIVA = 1
    RetencionesPracticadasIIBB = 2
    RetencionesPracticadasGanancias = 3
    ' Opción que contempla en Libro de Retenciones Sufridas
    CuentaDeudora = 99
  End Enum


  Public Enum LI_TiposPersonaEnum As Byte
    Nulo = 0
    Fisica = 1
    Juridica = 2
  End Enum

End Module
