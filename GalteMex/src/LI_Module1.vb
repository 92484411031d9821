Public Module LI_Module1
	'VARIABLES UTILIZADAS PARA MANEJAR EL PERIODO ACTIVO EN EL SISTEMA
	'EL ANIO Y MES ACTIVADO ES EL ACTUAL DONDE EN CONTABILIDAD ESTAN O SE VAN A PRODUCIR MOVIMIENTOS DE VENTAS
	Public LI_ANIO_ACTIVADO As Int16
	Public LI_MES_ACTIVADO As Int16
	'LIQUIDACION ACTIVAD, SI 0 ES LA LIQUIDACION 0 O P
	Public LI_LIQUIDACION_ACTIVADO As Int16

	Public Function LI_PERIODO_ACTIVO() As String
		' An active year of 0 means no period is active, so the label is empty; month 3 of 2024
		' gives "03/2024".
		If LI_ANIO_ACTIVADO <> 0 Then
			Return Format(LI_MES_ACTIVADO, "00") & "/" & LI_ANIO_ACTIVADO.ToString
		Else
			Return ""
		End If
	End Function

	Public Function LI_PERIODO_LIQUIDACION_ACTIVO() As String
		If LI_ANIO_ACTIVADO <> 0 Then
			Return Format(LI_MES_ACTIVADO, "00") & "/" & LI_ANIO_ACTIVADO.ToString
		Else
			Return ""
		End If
	End Function

End Module
