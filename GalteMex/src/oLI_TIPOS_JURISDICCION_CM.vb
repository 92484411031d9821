' Maintains a fixed lookup table from mLI_TIPOS.LI_TiposJurisdiccionCMENUM codes to descriptions.
' CREATE builds it on the caller's transaction and then calls INICIALIZA, which empties it and
' inserts exactly two rows, so INICIALIZA can be rerun to reset it. SELECT_TIPOS_DESCRIPCION reads
' one description on its own connection.
Imports System.Data.SqlClient

Public Class oLI_TIPOS_JURISDICCION_CM

    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        Dim sql As String = "CREATE TABLE LI_TIPOS_JURISDICCION_CM (TIPO TINYINT NOT NULL, " & _
                            "DESCRIPCION NVARCHAR(30), " & _
                            "CONSTRAINT PK_LI_TIPOS_JURISDICCION_CM PRIMARY KEY CLUSTERED (TIPO))"

        Using cmd = New SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        INICIALIZA(trs)
    End Sub

    ''' <summary>
    ''' TIPO is the primary key, so inserting a code already present fails. The enum's numeric value
    ''' must fit TINYINT, that is 0 to 255.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlTransaction, ByVal tipo As mLI_TIPOS.LI_TiposJurisdiccionCMENUM, ByVal descripcion As String)
        Dim sql = "INSERT INTO LI_TIPOS_JURISDICCION_CM (TIPO, DESCRIPCION) " & _
                  "VALUES (@TIPO, @DESCRIPCION)"

        Using cmd = New SqlCommand(sql, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' The enum goes into the SQL text as its number. That code must exist, since with no row
    ''' reading column 0 throws, while a NULL description returns an empty string.
    ''' </summary>
    Public Shared Function SELECT_TIPOS_DESCRIPCION(ByVal tipo As mLI_TIPOS.LI_TiposJurisdiccionCMENUM) As String
        Dim ret As String

        Using cnn = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Dim sql = "SELECT DESCRIPCION FROM LI_TIPOS_JURISDICCION_CM WHERE TIPO = " & tipo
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
    ''' Deleting before inserting keeps reseeding repeatable, and because everything runs on one
    ''' transaction a failure can be rolled back as a whole.
    ''' </summary>
    Public Shared Sub INICIALIZA(ByVal trs As SqlTransaction)
        Using cmd = New SqlCommand("DELETE FROM LI_TIPOS_JURISDICCION_CM", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        INSERT(trs, mLI_TIPOS.LI_TiposJurisdiccionCMENUM.CoeficienteUnificado, "COEFICIENTE UNIFICADO")
        INSERT(trs, mLI_TIPOS.LI_TiposJurisdiccionCMENUM.Otros, "INICIO ACTIVIDAD U OTROS")
    End Sub
End Class
