''' <summary>
''' Keeps a table keyed by values of SJ_TiposImputacionContableFijosENUM, each with a description
''' and a comment. CREATE builds SJ_TIPO_IMPUTACIONES_CONTABLES_FIJO and then calls INICIALIZA on
''' the same transaction. INICIALIZA empties the table and inserts one row for Neto and one for
''' Contribuciones. SELECT_DESCRIPCION maps an enum value back to its description over its own
''' connection, not a transaction.
''' </summary>
Public Class oSJ_TIPOS_IMPUTACIONES_CONTABLES_FIJO

#Region "Rutinas"
    Public Shared Sub CREATE(trs As System.Data.SqlClient.SqlTransaction)

        Dim SQL As String
        SQL = "CREATE TABLE SJ_TIPO_IMPUTACIONES_CONTABLES_FIJO (TIPO TINYINT NOT NULL, " & _
              "DESCRIPCION NVARCHAR(50), " & _
              "COMENTARIOS NVARCHAR(255), " & _
              "CONSTRAINT PK_SJ_TIPO_IMPUTACIONES_CONTABLES_FIJO PRIMARY KEY (TIPO))"
        Using CMD As New SqlClient.SqlCommand(SQL, trs.Connection, trs)
            CMD.ExecuteNonQuery()
        End Using

        INICIALIZA(trs)
    End Sub

    Public Shared Sub INSERT(trs As System.Data.SqlClient.SqlTransaction, tipo As mSJ_TIPOS.SJ_TiposImputacionContableFijosENUM, descripcion As String, comentarios As String)

        Using CMD As New SqlClient.SqlCommand("INSERT INTO SJ_TIPO_IMPUTACIONES_CONTABLES_FIJO (TIPO, DESCRIPCION, COMENTARIOS) " & _
                                              "VALUES (@TIPO, @DESCRIPCION, @COMENTARIOS)", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@TIPO", tipo)
            CMD.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            CMD.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            CMD.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' TIPO is TINYINT, and CByte sends the enum as a Byte to match it. The result of Read is not
    ''' checked, so the enum value needs a row in the table. When it has one, that row's DESCRIPCION
    ''' is returned, and a NULL becomes an empty string through ToString.
    ''' </summary>
    Public Shared Function SELECT_DESCRIPCION(tipo As mSJ_TIPOS.SJ_TiposImputacionContableFijosENUM) As String

        Using oCONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oCONEXION.Open()
            Using oCMD As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM SJ_TIPO_IMPUTACIONES_CONTABLES_FIJO " & _
                                                   "WHERE TIPO = @TIPO", oCONEXION)
                oCMD.Parameters.AddWithValue("@TIPO", CByte(tipo))
                Dim mDR As SqlClient.SqlDataReader = oCMD.ExecuteReader
                mDR.Read()
                Dim mRes As String = mDR("DESCRIPCION").ToString
                mDR.Close()
                Return mRes
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The DELETE lets this rerun without key clashes. It also removes any rows beyond the two enum
    ''' values inserted below.
    ''' </summary>
    Public Shared Sub INICIALIZA(trs As System.Data.SqlClient.SqlTransaction)

        Using CMD As New SqlClient.SqlCommand("DELETE FROM SJ_TIPO_IMPUTACIONES_CONTABLES_FIJO", trs.Connection, trs)
            CMD.ExecuteNonQuery()
        End Using

        INSERT(trs, mSJ_TIPOS.SJ_TiposImputacionContableFijosENUM.Neto, _
               "NETO A PAGAR", _
               "Importe neto a pagar que se va a acreditar.")

        INSERT(trs, mSJ_TIPOS.SJ_TiposImputacionContableFijosENUM.Contribuciones, _
               "TOTAL DE CONTRIBUCIONES", _
               "Importe total de contribuciones que se va a acreditar.")
    End Sub
#End Region

End Class
