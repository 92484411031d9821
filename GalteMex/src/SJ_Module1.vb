Public Module SJ_Module1
  ''' <summary>
  ''' Upper bound 12 gives thirteen slots, indexed 0 through 12, shared program-wide.
  ''' </summary>
  Public aTIPOS_MES(12) As String

  '    Este modulo calcula el mes y el año activado actualmente.
  '  Y establece las variables globales del periodo activado con valores de INICIALES -32768.
  Public SJ_ANIO_ACTIVADO As Short = -32768
  Public SJ_MES_ACTIVADO As Short
  Public SJ_LIQUIDACION_ACTIVADO As Short

  Public Function SJ_PERIODO_ACTIVO() As String
    ' -32768 in the year means no period is active, which returns an empty string. Month 3 is
    ' formatted as "03/" followed by the year.
    If SJ_ANIO_ACTIVADO <> -32768 Then
      Return Format(SJ_MES_ACTIVADO, "00") & "/" & SJ_ANIO_ACTIVADO.ToString
    Else
      Return ""
    End If
  End Function
  Public Function SJ_PERIODO_LIQUIDACION_ACTIVO() As String
    If SJ_ANIO_ACTIVADO <> -32768 Then
      Return Format(SJ_MES_ACTIVADO, "00") & "/" & SJ_ANIO_ACTIVADO.ToString & "-" & Format(SJ_LIQUIDACION_ACTIVADO, "00")
    Else
      Return ""
    End If
  End Function
End Module
