' Initializes the receipt format types table for version 1078, then records the version.
Imports GalteMex

Public Class oVERSION1078

    Private Shared numero_version As Integer = 1078
	Private Shared fecha_version As DateTime = #2022-08-09#
	Private Shared comentarios As String = "Nuevo formato de recibo."

	Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)

		SJ_TIPOS_FORMATO_RECIBOS(trs)

		oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)

	End Sub

	Private Shared Sub SJ_TIPOS_FORMATO_RECIBOS(ByVal trs As SqlClient.SqlTransaction)

        ' This step is gated on the registry version for SJ_TIPOS_FORMATO_RECIBOS. After
        ' INICIALIZA, the row is stamped with VERSION_CODIGO_FUENTE rather than 1078.
        If oCP_TABLAS.SELECT_VERSION(trs, "SJ_TIPOS_FORMATO_RECIBOS") < numero_version Then

            oSJ_TIPOS_FORMATO_RECIBO.INICIALIZA(trs)

            oCP_TABLAS.UPDATE(trs, "SJ_TIPOS_FORMATO_RECIBOS", oVERSION.VERSION_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_CODIGO_FUENTE)

        End If

    End Sub

End Class
