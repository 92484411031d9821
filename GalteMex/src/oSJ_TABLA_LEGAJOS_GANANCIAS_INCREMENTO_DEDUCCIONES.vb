Imports System.Data.SqlClient

''' <summary>
''' Increments of the income-tax personal deductions per employee and period ("yyyy/MM"), which
''' DESP, INDE and the monthly calculation add up. Nothing in the program writes it; a period with
''' no row sums to NULL, which its readers take as no increment.
''' </summary>
Public Class oSJ_TABLA_LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES

    ''' <summary>
    ''' Creates the table on the caller's transaction, with the columns its readers use.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)

        Dim _sql As String = "CREATE TABLE SJ_TABLA_LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES " & _
                             "(" & _
                             "REGISTRO_CUIT INT, " & _
                             "LEGAJO BIGINT NOT NULL, " & _
                             "PERIODO NVARCHAR(7), " & _
                             "ESPECIAL MONEY, " & _
                             "MONTO MONEY, " & _
                             "HIJO MONEY, " & _
                             "CONYUGE MONEY, " & _
                             "FAMILIAR MONEY" & _
                             ")"

        Using cmd_create_table = New SqlCommand(_sql, trs.Connection, trs)
            cmd_create_table.ExecuteNonQuery()
        End Using

    End Sub

End Class
