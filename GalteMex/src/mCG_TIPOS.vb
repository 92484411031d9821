''' <summary>
''' Declares byte-backed enumerations for the imputation side of an entry, the account kind, the
''' account value kind and the origin of journal entries. Each is stored as a small integer code.
''' </summary>
Public Module mCG_TIPOS

  Public Enum CG_TiposImputacionENUM As Byte
    Nulo = 0
    Debito = 1
    Credito = 2
  End Enum

  ''' <summary>
  ''' No member has the value 0, so an uninitialized variable of this type holds 0 and matches no
  ''' named kind.
  ''' </summary>
  Public Enum CG_TiposCuentaENUM As Byte
    Activo = 1
    Pasivo = 2
    Ingreso = 3
    Egreso = 4
    PatrimonioNeto = 5
  End Enum

  Public Enum CG_TiposValorCuentaENUM As Byte
    Nulo = 0
    Monetario = 1
    Otros = 2
  End Enum

  Public Enum CG_TiposAsientosGTENUM As Byte
    Ventas = 1
    ValesCompraEmitidos = 2
    IngresoFacturaVentaContado = 3
    Recibos = 4
    Compras = 5
    Pagos = 6
    TransaccionesTesoreria = 7
    Impuestos = 8
  End Enum

  Public Enum CG_TiposAsientoAutomaticoENUM As Byte
    Manual = 1
    Plantilla = 2
    Ventas = 3
    Compras = 4
    RetencionesSufridas = 5
    RetencionesPracticadas = 6
    SueldosDevengados = 7
    ContribucionesDevengadas = 8
    AjustePorInflacion = 9
    Refundicion = 10
    Cierre = 11
    Apertura = 12
    ArchivoXML = 13
  End Enum

  Public Enum CG_TiposAsientoSJENUM As Byte
    Sueldos = 1
    Contribuciones = 2
  End Enum

End Module
