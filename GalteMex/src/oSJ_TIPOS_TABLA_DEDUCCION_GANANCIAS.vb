' Creates a lookup table of TINYINT codes 1 through 8 with free-text descriptions, and reseeds it
' through INICIALIZA on the caller's transaction. INICIALIZA deletes all rows before inserting, so
' calling it again restores exactly these eight entries.
Imports System.Data.SqlClient

Public Class oSJ_TIPOS_TABLA_DEDUCCION_GANANCIAS

    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        Dim sql As String = "CREATE TABLE SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS " &
            "(TIPO TINYINT NOT NULL, " &
            "DESCRIPCION NVARCHAR(255), " &
            "CONSTRAINT PK_SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS PRIMARY KEY CLUSTERED (TIPO))"
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        INICIALIZA(trs)
    End Sub

    ''' <summary>
    ''' The Byte parameter matches the TINYINT column, so a code outside 0 to 255 cannot even be
    ''' passed in.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As Byte, ByVal descripcion As String)
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("INSERT INTO SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS " &
               "(TIPO, DESCRIPCION) " &
               "VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)

            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)

            cmd.ExecuteNonQuery()
        End Using
    End Sub


    Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("DELETE FROM SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        INSERT(trs, 1, "Tabla sin incremento en deducciones")
        INSERT(trs, 2, "Decreto 1242 y RG 3525 con 20% de incremento aplicado hasta mayo de 2015")
        INSERT(trs, 3, "RG 3770 bruto entre $ 15.000 y $ 18.000")
        INSERT(trs, 4, "RG 3770 bruto superior a $ 18.000 y hasta $21.000")
        INSERT(trs, 5, "RG 3770 bruto superior a $ 21.000 y hasta $22.000")
        INSERT(trs, 6, "RG 3770 bruto superior a $ 22.000 y hasta $23.000")
        INSERT(trs, 7, "RG 3770 bruto superior a $ 23.000 y hasta $24.000")
        INSERT(trs, 8, "RG 3770 bruto superior a $ 24.000 y hasta $25.000")

    End Sub

End Class
