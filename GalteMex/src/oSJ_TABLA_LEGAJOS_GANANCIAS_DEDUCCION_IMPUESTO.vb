''' <summary>
''' Holds one amount and one comment per LEGAJO and year for the current REGISTRO_CUIT in
''' SJ_TABLA_LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO. CREATE, INSERT and UPDATE run on the caller's
''' transaction. EXISTE, IMPORTE and COMENTARIOS are parameterized read-only properties, each
''' opening its own connection and running its own query on every read. EXISTE is the check for
''' choosing between INSERT and UPDATE. REGISTRO_CUIT always comes from a shared value, never from
''' the arguments.
''' </summary>
Public Class oSJ_TABLA_LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO

#Region "Rutinas"
    Public Shared Sub CREATE(trs As System.Data.SqlClient.SqlTransaction)
        Dim SQL As String
        ' The primary key is REGISTRO_CUIT, LEGAJO and ANIO, so a second row for the same legajo and
        ' year fails under the same REGISTRO_CUIT only.
        SQL = "CREATE TABLE SJ_TABLA_LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO " & _
              "(REGISTRO_CUIT INT NOT NULL, " & _
              "LEGAJO BIGINT NOT NULL, " & _
              "ANIO SMALLINT NOT NULL, " & _
              "IMPORTE MONEY NOT NULL, " & _
              "COMENTARIOS NVARCHAR(80) NOT NULL, " & _
              "CONSTRAINT PK_LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO PRIMARY KEY CLUSTERED (REGISTRO_CUIT ASC, LEGAJO ASC, ANIO ASC))"
        Using CMD As New SqlClient.SqlCommand(SQL, trs.Connection, trs)
            CMD.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' IMPORTE and COMENTARIOS are NOT NULL columns, so both need a value; an empty string is
    ''' accepted for comentarios. COMENTARIOS holds at most 80 characters.
    ''' </summary>
    Public Shared Sub INSERT(trs As System.Data.SqlClient.SqlTransaction, legajo As Int64, anio As Int16, importe As Decimal, comentarios As String)

        Using CMD As New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO (REGISTRO_CUIT, LEGAJO, ANIO, IMPORTE, COMENTARIOS) " & _
                                              "VALUES (@REGISTRO_CUIT, @LEGAJO, @ANIO, @IMPORTE, @COMENTARIOS)", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@LEGAJO", legajo)
            CMD.Parameters.AddWithValue("@ANIO", anio)
            CMD.Parameters.AddWithValue("@IMPORTE", importe)
            CMD.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            CMD.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' IMPORTE and COMENTARIOS are replaced together. A caller changing only one must pass the
    ''' current value of the other, which the IMPORTE and COMENTARIOS properties can supply. With no
    ''' matching row, nothing changes and no error is raised.
    ''' </summary>
    Public Shared Sub UPDATE(trs As System.Data.SqlClient.SqlTransaction, legajo As Int64, anio As Int16, importe As Decimal, comentarios As String)

        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO SET IMPORTE = @IMPORTE, COMENTARIOS = @COMENTARIOS " & _
                                              "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@LEGAJO", legajo)
            CMD.Parameters.AddWithValue("@ANIO", anio)
            CMD.Parameters.AddWithValue("@IMPORTE", importe)
            CMD.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            CMD.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared ReadOnly Property EXISTE(legajo As Int64, anio As Int16) As Boolean
        Get
            Using oCONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

                oCONEXION.Open()

                Using oCMD As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO " & _
                                                       "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO", oCONEXION)
                    oCMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    oCMD.Parameters.AddWithValue("@LEGAJO", legajo)
                    oCMD.Parameters.AddWithValue("@ANIO", anio)
                    ' The three compared columns make up the whole primary key, so the count is 0
                    ' or 1.
                    Return CInt(oCMD.ExecuteScalar) > 0
                End Using
            End Using
        End Get
    End Property

    ''' <summary>
    ''' ejercicio is sent as text, and SQL Server converts it to compare against the SMALLINT ANIO,
    ''' so it must hold a whole number. With no row, ExecuteScalar returns Nothing and CDec turns it
    ''' into 0, the same as a stored amount of zero.
    ''' </summary>
    Public Shared ReadOnly Property IMPORTE(legajo As Int64, ejercicio As String) As Decimal
        Get
            Using oCONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

                oCONEXION.Open()

                Using oCMD As New SqlClient.SqlCommand("SELECT IMPORTE FROM SJ_TABLA_LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO " & _
                                                       "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO", oCONEXION)
                    oCMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    oCMD.Parameters.AddWithValue("@LEGAJO", legajo)
                    oCMD.Parameters.AddWithValue("@ANIO", ejercicio)
                    Return CDec(oCMD.ExecuteScalar)
                End Using
            End Using
        End Get
    End Property

    Public Shared ReadOnly Property COMENTARIOS(legajo As Int64, ejercicio As String) As String
        Get
            Using oCONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

                oCONEXION.Open()

                Using oCMD As New SqlClient.SqlCommand("SELECT COMENTARIOS FROM SJ_TABLA_LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO " & _
                                                       "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO", oCONEXION)
                    oCMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    oCMD.Parameters.AddWithValue("@LEGAJO", legajo)
                    oCMD.Parameters.AddWithValue("@ANIO", ejercicio)
                    ' Unlike IMPORTE, a missing row here leaves ExecuteScalar at Nothing, and
                    ' ToString on it throws. The row has to exist, so check EXISTE first.
                    Return oCMD.ExecuteScalar.ToString
                End Using
            End Using
        End Get
    End Property
#End Region

End Class
