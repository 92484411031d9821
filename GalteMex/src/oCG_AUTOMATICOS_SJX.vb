' Links each accounting year and month of the current REGISTRO_CUIT to the journal entry generated
' for it, in table CG_AUTOMATICOS_SJ. Schema creation, inserts, updates and deletes all run on the
' caller's SqlTransaction, so they commit or roll back together with the surrounding work. EXISTE
' opens its own connection and reads outside any transaction. Company (REGISTRO_CUIT), fiscal year
' (CG_EJERCICIO), user (USUARIO) and the connection string are shared values declared elsewhere,
' not parameters. The SQL property joins each row to CG_ASIENTOS to show the linked entry.
Imports System.Data.SqlClient

Public Class oCG_AUTOMATICOS_SJX

    Public Shared ReadOnly Property SQL() As String
        Get
            ' Builds two text keys from ANIO and MES. STR returns the number right-justified in a
            ' padded field, LTRIM drops the spaces, and RIGHT('00'+...,2) zero-pads the month to
            ' two digits. For ANIO 2030 and MES 7, CLAVE_UNICA is '203007' and PERIODO is
            ' '07/2030'. Because the join is LEFT, rows whose REGISTRO_ASIENTO is NULL or matches
            ' nothing still appear, with the asiento columns NULL.
            Return "SELECT CG_AUTOMATICOS_SJ.*, LTRIM(STR(CG_AUTOMATICOS_SJ.ANIO)) + RIGHT('00' + LTRIM(STR(CG_AUTOMATICOS_SJ.MES)), 2) AS CLAVE_UNICA, RIGHT('00' + LTRIM(STR(CG_AUTOMATICOS_SJ.MES)), 2) + '/' + LTRIM(STR(CG_AUTOMATICOS_SJ.ANIO)) AS PERIODO, CG_ASIENTOS.FECHA AS FECHA_ASIENTO, CG_ASIENTOS.NUMERO AS NUMERO_ASIENTO, CG_ASIENTOS.DESCRIPCION AS DESCRIPCION_ASIENTO FROM CG_AUTOMATICOS_SJ LEFT JOIN CG_ASIENTOS ON CG_ASIENTOS.REGISTRO_CUIT = CG_AUTOMATICOS_SJ.REGISTRO_CUIT AND CG_ASIENTOS.EJERCICIO = CG_AUTOMATICOS_SJ.EJERCICIO AND CG_ASIENTOS.REGISTRO = CG_AUTOMATICOS_SJ.REGISTRO_ASIENTO"
        End Get
    End Property

    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        ' The primary key is (REGISTRO_CUIT, EJERCICIO, ANIO, MES), which allows one row per month
        ' per fiscal year; a second INSERT for the same month fails with a key violation. Running
        ' this when the table already exists throws.
        Dim sSQL As String = "CREATE TABLE CG_AUTOMATICOS_SJ (REGISTRO_CUIT INT NOT NULL, ANIO SMALLINT, MES SMALLINT, REGISTRO_ASIENTO INT, EJERCICIO SMALLINT NOT NULL, DESCRIPCION NVARCHAR(50), F_ALTA DATETIME, F_MODI DATETIME, USUARIO NVARCHAR(30), CONSTRAINT PK_CG_AUTOMATICOS_SJ PRIMARY KEY CLUSTERED (REGISTRO_CUIT, EJERCICIO, ANIO, MES))"
        Using sqlCommand As New SqlCommand(sSQL, trs.Connection, trs)
            sqlCommand.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Sub INSERT(ByVal trs As SqlTransaction, ByVal anio As Int16, ByVal mes As Int16, ByVal ejercicio As Int16, ByVal registro_asiento As Integer, ByVal descripcion As String)

        ' Stamps F_ALTA with the local clock and leaves F_MODI NULL. @EJERCICIO is bound from the
        ' shared CG_EJERCICIO.
        Dim sSQL As String = "INSERT INTO CG_AUTOMATICOS_SJ (REGISTRO_CUIT, ANIO, MES, EJERCICIO, REGISTRO_ASIENTO, DESCRIPCION, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @ANIO, @MES, @EJERCICIO, @REGISTRO_ASIENTO, @DESCRIPCION, @F_ALTA, @USUARIO)"
        Using sqlCommand As New SqlCommand(sSQL, trs.Connection, trs)
            sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            sqlCommand.Parameters.AddWithValue("@ANIO", anio)
            sqlCommand.Parameters.AddWithValue("@MES", mes)
            sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            sqlCommand.Parameters.AddWithValue("@REGISTRO_ASIENTO", registro_asiento)
            sqlCommand.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            sqlCommand.Parameters.AddWithValue("@F_ALTA", Date.Now)
            sqlCommand.Parameters.AddWithValue("@USUARIO", USUARIO)
            sqlCommand.ExecuteNonQuery()
        End Using

    End Sub

    Public Shared Sub UPDATE(ByVal trs As SqlTransaction, ByVal tipo As mCG_TIPOS.CG_TiposAsientoAutomaticoENUM, anio As Int16, mes As Int16, ByVal ejercicio As Int16, ByVal registro_asiento As Integer, ByVal descripcion As String)

        ' The WHERE clause reuses the parameters of the SET list, so the key columns are rewritten
        ' with their own values. Only REGISTRO_ASIENTO, DESCRIPCION, F_MODI and USUARIO actually
        ' change. If no row matches, nothing is updated and no error is raised.
        Dim sSQL As String = "UPDATE CG_AUTOMATICOS_SJ SET " &
                              "REGISTRO_CUIT = @REGISTRO_CUIT, ANIO = @ANIO, MES = @MES, EJERCICIO = @EJERCICIO, REGISTRO_ASIENTO = @REGISTRO_ASIENTO, DESCRIPCION = @DESCRIPCION, F_MODI = @F_MODI, USUARIO = @USUARIO " &
                              "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND ANIO = @ANIO AND MES = @MES"
        Using sqlCommand As New SqlCommand(sSQL, trs.Connection, trs)
            sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            sqlCommand.Parameters.AddWithValue("@ANIO", anio)
            sqlCommand.Parameters.AddWithValue("@MES", mes)
            sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            sqlCommand.Parameters.AddWithValue("@REGISTRO_ASIENTO", registro_asiento)
            sqlCommand.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            sqlCommand.Parameters.AddWithValue("@F_MODI", Date.Now)
            sqlCommand.Parameters.AddWithValue("@USUARIO", USUARIO)
            sqlCommand.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Filters by company, year and month only, so it removes that month's row from every EJERCICIO
    ''' of the company. The overload below is limited to CG_EJERCICIO.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal anio As Int16, ByVal mes As Int16)
        Dim sSQL As String = "DELETE FROM CG_AUTOMATICOS_SJ WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES"
        Using sqlCommand As New SqlCommand(sSQL, trs.Connection, trs)
            sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            sqlCommand.Parameters.AddWithValue("@ANIO", anio)
            sqlCommand.Parameters.AddWithValue("@MES", mes)
            sqlCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Matches on REGISTRO_ASIENTO, so it removes every month row in the current fiscal year that
    ''' points to that journal entry.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal registro_asiento As Integer)
        Dim sSQL As String = "DELETE FROM CG_AUTOMATICOS_SJ WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO_ASIENTO = @REGISTRO_ASIENTO"
        Using sqlCommand As New SqlCommand(sSQL, trs.Connection, trs)
            sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            sqlCommand.Parameters.AddWithValue("@REGISTRO_ASIENTO", registro_asiento)
            sqlCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Like the first DELETE overload, this counts across all fiscal years of the company. It runs
    ''' on a new connection, outside any caller transaction.
    ''' </summary>
    Public Shared Function EXISTE(ByVal anio As Int16, ByVal mes As Int16) As Boolean
        Dim sSQL As String = "SELECT COUNT(*) FROM CG_AUTOMATICOS_SJ WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES"
        Using sqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlConnection.Open()

            Using sqlCommand As New SqlCommand(sSQL, sqlConnection)

                sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sqlCommand.Parameters.AddWithValue("@ANIO", anio)
                sqlCommand.Parameters.AddWithValue("@MES", mes)

                If CInt(sqlCommand.ExecuteScalar()) > 0 Then
                    Return True
                Else
                    Return False
                End If

            End Using

        End Using
    End Function

    ''' <summary>
    ''' Re-points every row whose REGISTRO_ASIENTO equals registro so that it holds
    ''' registro_asiento. Passing Integer.MinValue writes NULL instead, which unlinks the rows. For
    ''' example, registro 15 with MinValue clears the link from each month that pointed to entry 15.
    ''' </summary>
    Public Shared Sub UPDATE_REGISTRO_ASIENTO(ByVal trs As SqlTransaction, ByVal registro As Integer, ByVal registro_asiento As Integer)
        Dim sSQL As String = "UPDATE CG_AUTOMATICOS_SJ SET REGISTRO_ASIENTO = @REGISTRO_ASIENTO, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO_ASIENTO = @REGISTRO"
        Using sqlCommand As New SqlCommand(sSQL, trs.Connection, trs)
            sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            sqlCommand.Parameters.AddWithValue("@REGISTRO", registro)
            If registro_asiento <> Integer.MinValue Then
                sqlCommand.Parameters.AddWithValue("@REGISTRO_ASIENTO", registro_asiento)
            Else
                sqlCommand.Parameters.AddWithValue("@REGISTRO_ASIENTO", DBNull.Value)
            End If
            sqlCommand.Parameters.AddWithValue("@F_MODI", Date.Now)
            sqlCommand.Parameters.AddWithValue("@USUARIO", USUARIO)
            sqlCommand.ExecuteNonQuery()
        End Using
    End Sub

End Class
