''' <summary>
''' Creates SJ_TIPOS_SICOSS_FORMA_PAGO and fills it with three values of SJ_TiposSicossFormaPagoENUM
''' on the caller's transaction. CREATE calls INICIALIZA once the table exists. SELECT_DESCRIPCION
''' maps an enum value back to its stored text over a separate connection.
''' </summary>
Public Class oSJ_TIPOS_SICOSS_FORMA_PAGO

#Region "Rutinas"
    Public Shared Sub CREATE(trs As System.Data.SqlClient.SqlTransaction)

        Dim SQL As String
        SQL = "CREATE TABLE SJ_TIPOS_SICOSS_FORMA_PAGO (TIPO TINYINT NOT NULL, DESCRIPCION NVARCHAR(50), CONSTRAINT PK_SJ_TIPOS_SICOSS_FORMA_PAGO PRIMARY KEY CLUSTERED (TIPO))"
        Using CMD As New SqlClient.SqlCommand(SQL, trs.Connection, trs)
            CMD.ExecuteNonQuery()
        End Using

        INICIALIZA(trs)

    End Sub

    Public Shared Sub INSERT(trs As System.Data.SqlClient.SqlTransaction, tipo As mSJ_TIPOS.SJ_TiposSicossFormaPagoENUM, descripcion As String)

        Using CMD As New SqlClient.SqlCommand("INSERT INTO SJ_TIPOS_SICOSS_FORMA_PAGO (TIPO, DESCRIPCION) " & _
                                              "VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
            ' TIPO is TINYINT, so an enum value outside 0 to 255 cannot be stored.
            CMD.Parameters.AddWithValue("@TIPO", tipo)
            CMD.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            CMD.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Function SELECT_DESCRIPCION(tipo As mSJ_TIPOS.SJ_TiposSicossFormaPagoENUM) As String
        Using oCONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oCONEXION.Open()
            Using oCMD As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM SJ_TIPOS_SICOSS_FORMA_PAGO " & _
                                                   "WHERE TIPO = @TIPO", oCONEXION)

                oCMD.Parameters.AddWithValue("@TIPO", tipo)

                ' The enum value must have a row: with none, ExecuteScalar returns Nothing and
                ' ToString on it throws. A NULL DESCRIPCION becomes an empty string.
                Return oCMD.ExecuteScalar.ToString
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Emptying the table first lets this rerun without duplicate TIPO errors. Afterwards it holds
    ''' just Efectivo, Cheque and Acreditacion.
    ''' </summary>
    Public Shared Sub INICIALIZA(trs As System.Data.SqlClient.SqlTransaction)

        Using CMD As New SqlClient.SqlCommand("DELETE FROM SJ_TIPOS_SICOSS_FORMA_PAGO", trs.Connection, trs)
            CMD.ExecuteNonQuery()
        End Using

        INSERT(trs, mSJ_TIPOS.SJ_TiposSicossFormaPagoENUM.Efectivo, "EFECTIVO")
        INSERT(trs, mSJ_TIPOS.SJ_TiposSicossFormaPagoENUM.Cheque, "CHEQUE")
        INSERT(trs, mSJ_TIPOS.SJ_TiposSicossFormaPagoENUM.Acreditacion, "ACREDITACION")
    End Sub
#End Region

End Class
