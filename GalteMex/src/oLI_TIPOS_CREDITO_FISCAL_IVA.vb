' Creates the LI_TIPOS_CREDITO_FISCAL_IVA lookup table, which maps each
' LI_TiposCreditoFiscalIVAENUM value, stored as a TINYINT primary key, to a description. CREATE
' builds the table and seeds it right away inside the caller's transaction. SELECT_DESCRIPCION
' reads a description on a separate connection.
Imports System.Data.SqlClient

Public Class oLI_TIPOS_CREDITO_FISCAL_IVA

    Public Shared Sub CREATE(trs As SqlTransaction)

        Dim cSql As String
        cSql = "CREATE TABLE LI_TIPOS_CREDITO_FISCAL_IVA " _
                    & "(TIPO TINYINT NOT NULL, " _
                    & "DESCRIPCION NVARCHAR(120), " _
                    & "CONSTRAINT PK_LI_TIPOS_CREDITO_FISCAL_IVA PRIMARY KEY CLUSTERED (TIPO))"
        Using cmSQL = New SqlCommand(cSql, trs.Connection, trs)
            cmSQL.ExecuteNonQuery()
        End Using
        ' Seeding runs in the same transaction as the CREATE TABLE, so if the caller rolls back,
        ' neither the table nor its rows remain.
        INICIALIZA_TIPOS_CONCEPTO_FE(trs)

    End Sub

    ''' <summary>
    ''' Inserts one lookup row. A TIPO that is already present violates the primary key, which is
    ''' why INICIALIZA_TIPOS_CONCEPTO_FE empties the table first.
    ''' </summary>
    Public Shared Sub INSERT_TIPOS_CONCEPTO_FE(trs As SqlTransaction, tipo As LI_TiposCreditoFiscalIVAENUM, descripcion As String)

        Using cmSQL As SqlCommand = New SqlCommand("INSERT INTO LI_TIPOS_CREDITO_FISCAL_IVA (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
            cmSQL.Parameters.AddWithValue("@TIPO", tipo)
            cmSQL.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmSQL.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Reads one row and returns column 0 as text. If the type has no row, Read returns False and
    ''' accessing Item(0) throws InvalidOperationException.
    ''' </summary>
    Public Shared Function SELECT_DESCRIPCION(tipo As LI_TiposCreditoFiscalIVAENUM) As String

        Using cnSQL = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnSQL.Open()
            Using cmSQL = New SqlCommand("SELECT DESCRIPCION FROM LI_TIPOS_CREDITO_FISCAL_IVA WHERE TIPO = @TIPO", cnSQL)
                cmSQL.Parameters.AddWithValue("@TIPO", tipo)
                Dim dr As SqlDataReader = cmSQL.ExecuteReader
                dr.Read()
                Dim s As String = dr.Item(0).ToString
                dr.Close()
                Return s
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Deletes every row and then inserts the six fixed types, so it can be rerun on an existing
    ''' table to reset it. Any other rows present before the call are lost.
    ''' </summary>
    Public Shared Sub INICIALIZA_TIPOS_CONCEPTO_FE(trs As SqlTransaction)

        Using cmSQL As SqlCommand = New SqlCommand("DELETE FROM LI_TIPOS_CREDITO_FISCAL_IVA", trs.Connection, trs)
            cmSQL.ExecuteNonQuery()
        End Using
        INSERT_TIPOS_CONCEPTO_FE(trs, LI_TiposCreditoFiscalIVAENUM.CompraBienesExeptoBienesUso, "COMPRAS DE BIENES EXCEPTO BIENES DE USO")
        INSERT_TIPOS_CONCEPTO_FE(trs, LI_TiposCreditoFiscalIVAENUM.Locaciones, "LOCACIONES")
        INSERT_TIPOS_CONCEPTO_FE(trs, LI_TiposCreditoFiscalIVAENUM.PrestacionServicios, "PRESTACIONES DE SERVICIO")
        INSERT_TIPOS_CONCEPTO_FE(trs, LI_TiposCreditoFiscalIVAENUM.InversionBienesUso, "BIENES DE USO")
        INSERT_TIPOS_CONCEPTO_FE(trs, LI_TiposCreditoFiscalIVAENUM.BienesUsadosCompradoConsumidoresFinales, "BIENES USADOS COMPRADOS A CONSUMIDORES FINALES")
        INSERT_TIPOS_CONCEPTO_FE(trs, LI_TiposCreditoFiscalIVAENUM.OtrosConcetos, "OTROS CONCEPTOS")

    End Sub

End Class
