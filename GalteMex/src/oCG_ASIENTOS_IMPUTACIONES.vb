Imports System.Data.SqlClient

''' <summary>
''' Lines of a journal entry: one account (REGISTRO_CUENTA of CG_TABLA_CUENTAS) with its debit or
''' credit amount, keyed by tax ID, fiscal year, entry REGISTRO and RENGLON. Written and removed
''' together with the header by oCG_ASIENTOS.
''' </summary>
Public Class oCG_ASIENTOS_IMPUTACIONES

    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        Dim sSQL As String = "CREATE TABLE CG_ASIENTOS_IMPUTACIONES (REGISTRO_CUIT INT NOT NULL, EJERCICIO SMALLINT NOT NULL, REGISTRO INT NOT NULL, RENGLON SMALLINT NOT NULL, REGISTRO_CUENTA INT, IMPORTE_DEBE MONEY, IMPORTE_HABER MONEY, DESCRIPCION NVARCHAR(255), CONSTRAINT PK_CG_ASIENTOS_IMPUTACIONES PRIMARY KEY CLUSTERED (REGISTRO_CUIT, EJERCICIO, REGISTRO, RENGLON))"
        Using sqlCommand As New SqlCommand(sSQL, trs.Connection, trs)
            sqlCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Writes every line of the dataset under the entry registro. A repeated RENGLON breaks the
    ''' key and the exception goes to the caller, who owns the rollback.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlTransaction, ByVal registro As Integer, ByVal dsCG_ASIENTOS As DataSetCG_ASIENTOS)
        For Each rowIMPUTACION As DataSetCG_ASIENTOS.CG_ASIENTOS_IMPUTACIONESRow In dsCG_ASIENTOS.CG_ASIENTOS_IMPUTACIONES
            Using sqlCommand As New SqlCommand("INSERT INTO CG_ASIENTOS_IMPUTACIONES (REGISTRO_CUIT, EJERCICIO, REGISTRO, RENGLON, REGISTRO_CUENTA, IMPORTE_DEBE, IMPORTE_HABER, DESCRIPCION) VALUES (@REGISTRO_CUIT, @EJERCICIO, @REGISTRO, @RENGLON, @REGISTRO_CUENTA, @IMPORTE_DEBE, @IMPORTE_HABER, @DESCRIPCION)", trs.Connection, trs)
                sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                sqlCommand.Parameters.AddWithValue("@REGISTRO", registro)
                sqlCommand.Parameters.AddWithValue("@RENGLON", rowIMPUTACION.RENGLON)
                sqlCommand.Parameters.AddWithValue("@REGISTRO_CUENTA", rowIMPUTACION.REGISTRO_CUENTA)
                sqlCommand.Parameters.AddWithValue("@IMPORTE_DEBE", rowIMPUTACION.IMPORTE_DEBE)
                sqlCommand.Parameters.AddWithValue("@IMPORTE_HABER", rowIMPUTACION.IMPORTE_HABER)
                sqlCommand.Parameters.AddWithValue("@DESCRIPCION", rowIMPUTACION.DESCRIPCION)
                sqlCommand.ExecuteNonQuery()
            End Using
        Next
    End Sub

    Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal registro As Integer)
        Using sqlCommand As New SqlCommand("DELETE FROM CG_ASIENTOS_IMPUTACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", trs.Connection, trs)
            sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            sqlCommand.Parameters.AddWithValue("@REGISTRO", registro)
            sqlCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' True when the account, or any account below it (REGISTRO_CUENTA_SUPERIOR, at any depth),
    ''' has a line in an entry of the current tax ID and fiscal year.
    ''' </summary>
    Public Shared Function CUENTA_IMPUTADA(ByVal registro_cuenta As Integer) As Boolean
        Dim subcuentas As New List(Of Integer)
        Using sqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlConnection.Open()
            Using sqlCommand As New SqlCommand("SELECT COUNT(*) FROM CG_ASIENTOS_IMPUTACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO_CUENTA = @REGISTRO_CUENTA", sqlConnection)
                sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                sqlCommand.Parameters.AddWithValue("@REGISTRO_CUENTA", registro_cuenta)
                If CInt(sqlCommand.ExecuteScalar()) > 0 Then Return True
            End Using
            Using sqlCommand As New SqlCommand("SELECT REGISTRO FROM CG_TABLA_CUENTAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO_CUENTA_SUPERIOR = @REGISTRO_CUENTA", sqlConnection)
                sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                sqlCommand.Parameters.AddWithValue("@REGISTRO_CUENTA", registro_cuenta)
                Using sqlReader As SqlDataReader = sqlCommand.ExecuteReader()
                    While sqlReader.Read()
                        subcuentas.Add(CInt(sqlReader(0)))
                    End While
                End Using
            End Using
        End Using
        For Each subcuenta As Integer In subcuentas
            If subcuenta <> registro_cuenta AndAlso CUENTA_IMPUTADA(subcuenta) Then Return True
        Next
        Return False
    End Function

End Class
