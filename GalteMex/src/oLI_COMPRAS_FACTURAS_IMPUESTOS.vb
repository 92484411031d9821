''' <summary>
''' Creates the LI_COMPRAS_FACTURAS_IMPUESTOS table and adds rows to it, each row holding a TIPO,
''' DESCRIPCION, jurisdiction fields and an IMPORTE under REGISTRO_CUIT, REGISTRO and RENGLON.
''' CREATE builds the table and INSERT adds one row, both on the caller's transaction connection, so
''' nothing persists until that transaction commits. INSERT does not take REGISTRO_CUIT as a
''' parameter; it reads the REGISTRO_CUIT value in scope.
''' </summary>
Public Class oLI_COMPRAS_FACTURAS_IMPUESTOS

    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' RENGLON has no NOT NULL of its own, but SQL Server requires it because it is in the
        ' clustered primary key. A second row with the same REGISTRO_CUIT, REGISTRO and RENGLON is
        ' rejected.
        Dim sSql As String = "CREATE TABLE LI_COMPRAS_FACTURAS_IMPUESTOS (REGISTRO_CUIT INTEGER NOT NULL, REGISTRO INTEGER NOT NULL, RENGLON SMALLINT, TIPO TINYINT, DESCRIPCION NVARCHAR(50), TIPO_JURISDICCION_IIBB SMALLINT, JURISDICCION_MUNICIPAL NVARCHAR(40), IMPORTE MONEY, CONSTRAINT PK_LI_COMPRAS_FACTURAS_IMPUESTOS PRIMARY KEY CLUSTERED (REGISTRO_CUIT, REGISTRO, RENGLON))"
        Using cmd As New SqlClient.SqlCommand(sSql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using


    End Sub

    ''' <summary>
    ''' tipo_jurisdiccion_iibb is typed Object, so it is passed through unchanged and AddWithValue
    ''' infers its SQL type from whatever the caller supplies.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal registro As Integer, ByVal renglon As Short, ByVal tipo As LI_TiposImpuestosENUM, ByVal descripcion As String, ByVal tipo_jurisdiccion_iibb As Object, ByVal jurisdiccion_municipal As String, ByVal importe As Decimal)
        Dim sSql As String = "INSERT INTO 
                           LI_COMPRAS_FACTURAS_IMPUESTOS (
                           REGISTRO_CUIT, 
                           REGISTRO, 
                           RENGLON, 
                           TIPO, 
                           DESCRIPCION, 
                           TIPO_JURISDICCION_IIBB, 
                           JURISDICCION_MUNICIPAL, 
                           IMPORTE) 
                           VALUES (
                           @REGISTRO_CUIT, 
                           @REGISTRO, 
                           @RENGLON, 
                           @TIPO, 
                           @DESCRIPCION, 
                           @TIPO_JURISDICCION_IIBB, 
                           @JURISDICCION_MUNICIPAL, 
                           @IMPORTE
                           )"
        Using cmd As New SqlClient.SqlCommand(sSql, trs.Connection, trs)
            ' Rows are scoped to the REGISTRO_CUIT in scope, not to a caller argument, so REGISTRO
            ' and RENGLON only need to be unique within that value.
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            cmd.Parameters.AddWithValue("@RENGLON", renglon)
            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.Parameters.AddWithValue("@TIPO_JURISDICCION_IIBB", tipo_jurisdiccion_iibb)
            cmd.Parameters.AddWithValue("@JURISDICCION_MUNICIPAL", jurisdiccion_municipal)
            cmd.Parameters.AddWithValue("@IMPORTE", importe)
            cmd.ExecuteNonQuery()
        End Using


    End Sub


End Class
