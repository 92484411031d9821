Imports GalteMex

' Enums the payroll forms name under their own spellings. Each one gives its members the codes the
' database holds, taken from the data layer's enums (mSJ_TIPOS), so that the CByte/CStr values the
' forms put in SQL and the values they compare with stay the same as the stored ones.

''' <summary>Concept type (SJ_TABLA_CONCEPTOS.TIPO).</summary>
Public Enum TipoConcepto As Byte
    Remunerativo = mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo
    Descuento = mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento
    SAC = mSJ_TIPOS.SJ_TiposConceptoENUM.SAC
    No_Remunerativo = mSJ_TIPOS.SJ_TiposConceptoENUM.NoRemunerativo
    Redondeo = mSJ_TIPOS.SJ_TiposConceptoENUM.Redondeo
End Enum

Public Enum conceptos_tipos As Byte
    Remunerativos = mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo
    Deducciones = mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento
    SAC = mSJ_TIPOS.SJ_TiposConceptoENUM.SAC
    No_remunerativos = mSJ_TIPOS.SJ_TiposConceptoENUM.NoRemunerativo
    Extraordinariosl_Redondeo = mSJ_TIPOS.SJ_TiposConceptoENUM.Redondeo
End Enum

Public Enum Enum_TipoConcepto As Byte
    REMUNERATIVO = mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo
    DESCUENTO = mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento
    NO_REMUNERATIVO = mSJ_TIPOS.SJ_TiposConceptoENUM.NoRemunerativo
End Enum

Public Enum enumTipoConcepto As Byte
    Remunerativo = mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo
    Descuento = mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento
    SAC = mSJ_TIPOS.SJ_TiposConceptoENUM.SAC
    NoRemunerativo = mSJ_TIPOS.SJ_TiposConceptoENUM.NoRemunerativo
    Redondeo = mSJ_TIPOS.SJ_TiposConceptoENUM.Redondeo
    AsignacionFamiliar = mSJ_TIPOS.SJ_TiposConceptoENUM.AsignacionFamiliar
    Retencion = mSJ_TIPOS.SJ_TiposConceptoENUM.Retencion
    Contribucion = mSJ_TIPOS.SJ_TiposConceptoENUM.Contribucion
    Provision_SAC = mSJ_TIPOS.SJ_TiposConceptoENUM.ProvisionSAC
    Neto = mSJ_TIPOS.SJ_TiposConceptoENUM.Neto
    Otro = mSJ_TIPOS.SJ_TiposConceptoENUM.Otro
End Enum

Public Enum SJ_TablaGlobalConceptosLiquidaciones As Byte
    remunerativo = mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo
    descuento = mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento
    SAC = mSJ_TIPOS.SJ_TiposConceptoENUM.SAC
    noremunerativo = mSJ_TIPOS.SJ_TiposConceptoENUM.NoRemunerativo
    redondeo = mSJ_TIPOS.SJ_TiposConceptoENUM.Redondeo
End Enum

Public Enum TiposRecibosConceptosEnum As Byte
    tRemunerativo = mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo
    tDescuento = mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento
    tSAC = mSJ_TIPOS.SJ_TiposConceptoENUM.SAC
    tNoRemunerativo = mSJ_TIPOS.SJ_TiposConceptoENUM.NoRemunerativo
    tRedondeo = mSJ_TIPOS.SJ_TiposConceptoENUM.Redondeo
End Enum

''' <summary>
''' Concept types 1 to 9 in code order; the totals listing puts types 4 and 5 in one column.
''' </summary>
Public Enum TIPO_CONCEPTOS As Byte
    REMUNERATIVO = mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo
    DESCUENTOS = mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento
    SAC = mSJ_TIPOS.SJ_TiposConceptoENUM.SAC
    NO_REMUNERATIVO_MONTO_FIJO = mSJ_TIPOS.SJ_TiposConceptoENUM.NoRemunerativo
    NO_REMUNERATIVO = mSJ_TIPOS.SJ_TiposConceptoENUM.Redondeo
    ASIGNACION_FAMILIAR = mSJ_TIPOS.SJ_TiposConceptoENUM.AsignacionFamiliar
    RETENCION = mSJ_TIPOS.SJ_TiposConceptoENUM.Retencion
    CONTRIBUCION = mSJ_TIPOS.SJ_TiposConceptoENUM.Contribucion
    PROVISION_SAC = mSJ_TIPOS.SJ_TiposConceptoENUM.ProvisionSAC
