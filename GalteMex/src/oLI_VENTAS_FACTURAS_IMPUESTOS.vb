' Defines and fills LI_VENTAS_FACTURAS_IMPUESTOS, which holds tax lines keyed by REGISTRO_CUIT,
' the REGISTRO of the record they belong to and a line number RENGLON. Both methods run on the
' caller's SqlTransaction. The current REGISTRO_CUIT is added to every row rather than passed in,
' so lines are always stored under the active CUIT.
Imports System.Data.SqlClient

Public Class oLI_VENTAS_FACTURAS_IMPUESTOS

    ''' <summary>
    ''' RENGLON is declared without NOT NULL, but SQL Server makes it non-nullable because it is
    ''' part of the primary key. No foreign keys are created here, so REGISTRO is not checked
    ''' against any other table.
    ''' </summary>
    Public Shared Sub CREATE(trs As SqlTransaction)

        Dim cSql As String
        cSql = "CREATE TABLE LI_VENTAS_FACTURAS_IMPUESTOS " _
                    & "(REGISTRO_CUIT INTEGER NOT NULL, " _
                    & "REGISTRO INTEGER NOT NULL, " _
                    & "RENGLON SMALLINT, " _
                    & "TIPO TINYINT, " _
                    & "DESCRIPCION NVARCHAR(50), " _
                    & "TIPO_JURISDICCION_IIBB SMALLINT, " _
                    & "JURISDICCION_MUNICIPAL NVARCHAR(40), " _
                    & "BASE_IMPONIBLE MONEY, " _
                    & "ALICUOTA REAL, " _
                    & "IMPORTE MONEY, " _
                    & "CONSTRAINT PK_LI_VENTAS_FACTURAS_IMPUESTOS PRIMARY KEY CLUSTERED (REGISTRO_CUIT, REGISTRO, RENGLON))"
        Using cmSQL = New SqlCommand(cSql, trs.Connection, trs)
            cmSQL.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Writes a single line exactly as given: IMPORTE is stored as passed and is not derived here
    ''' from BASE_IMPONIBLE and ALICUOTA. A RENGLON already used for the same CUIT and REGISTRO
    ''' violates the primary key and throws, leaving the caller to roll back.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction, registro As Integer, renglon As Short, tipo As LI_TiposImpuestosENUM, descripcion As String, tipo_jurisdiccion_iibb As Object, jurisdiccion_municipal As String, base_imponible As Decimal, alicuota As Single, importe As Decimal)

        Dim cSql As String
        ' The multi-line literal keeps its line breaks and indentation inside the SQL text, and
        ' SQL Server treats them as whitespace.
        cSql = "INSERT INTO 
                           LI_VENTAS_FACTURAS_IMPUESTOS (
                           REGISTRO_CUIT, 
                           REGISTRO, 
                           RENGLON, 
                           TIPO, 
                           DESCRIPCION, 
                           TIPO_JURISDICCION_IIBB, 
                           JURISDICCION_MUNICIPAL, 
                           BASE_IMPONIBLE, 
                           ALICUOTA, 
                           IMPORTE) 
                           VALUES (
                           @REGISTRO_CUIT, 
                           @REGISTRO, 
                           @RENGLON, 
                           @TIPO, 
                           @DESCRIPCION, 
                           @TIPO_JURISDICCION_IIBB, 
                           @JURISDICCION_MUNICIPAL, 
                           @BASE_IMPONIBLE, 
                           @ALICUOTA, 
                           @IMPORTE
                           )"
        Using cmSQL = New SqlCommand(cSql, trs.Connection, trs)
            cmSQL.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmSQL.Parameters.AddWithValue("@REGISTRO", registro)
            cmSQL.Parameters.AddWithValue("@RENGLON", renglon)
            cmSQL.Parameters.AddWithValue("@TIPO", tipo)
            cmSQL.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            ' tipo_jurisdiccion_iibb is typed Object so a caller can pass DBNull.Value to store
            ' NULL. A parameter whose value is Nothing is treated as not supplied, and SqlClient
            ' rejects the command.
            cmSQL.Parameters.AddWithValue("@TIPO_JURISDICCION_IIBB", tipo_jurisdiccion_iibb)
            cmSQL.Parameters.AddWithValue("@JURISDICCION_MUNICIPAL", jurisdiccion_municipal)
            cmSQL.Parameters.AddWithValue("@BASE_IMPONIBLE", base_imponible)
            ' Single maps to the REAL column and the Decimal amounts map to MONEY, which keeps
            ' four decimal places, so amounts with more decimals are rounded when stored.
            cmSQL.Parameters.AddWithValue("@ALICUOTA", alicuota)
            cmSQL.Parameters.AddWithValue("@IMPORTE", importe)
            cmSQL.ExecuteNonQuery()
        End Using

    End Sub

End Class
