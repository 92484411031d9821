''' <summary>
''' Shows the period-selection dialog modally, filtered by whether open and closed periods are
''' allowed, and returns the choice as a formatted string while also keeping its year, month and
''' liquidation in shared fields for later callers.
''' </summary>
Friend Class oSJ_Buscar_periodo

  Public Shared ANIO As Short
  Public Shared MES As Short
  Public Shared LIQUIDACION As Short

  Public Shared Function Buscar(Optional ByVal periodo_abierto As Boolean = True, Optional ByVal periodo_cerrado As Boolean = True) As String

    Dim FRM As frmSJ_Buscar_periodo
    Dim RESPUESTA As String

    FRM = frmSJ_Buscar_periodo

    FRM.PARAMETRO_PERIODO_ABIERTO = periodo_abierto
    FRM.PARAMETRO_PERIODO_CERRADO = periodo_cerrado

    FRM.ShowDialog()

    If FRM.CANCELADO = False Then
      ANIO = FRM.ANIO
      MES = FRM.MES
      LIQUIDACION = FRM.LIQUIDACION

      ' Pads each part with zeros, so month 7, year 12 and liquidation 2 give "07/0012-02".
      RESPUESTA = Format(FRM.MES, "00") & "/" & Format(FRM.ANIO, "0000") & "-" & Format(FRM.LIQUIDACION, "00")

    Else
      ' On cancel, Short.MinValue marks all three shared fields as unset, alongside the empty
      ' result string.
      ANIO = Short.MinValue
      MES = Short.MinValue
      LIQUIDACION = Short.MinValue

      RESPUESTA = ""

    End If

    FRM.Dispose()
    FRM = Nothing

    Return RESPUESTA

  End Function

End Class
