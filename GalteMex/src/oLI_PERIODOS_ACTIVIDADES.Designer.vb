Public Class oLI_PERIODOS_ACTIVIDADES

	Public Shared SQL As String = "SELECT LI_PERIODOS_ACTIVIDADES.*, LI_TABLA_ACTIVIDADES.CODIGO AS CODIGO, LI_TABLA_ACTIVIDADES.DESCRIPCION AS DESCRIPCION FROM LI_PERIODOS_ACTIVIDADES INNER JOIN LI_TABLA_ACTIVIDADES ON LI_TABLA_ACTIVIDADES.REGISTRO_CUIT = LI_PERIODOS_ACTIVIDADES.REGISTRO_CUIT AND LI_TABLA_ACTIVIDADES.REGISTRO = LI_PERIODOS_ACTIVIDADES.REGISTRO"

	Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
		Dim sql As String = "CREATE TABLE LI_PERIODOS_ACTIVIDADES (REGISTRO_CUIT INT, ANIO SMALLINT, MES SMALLINT, REGISTRO INT, TIPO_REGIMEN_IIBB TINYINT, PORCENTAJE_IIBB_INSCRIPTO REAL, PORCENTAJE_IIBB_OTRO REAL, F_ALTA DATETIME, F_MODI DATETIME, USUARIO NVARCHAR(30), CONSTRAINT PK_LI_PERIODOS_ACTIVIDADES PRIMARY KEY CLUSTERED (REGISTRO_CUIT, ANIO, MES, REGISTRO))"
		Using cmd As New SqlClient.SqlCommand(sql, trs.Connection, trs)
			cmd.ExecuteNonQuery()
		End Using
	End Sub

	Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal anio As Int16, ByVal mes As Int16, ByVal registro As Integer, ByVal tipo_regimen_iibb As mLI_TIPOS.LI_TiposRegimenIIBBENUM, ByVal porcentaje_iibb_inscriptos As Decimal, ByVal porcentaje_iibb_otros As Decimal)
		Using cmd As New SqlClient.SqlCommand("INSERT INTO LI_PERIODOS_ACTIVIDADES (REGISTRO_CUIT, ANIO, MES, REGISTRO, TIPO_REGIMEN_IIBB, PORCENTAJE_IIBB_INSCRIPTO, PORCENTAJE_IIBB_OTRO, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @ANIO, @MES, @REGISTRO, @TIPO_REGIMEN_IIBB, @PORCENTAJE_IIBB_INSCRIPTO, @PORCENTAJE_IIBB_OTRO, @F_ALTA, @USUARIO)", trs.Connection, trs)
			cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
			cmd.Parameters.AddWithValue("@ANIO", anio)
			cmd.Parameters.AddWithValue("@MES", mes)
			cmd.Parameters.AddWithValue("@REGISTRO", registro)
			cmd.Parameters.AddWithValue("@TIPO_REGIMEN_IIBB", tipo_regimen_iibb)
			If porcentaje_iibb_inscriptos <> Decimal.MinValue Then
				cmd.Parameters.AddWithValue("@PORCENTAJE_IIBB_INSCRIPTO", porcentaje_iibb_inscriptos)
			Else
				cmd.Parameters.AddWithValue("@PORCENTAJE_IIBB_INSCRIPTO", DBNull.Value)
			End If
			If porcentaje_iibb_otros <> Decimal.MinValue Then
				cmd.Parameters.AddWithValue("@PORCENTAJE_IIBB_OTRO", porcentaje_iibb_otros)
			Else
				cmd.Parameters.AddWithValue("@PORCENTAJE_IIBB_OTRO", DBNull.Value)
			End If
			cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
			cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
			cmd.ExecuteNonQuery()
		End Using
	End Sub

	Public Shared Sub UPDATE(ByVal trs As SqlClient.SqlTransaction, ByVal anio As Int16, ByVal mes As Int16, ByVal registro As Integer, ByVal tipo_regimen_iibb As mLI_TIPOS.LI_TiposRegimenIIBBENUM, ByVal porcentaje_iibb_inscriptos As Decimal, ByVal porcentaje_iibb_otros As Decimal)
		'EL ID NO SE MODIFICA PUES ESTA COMO TABLA RELACIONADA
		Using cmd As New SqlClient.SqlCommand("UPDATE LI_PERIODOS_ACTIVIDADES SET REGISTRO = @REGISTRO, TIPO_REGIMEN_IIBB = @TIPO_REGIMEN_IIBB, PORCENTAJE_IIBB_INSCRIPTO = @PORCENTAJE_IIBB_INSCRIPTO, PORCENTAJE_IIBB_OTRO = @PORCENTAJE_IIBB_OTRO, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND REGISTRO = @REGISTRO", trs.Connection, trs)
			cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
			cmd.Parameters.AddWithValue("@ANIO", anio)
			cmd.Parameters.AddWithValue("@MES", mes)
			cmd.Parameters.AddWithValue("@REGISTRO", registro)
			cmd.Parameters.AddWithValue("@TIPO_REGIMEN_IIBB", tipo_regimen_iibb)
			If porcentaje_iibb_inscriptos <> Decimal.MinValue Then
				cmd.Parameters.AddWithValue("@PORCENTAJE_IIBB_INSCRIPTO", porcentaje_iibb_inscriptos)
			Else
				cmd.Parameters.AddWithValue("@PORCENTAJE_IIBB_INSCRIPTO", DBNull.Value)
			End If
			If porcentaje_iibb_otros <> Decimal.MinValue Then
				cmd.Parameters.AddWithValue("@PORCENTAJE_IIBB_OTRO", porcentaje_iibb_otros)
			Else
				cmd.Parameters.AddWithValue("@PORCENTAJE_IIBB_OTRO", DBNull.Value)
			End If
			cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
			cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
			cmd.ExecuteNonQuery()
		End Using
	End Sub

	Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction, ByVal anio As Int16, ByVal mes As Int16, ByVal registro As Integer)
		Using cmd As New SqlClient.SqlCommand("DELETE FROM LI_PERIODOS_ACTIVIDADES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND REGISTRO = @REGISTRO", trs.Connection, trs)
			cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
			cmd.Parameters.AddWithValue("@ANIO", anio)
			cmd.Parameters.AddWithValue("@MES", mes)
			cmd.Parameters.AddWithValue("@REGISTRO", registro)
			cmd.ExecuteNonQuery()
		End Using
	End Sub

	Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction, ByVal anio As Int16, ByVal mes As Int16)
		Using cmd As New SqlClient.SqlCommand("DELETE FROM LI_PERIODOS_ACTIVIDADES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES", trs.Connection, trs)
			cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
			cmd.Parameters.AddWithValue("@ANIO", anio)
			cmd.Parameters.AddWithValue("@MES", mes)
			cmd.ExecuteNonQuery()
		End Using
	End Sub

	Public Shared Function EXISTE(ByVal anio As Int16, ByVal mes As Int16, ByVal registro As Integer) As Boolean
		Dim resultado As Integer = 0
		Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
			cnn.Open()
			Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_PERIODOS_ACTIVIDADES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND REGISTRO = @REGISTRO", cnn)
				cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
				cmd.Parameters.AddWithValue("@ANIO", anio)
				cmd.Parameters.AddWithValue("@MES", mes)
				cmd.Parameters.AddWithValue("@REGISTRO", registro)
				resultado = CInt(cmd.ExecuteScalar)
			End Using
		End Using
		If resultado > 0 Then
			Return True
		Else
			Return False
		End If
	End Function

	Public Shared Function SELECT_PORCENTAJE_INSCRIPTO(ByVal anio As Int16, ByVal mes As Int16, ByVal registro As Integer) As Decimal
		Dim resultado As Decimal
		Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
			cnn.Open()
			Using cmd As New SqlClient.SqlCommand("SELECT PORCENTAJE_IIBB_INSCRIPTO FROM LI_PERIODOS_ACTIVIDADES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND REGISTRO = @REGISTRO", cnn)
				cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
				cmd.Parameters.AddWithValue("@ANIO", anio)
				cmd.Parameters.AddWithValue("@MES", mes)
				cmd.Parameters.AddWithValue("@REGISTRO", registro)
				Dim valor As Object = cmd.ExecuteScalar
				resultado = If(IsDBNull(valor), 0D, CDec(valor))
			End Using
		End Using
		Return resultado
	End Function

	Public Shared Function SELECT_PORCENTAJE_OTROS(ByVal anio As Int16, ByVal mes As Int16, ByVal registro As Integer) As Decimal
		Dim resultado As Decimal
		Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
			cnn.Open()
			Using cmd As New SqlClient.SqlCommand("SELECT PORCENTAJE_IIBB_OTRO FROM LI_PERIODOS_ACTIVIDADES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND REGISTRO = @REGISTRO", cnn)
				cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
				cmd.Parameters.AddWithValue("@ANIO", anio)
				cmd.Parameters.AddWithValue("@MES", mes)
				cmd.Parameters.AddWithValue("@REGISTRO", registro)
				Dim valor As Object = cmd.ExecuteScalar
				resultado = If(IsDBNull(valor), 0D, CDec(valor))
			End Using
		End Using
		Return resultado
	End Function

End Class
