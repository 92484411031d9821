' Maintains a lookup table from mLI_TIPOS.LI_TiposTratamientoFiscalCMENUM codes to descriptions of
' up to 120 characters. CREATE builds the table on the caller's transaction and seeds it through
' INICIALIZA, which clears it and writes exactly four rows, so calling INICIALIZA again restores
' that set. SELECT_DESCRIPCION fetches one description on its own connection.
Imports System.Data.SqlClient

Public Class oLI_TIPOS_TRATAMIENTO_FISCAL_CM

    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        Dim sql As String = "CREATE TABLE LI_TIPOS_TRATAMIENTO_FISCAL_CM (TIPO TINYINT NOT NULL, " & _
                            "DESCRIPCION NVARCHAR(120), " & _
                            "CONSTRAINT PK_LI_TIPOS_TRATAMIENTO_FISCAL_CM PRIMARY KEY CLUSTERED (TIPO))"

        Using cmd = New SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        INICIALIZA(trs)
    End Sub

    ''' <summary>
    ''' Adds one code/description pair. A repeated TIPO violates the primary key and fails, and the
    ''' code's numeric value has to fit TINYINT.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlTransaction, ByVal tipo As mLI_TIPOS.LI_TiposTratamientoFiscalCMENUM, ByVal descripcion As String)
        Dim sql = "INSERT INTO LI_TIPOS_TRATAMIENTO_FISCAL_CM (TIPO, DESCRIPCION) " & _
                  "VALUES (@TIPO, @DESCRIPCION)"

        Using cmd = New SqlCommand(sql, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' The enum is concatenated into the query as its numeric value. An unknown code leaves no row,
    ''' so reader(0) throws, while a NULL DESCRIPCION comes back as an empty string.
    ''' </summary>
    Public Shared Function SELECT_DESCRIPCION(ByVal tipo As mLI_TIPOS.LI_TiposTratamientoFiscalCMENUM) As String
        Dim ret As String

        Using cnn = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Dim sql = "SELECT DESCRIPCION FROM LI_TIPOS_TRATAMIENTO_FISCAL_CM WHERE TIPO = " & tipo
            Using cmd = New SqlCommand(sql, cnn)
                Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader
                reader.Read()
                ret = reader(0).ToString
                reader.Close()
            End Using
        End Using

        Return ret
    End Function

    ''' <summary>
    ''' Wipes the table and then inserts the four fixed codes in the caller's transaction. Rerunning
    ''' it replaces the rows instead of duplicating them, and a failure between the steps can be
    ''' rolled back together.
    ''' </summary>
    Public Shared Sub INICIALIZA(ByVal trs As SqlTransaction)
        Using cmd = New SqlCommand("DELETE FROM LI_TIPOS_TRATAMIENTO_FISCAL_CM", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        INSERT(trs, mLI_TIPOS.LI_TiposTratamientoFiscalCMENUM.Normal, "NORMAL")
        INSERT(trs, mLI_TIPOS.LI_TiposTratamientoFiscalCMENUM.Exento, "EXENTO/DESGRAVADO")
        INSERT(trs, mLI_TIPOS.LI_TiposTratamientoFiscalCMENUM.Minorista, "MINORISTA")
        INSERT(trs, mLI_TIPOS.LI_TiposTratamientoFiscalCMENUM.Otro, "OTRO TATAMIENTO FISCAL")
    End Sub
End Class
