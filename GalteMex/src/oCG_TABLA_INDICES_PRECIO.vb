''' <summary>
''' Stores one price index value (IPC) per year and month in CG_TABLA_INDICES_PRECIO, with shared
''' routines to create the table, change rows and read them back. CREATE, INSERT, UPDATE and DELETE
''' run on the caller's SqlTransaction and its connection, so several changes commit or roll back
''' together. SELECT_IPC and EXISTE open their own connection from CADENA_CONEXION_SQLSERVER. ANIO
''' and MES form the primary key, so EXISTE is the check for choosing INSERT or UPDATE. The SQL
''' field and SQL_COEF_IPC only return query text, which the caller runs.
''' </summary>
Public Class oCG_TABLA_INDICES_PRECIO

#Region "Declaraciones"
    ''' <summary>
    ''' PERIODO is a two-digit month, a slash and the year. For MES 3, '00' + '3' gives '003' and
    ''' RIGHT keeps '03'. For MES 11, '0011' keeps '11'.
    ''' </summary>
    Public Shared SQL As String = "SELECT RIGHT('00' + LTRIM(STR(MES)), 2) + '/' + LTRIM(STR(ANIO)) AS PERIODO, * FROM CG_TABLA_INDICES_PRECIO"
#End Region

#Region "Rutinas"
    Public Shared Sub CREATE(trs As System.Data.SqlClient.SqlTransaction)

        Dim SQL As String
        SQL = "CREATE TABLE CG_TABLA_INDICES_PRECIO (ANIO SMALLINT NOT NULL, MES SMALLINT NOT NULL, IPC REAL, CONSTRAINT PK_CG_TABLA_INDICES_PRECIO PRIMARY KEY CLUSTERED (ANIO, MES))"
        Using CMD As New SqlClient.SqlCommand(SQL, trs.Connection, trs)
            CMD.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' A second row for the same ANIO and MES breaks the primary key, and the insert throws.
    ''' </summary>
    Public Shared Sub INSERT(trs As System.Data.SqlClient.SqlTransaction, anio As Int16, mes As Int16, ipc As Decimal)

        Using CMD As New SqlClient.SqlCommand("INSERT INTO CG_TABLA_INDICES_PRECIO (ANIO, MES, IPC) " & _
                                              "VALUES (@ANIO, @MES, @IPC)", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@ANIO", anio)
            CMD.Parameters.AddWithValue("@MES", mes)
            CMD.Parameters.AddWithValue("@IPC", ipc)
            CMD.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' When no row matches ANIO and MES, nothing changes and no error is raised.
    ''' </summary>
    Public Shared Sub UPDATE(trs As System.Data.SqlClient.SqlTransaction, anio As Int16, mes As Int16, ipc As Decimal)

        Using CMD As New SqlClient.SqlCommand("UPDATE CG_TABLA_INDICES_PRECIO SET IPC = @IPC " & _
                                              "WHERE ANIO = @ANIO AND MES = @MES", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@ANIO", anio)
            CMD.Parameters.AddWithValue("@MES", mes)
            CMD.Parameters.AddWithValue("@IPC", ipc)
            CMD.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Sub DELETE(trs As System.Data.SqlClient.SqlTransaction, anio As Int16, mes As Int16)

        Using CMD As New SqlClient.SqlCommand("DELETE CG_TABLA_INDICES_PRECIO " & _
                                              "WHERE ANIO = @ANIO AND MES = @MES", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@ANIO", anio)
            CMD.Parameters.AddWithValue("@MES", mes)
            CMD.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Function SELECT_IPC(anio As Int16, mes As Int16) As Decimal

        Using oCONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oCONEXION.Open()

            Using CMD As New SqlClient.SqlCommand("SELECT IPC FROM CG_TABLA_INDICES_PRECIO " & _
                                                  "WHERE ANIO = @ANIO AND MES = @MES", oCONEXION)

                CMD.Parameters.AddWithValue("@ANIO", anio)
                CMD.Parameters.AddWithValue("@MES", mes)
                ' With no matching row, ExecuteScalar returns Nothing and CDec turns it into 0. A
                ' missing month therefore reads the same as an index of zero.
                Return CDec(CMD.ExecuteScalar)
            End Using
        End Using
    End Function

    Public Shared Function SQL_COEF_IPC() As String
        Dim SQL As String = "SELECT *, " & _
                        "RIGHT('00' + LTRIM(STR(MES)), 2) + '/' + LTRIM(STR(ANIO)) AS PERIODO, " & _
                        "CASE WHEN " & _
                        "(SELECT ISNULL(IPC, 0) FROM CG_TABLA_INDICES_PRECIO WHERE ANIO = @ANIO_BASE AND MES = @MES_BASE) <> 0 " & _
                        "THEN " & _
                        "(SELECT ISNULL(IPC, 0) FROM CG_TABLA_INDICES_PRECIO WHERE ANIO = @ANIO_BASE AND MES = @MES_BASE) / IPC " & _
                        "ELSE -1 END AS COEF_IPC " & _
                        "FROM CG_TABLA_INDICES_PRECIO"
        Return SQL
    End Function

    Public Shared Function EXISTE(anio As Int16, mes As Int16) As Boolean

        Using oCONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oCONEXION.Open()
            Using oCMD As New SqlClient.SqlCommand("SELECT COUNT(*) FROM CG_TABLA_INDICES_PRECIO " & _
                                                  "WHERE ANIO = @ANIO AND MES = @MES", oCONEXION)
                oCMD.Parameters.AddWithValue("@ANIO", anio)
                oCMD.Parameters.AddWithValue("@MES", mes)
                If CInt(oCMD.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function
#End Region

End Class
