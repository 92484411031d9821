' Creates a two-row lookup table keyed by enum value and fills it on the caller's transaction.
' Existing rows are deleted first, so running INICIALIZA again leaves exactly the two rows.
Imports System.Data.SqlClient

Public Class oSJ_TIPOS_SEXO

    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' DESCRIPCION holds at most 15 characters; the longest seeded text, MASCULINO, uses nine.
        Dim sql As String = "CREATE TABLE SJ_TIPOS_SEXO " &
            "(TIPO TINYINT NOT NULL, " &
            "DESCRIPCION NVARCHAR(15), " &
            "CONSTRAINT PK_SJ_TIPOS_SEXO PRIMARY KEY CLUSTERED (TIPO))"
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        INICIALIZA(trs)
    End Sub

    ''' <summary>
    ''' Enum values are written into a TINYINT column, so they must lie within 0 to 255.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As mSJ_TIPOS.SJ_TiposSexoENUN, ByVal descripcion As String)
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("INSERT INTO SJ_TIPOS_SEXO " &
               "(TIPO, DESCRIPCION) " &
               "VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)

            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)

            cmd.ExecuteNonQuery()
        End Using
    End Sub


    Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("DELETE FROM SJ_TIPOS_SEXO", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        INSERT(trs, mSJ_TIPOS.SJ_TiposSexoENUN.Masculino, "MASCULINO")
        INSERT(trs, mSJ_TIPOS.SJ_TiposSexoENUN.Femenino, "FEMENINO")

    End Sub

End Class
