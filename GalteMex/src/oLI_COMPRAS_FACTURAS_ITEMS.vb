''' <summary>
''' Stores the line items of a purchase invoice in LI_COMPRAS_FACTURAS_ITEMS and reads single
''' columns of one item back. CREATE and INSERT run on the caller's transaction and its connection,
''' so the table and its rows commit or roll back with the caller's other work. The lookups instead
''' open their own connection from CADENA_CONEXION_SQLSERVER and run outside that transaction. Every
''' statement keys rows by the shared REGISTRO_CUIT value plus a registro number and a renglon, so
''' REGISTRO_CUIT must be set before any call. The SELECT_ITEMS_ lookups use the same key but read
''' the sales items table, LI_VENTAS_FACTURAS_ITEMS.
''' </summary>
Public Class oLI_COMPRAS_FACTURAS_ITEMS

    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
		' The clustered primary key spans REGISTRO_CUIT, REGISTRO and RENGLON, so two items of one
		' invoice with the same RENGLON make the second INSERT fail.
		Dim sql As String = "CREATE TABLE LI_COMPRAS_FACTURAS_ITEMS (REGISTRO_CUIT INTEGER NOT NULL, REGISTRO INTEGER NOT NULL, RENGLON SMALLINT, CODIGO NVARCHAR(12), DESCRIPCION NVARCHAR(255), TIPO_PORCENTAJE_IVA TINYINT, PORCENTAJE_IVA REAL, IMPORTE_GRAVADO MONEY, IMPORTE_EXENTO MONEY, IMPORTE_NO_GRAVADO MONEY, IMPORTE_IVA MONEY, IMPORTE_IVA_COMPUTABLE MONEY, IMPORTE_TOTAL MONEY, TIPO_CREDITO_FISCAL_IVA TINYINT, CONSTRAINT PK_LI_COMPRAS_FACTURAS_ITEMS PRIMARY KEY CLUSTERED (REGISTRO_CUIT, REGISTRO, RENGLON))"
        Using cmd As New SqlClient.SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Every row in the COMPRAS_FACTURAS_ITEMS table of the dataset is written under the one
    ''' registro passed in. The items' own registro values are ignored.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal registro As Integer, ByVal dsCOMPRAS_FACTURAS As DataSetLI_COMPRAS_FACTURAS)
        For Each rowITEMS As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMSRow In dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS
			Using cmd As New SqlClient.SqlCommand("INSERT INTO LI_COMPRAS_FACTURAS_ITEMS (REGISTRO_CUIT, REGISTRO, RENGLON, CODIGO, DESCRIPCION, TIPO_PORCENTAJE_IVA, PORCENTAJE_IVA, IMPORTE_GRAVADO, IMPORTE_EXENTO, IMPORTE_NO_GRAVADO, IMPORTE_IVA, IMPORTE_IVA_COMPUTABLE, IMPORTE_TOTAL, TIPO_CREDITO_FISCAL_IVA) VALUES (@REGISTRO_CUIT, @REGISTRO, @RENGLON, @CODIGO, @DESCRIPCION, @TIPO_PORCENTAJE_IVA, @PORCENTAJE_IVA, @IMPORTE_GRAVADO, @IMPORTE_EXENTO, @IMPORTE_NO_GRAVADO, @IMPORTE_IVA, @IMPORTE_IVA_COMPUTABLE, @IMPORTE_TOTAL, @TIPO_CREDITO_FISCAL_IVA)", trs.Connection, trs)
				' REGISTRO_CUIT comes from shared state, not from the row, so all items land under
				' whatever value is current when this runs.
				cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
				cmd.Parameters.AddWithValue("@REGISTRO", registro)
				cmd.Parameters.AddWithValue("@RENGLON", rowITEMS.RENGLON)
				' An empty code is stored as NULL. CODIGO later reads a NULL back through
				' DBNull.ToString as an empty string, so an empty code makes the round trip
				' unchanged.
				If rowITEMS.CODIGO <> "" Then
					cmd.Parameters.AddWithValue("@CODIGO", rowITEMS.CODIGO)
				Else
					cmd.Parameters.AddWithValue("@CODIGO", DBNull.Value)
				End If
				cmd.Parameters.AddWithValue("@DESCRIPCION", rowITEMS.DESCRIPCION)
				cmd.Parameters.AddWithValue("@TIPO_PORCENTAJE_IVA", rowITEMS.TIPO_PORCENTAJE_IVA)
				cmd.Parameters.AddWithValue("@PORCENTAJE_IVA", rowITEMS.PORCENTAJE_IVA)
                cmd.Parameters.AddWithValue("@IMPORTE_GRAVADO", rowITEMS.IMPORTE_GRAVADO)
                cmd.Parameters.AddWithValue("@IMPORTE_EXENTO", rowITEMS.IMPORTE_EXENTO)
                cmd.Parameters.AddWithValue("@IMPORTE_NO_GRAVADO", rowITEMS.IMPORTE_NO_GRAVADO)
				cmd.Parameters.AddWithValue("@IMPORTE_IVA", rowITEMS.IMPORTE_IVA)
				cmd.Parameters.AddWithValue("@IMPORTE_IVA_COMPUTABLE", rowITEMS.IMPORTE_IVA_COMPUTABLE)
				cmd.Parameters.AddWithValue("@IMPORTE_TOTAL", rowITEMS.IMPORTE_TOTAL)
				cmd.Parameters.AddWithValue("@TIPO_CREDITO_FISCAL_IVA", rowITEMS.TIPO_CREDITO_FISCAL_IVA)
				' Each item is its own statement on the transaction. If an item fails, the
				' exception leaves the earlier inserts pending, and the caller decides whether to
				' roll them back.
				cmd.ExecuteNonQuery()
				cmd.Parameters.Clear()
			End Using
		Next
	End Sub

	Public Shared Function CODIGO(ByVal registro As Integer, ByVal renglon As Int16) As String
		Dim resultado As String
		Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
			cnn.Open()
			Using cmd As New SqlClient.SqlCommand("SELECT CODIGO FROM LI_COMPRAS_FACTURAS_ITEMS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO AND RENGLON = @RENGLON", cnn)
				cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
				cmd.Parameters.AddWithValue("@REGISTRO", registro)
				cmd.Parameters.AddWithValue("@RENGLON", renglon)
				' ExecuteScalar returns the first column of the first matching row. Because the
				' key is unique, at most one row can match.
				resultado = cmd.ExecuteScalar.ToString
			End Using
		End Using
		Return resultado
	End Function

	''' <summary>
	''' Works like CODIGO but returns the DESCRIPCION column of the same purchase item.
	''' </summary>
	Public Shared Function DESCRIPCION(ByVal registro As Integer, ByVal renglon As Int16) As String
		Dim resultado As String
		Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
			cnn.Open()
			Using cmd As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM LI_COMPRAS_FACTURAS_ITEMS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO AND RENGLON = @RENGLON", cnn)
				cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
				cmd.Parameters.AddWithValue("@REGISTRO", registro)
				cmd.Parameters.AddWithValue("@RENGLON", renglon)
				resultado = cmd.ExecuteScalar.ToString
			End Using
		End Using
		Return resultado
	End Function

	Public Shared Function SELECT_ITEMS_DESCRIPCION(ByVal registro As Integer, ByVal renglon As Int16) As String
		Dim resultado As String
		Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
			cnn.Open()
			' Reads from the sales items table, not the purchase one, using the same three-part
			' key and the same shared REGISTRO_CUIT.
			Using cmd As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM LI_VENTAS_FACTURAS_ITEMS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO AND RENGLON = @RENGLON", cnn)
				cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
				cmd.Parameters.AddWithValue("@REGISTRO", registro)
				cmd.Parameters.AddWithValue("@RENGLON", renglon)
				resultado = cmd.ExecuteScalar.ToString
			End Using
		End Using
		Return resultado
	End Function

	''' <summary>
	''' Returns the CODIGO of a sales item. Unlike INSERT above, nothing here maps NULL, so the
	''' result is whatever ToString gives for the stored value.
	''' </summary>
	Public Shared Function SELECT_ITEMS_CODIGO(ByVal registro As Integer, ByVal renglon As Int16) As String
		Dim resultado As String
		Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
			cnn.Open()
			Using cmd As New SqlClient.SqlCommand("SELECT CODIGO FROM LI_VENTAS_FACTURAS_ITEMS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO AND RENGLON = @RENGLON", cnn)
				cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
				cmd.Parameters.AddWithValue("@REGISTRO", registro)
				cmd.Parameters.AddWithValue("@RENGLON", renglon)
				resultado = cmd.ExecuteScalar.ToString
			End Using
		End Using
		Return resultado
	End Function

End Class
