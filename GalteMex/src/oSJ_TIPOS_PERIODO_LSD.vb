''' <summary>
''' Creates SJ_TIPOS_PERIODO_LSD and fills it with the three values of
''' SJ_TiposPeriodoLibroSueldosDigitalNUM, on the caller's transaction. CREATE calls INICIALIZA
''' directly, so a new table starts out with its rows. SELECT_DESCRIPCION reads one description
''' through its own connection.
''' </summary>
Public Class oSJ_TIPOS_PERIODO_LSD

#Region "Rutinas"
    Public Shared Sub CREATE(trs As System.Data.SqlClient.SqlTransaction)

        Dim SQL As String
        SQL = "CREATE TABLE SJ_TIPOS_PERIODO_LSD (TIPO TINYINT NOT NULL, DESCRIPCION NVARCHAR(50), CONSTRAINT PK_SJ_TIPOS_PERIODO_LSD PRIMARY KEY CLUSTERED (TIPO))"
        Using CMD As New SqlClient.SqlCommand(SQL, trs.Connection, trs)
            CMD.ExecuteNonQuery()
        End Using

        INICIALIZA(trs)
    End Sub

    Public Shared Sub INSERT(trs As System.Data.SqlClient.SqlTransaction, tipo As mSJ_TIPOS.SJ_TiposPeriodoLibroSueldosDigitalNUM, descripcion As String)

        Using CMD As New SqlClient.SqlCommand("INSERT INTO SJ_TIPOS_PERIODO_LSD (TIPO, DESCRIPCION) " & _
                                              "VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@TIPO", tipo)
            CMD.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            CMD.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Function SELECT_DESCRIPCION(tipo As mSJ_TIPOS.SJ_TiposPeriodoLibroSueldosDigitalNUM) As String
        Using oCONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oCONEXION.Open()
            Using oCMD As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM SJ_TIPOS_PERIODO_LSD " & _
                                                   "WHERE TIPO = @TIPO", oCONEXION)

                oCMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                oCMD.Parameters.AddWithValue("@TIPO", tipo)

                ' The enum value must have a row: with none, ExecuteScalar returns Nothing and
                ' ToString on it throws. A NULL DESCRIPCION comes back as an empty string.
                Return oCMD.ExecuteScalar.ToString
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Clearing the table first makes this repeatable. Afterwards the table holds just Mes,
    ''' Quincena and Semana, each with its upper-case name.
    ''' </summary>
    Public Shared Sub INICIALIZA(trs As System.Data.SqlClient.SqlTransaction)

        Using CMD As New SqlClient.SqlCommand("DELETE FROM SJ_TIPOS_PERIODO_LSD", trs.Connection, trs)
            CMD.ExecuteNonQuery()
        End Using

        INSERT(trs, mSJ_TIPOS.SJ_TiposPeriodoLibroSueldosDigitalNUM.Mes, "MES")
        INSERT(trs, mSJ_TIPOS.SJ_TiposPeriodoLibroSueldosDigitalNUM.Quincena, "QUINCENA")
        INSERT(trs, mSJ_TIPOS.SJ_TiposPeriodoLibroSueldosDigitalNUM.Semana, "SEMANA")
    End Sub
#End Region

End Class