End Enum

''' <summary>
''' The concept types that carry an accounting imputation: all but rounding, net and other.
''' </summary>
Public Enum SJ_Archivos_TiposLiquidacionesENUM As Byte
    SUELDOS_jornal = mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo
    SUELDOS_oficial = mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento
    SUELDOS_mensual = mSJ_TIPOS.SJ_TiposConceptoENUM.SAC
    SUELDOS_anual_complementario = mSJ_TIPOS.SJ_TiposConceptoENUM.NoRemunerativo
    SUELDOS_vacaciones = mSJ_TIPOS.SJ_TiposConceptoENUM.AsignacionFamiliar
    SUELDOS_despido = mSJ_TIPOS.SJ_TiposConceptoENUM.Retencion
    SUELDOS_contribuciones = mSJ_TIPOS.SJ_TiposConceptoENUM.Contribucion
    SUELDOS_prima_sindical = mSJ_TIPOS.SJ_TiposConceptoENUM.ProvisionSAC
End Enum

''' <summary>SICOSS concept type (SJ_TABLA_CONCEPTOS.TIPO_SICOSS).</summary>
Public Enum TiposConceptosSICOSSEnum As Short
    tSAC = mSJ_TIPOS.SJ_TiposConceptoSicossENUM.SAC
    tVacaciones = mSJ_TIPOS.SJ_TiposConceptoSicossENUM.Vacaciones
End Enum

''' <summary>
''' SICOSS types the teachers' digital book leaves out. SJ_TIPOS_CONCEPTO_SICOSS seeds neither, so
''' they take codes past the seeded ones and no concept carries them until the table has them.
''' </summary>
Public Enum SJ_TIPOS_CONCEPTOS_SICOSS As Short
    AFORO_SINDICAL = 101
    TIPO_TERCEROS = 102
End Enum

''' <summary>Relationship of a family member (SJ_TABLA_LEGAJOS_FAMILIARES).</summary>
Public Enum TipoFamiliarEnum As Integer
    Hijo = mSJ_TIPOS.TiposSJParentescoENUM.Hijo
    Conyuge = mSJ_TIPOS.TiposSJParentescoENUM.Conyuge
End Enum

Public Enum TIPOS_DE_PARENTESCO As Integer
    Hijo = mSJ_TIPOS.TiposSJParentescoENUM.Hijo
    Conyuge = mSJ_TIPOS.TiposSJParentescoENUM.Conyuge
End Enum

''' <summary>SICOSS time unit of an agreement (SJ_TABLA_CONVENIOS.SICOSS_UNIDAD_TIEMPO).</summary>
Public Enum UnidadTiempo As Short
    Dia_30 = 0
    Dia = 1
    Horas = 2
End Enum

''' <summary>Manual activation and inclusion flags of a concept being liquidated (1 = yes).</summary>
Public Enum Activo_manualEnum As Short
    No = 0
    Si = 1
End Enum

Public Enum Incluir_enum As Short
    No = 0
    Si = 1
End Enum

Public Enum Incluir_manualEnum As Short
    Excluir = 0
    Incluir = 1
End Enum

''' <summary>What ClassConceptoLiquidacion.Incluir and Valido return: 1 when the check passes.</summary>
Public Enum TiposOperacionResultado As Short
    [Error] = 0
    Ok = 1
End Enum

''' <summary>SJ_ANIO_ACTIVADO is 0 while no period is activated.</summary>
Public Enum CondicionActivo As Short
    NO_ACTIVADO = 0
End Enum

''' <summary>
''' Paper orientation of a user report (cInformeXML.Orientacion, kept in its XML), in the printer's
''' own codes: 1 portrait, 2 landscape.
''' </summary>
Public Enum TipoOrientacionPapel As Integer
    Vertical = 1
    Horizontal = 2
End Enum

Public Enum tipo_orientacion As Integer
    Vertical = TipoOrientacionPapel.Vertical
    Horizontal = TipoOrientacionPapel.Horizontal
End Enum
