' Creates and fills a lookup table of SMALLINT codes with descriptions, and reads it back. CREATE
' and INICIALIZA work inside the caller's transaction and use its connection, so the table and its
' rows commit or roll back together. EXISTE and SELECT_DESCRIPCION open their own connection from
' CADENA_CONEXION_SQLSERVER, apart from any transaction.
Imports System.Data.SqlClient

Public Class oSJ_TIPOS_FUNCION_DEJOS

    ''' <summary>
    ''' CREATE TABLE raises an error if the table already exists; on success the rows are seeded at
    ''' once through INICIALIZA.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        Dim sql As String = "CREATE TABLE SJ_TIPOS_FUNCION_DEJOS " &
            "(TIPO SMALLINT NOT NULL, " &
            "DESCRIPCION NVARCHAR(40), " &
            "CONSTRAINT PK_SJ_DEJOS_TIPOS_FUNCIONES PRIMARY KEY CLUSTERED (TIPO))"
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        INICIALIZA(trs)
    End Sub

    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As Int16, ByVal descripcion As String)
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("INSERT INTO SJ_TIPOS_FUNCION_DEJOS " &
               "(TIPO, DESCRIPCION) " &
               "VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)

            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Counts the rows with this code and returns True for any count above zero.
    ''' </summary>
    Public Shared Function EXISTE(ByVal tipo As Integer) As Boolean
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TIPOS_FUNCION_DEJOS WHERE TIPO = @TIPO", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@TIPO", tipo)
                Return CInt(cmd.ExecuteScalar) > 0
            End Using
        End Using
    End Function

    Public Shared Function SELECT_DESCRIPCION(ByVal tipo As Int16) As String

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT DESCRIPCION FROM SJ_TIPOS_FUNCION_DEJOS WHERE TIPO = @TIPO", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@TIPO", tipo)
                ' With no matching row, ExecuteScalar returns Nothing and the ToString call raises
                ' an exception; a NULL description comes back as an empty string.
                Return cmd.ExecuteScalar.ToString
            End Using
        End Using

    End Function


    ''' <summary>
    ''' Every row is deleted first because a repeated TIPO would break the primary key; the nine
    ''' seeded codes are 10, 20, 30 and 90 through 95.
    ''' </summary>
    Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("DELETE FROM SJ_TIPOS_FUNCION_DEJOS", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        INSERT(trs, 10, "DOCENTE PRIMARIO")
        INSERT(trs, 20, "DOCENTE SECUNDARIO")
        INSERT(trs, 30, "DOCENTE TERCIARIO O UNIVERSITARIO")
        INSERT(trs, 90, "PERSONAL SUPERIOR O DE CONDUCION")
        INSERT(trs, 91, "PERSONAL ADMINISTRATIVO")
        INSERT(trs, 92, "PERSONAL TECNICO O DE OFICIO")
        INSERT(trs, 93, "PROFESIONALES")
        INSERT(trs, 94, "PERSONAL DE SERVICIOS")
        INSERT(trs, 95, "PERSONAL CONTRATADO")


    End Sub

End Class
