''' <summary>
''' Returns the license expiry date: the fixed date when hardware-key checking is off, otherwise the
''' hardware-key date field.
''' </summary>
Public Class oDatosLicenciaCP

    ' Fecha de vencimiento para los nuevos datos actualizados
    Public Shared FECHA_VENCE_LICENCIA_USO_HK As Date

    Public Shared CONST_FECHA_VENCE_NO_HK As Date = #4/30/2024#
    Public Shared VERIFICAR_PRESENCIA_HARDKEY As Boolean = False

    Public Shared Function FECHA_LICENCIA() As Date

        If VERIFICAR_PRESENCIA_HARDKEY = False Then
            FECHA_LICENCIA = CONST_FECHA_VENCE_NO_HK
        Else
            ' This field defaults to Date's minimum value until code elsewhere assigns it.
            FECHA_LICENCIA = FECHA_VENCE_LICENCIA_USO_HK
        End If
    End Function
End Class
