''' <summary>
''' Codes frmMovimientos_retenciones_practicadas_iva stores with each VAT withholding applied
''' (LI_RETENCIONES_PRACTICADAS_IVA), as the SICORE export writes them: the operation code (1, a
''' withholding on the amount) and the withholding-to-suspended-subjects flag (0, none).
''' </summary>
Public Enum TIPO_RETENCION As Byte
    IMPORTE = 1
End Enum

Public Enum EMISION_DE_RECIBO As Byte
    SIN_RECIBO = 0
End Enum
