' Records which employees (LEGAJO) belong to which GRUPO_LEGAJOS group, one row per REGISTRO_CUIT,
' LEGAJO and group. CREATE and INSERT run on a transaction and connection supplied by the caller,
' while EXISTE and SELECT_COUNT open their own connection to read. INSERT, EXISTE and SELECT_COUNT
' all scope their SQL to the REGISTRO_CUIT in scope at call time.
Imports System.Data.SqlClient
Imports GalteMex.Module1

Public Class oSJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        Dim sql As String


        ' The composite primary key makes each (REGISTRO_CUIT, LEGAJO, GRUPO_LEGAJOS) triple
        ' unique, and all three columns are NOT NULL, so a Nothing group name is rejected by the
        ' server.
        sql = "CREATE TABLE SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION" &
              " " &
              "(" &
              "REGISTRO_CUIT INT NOT NULL, " &
              "LEGAJO BIGINT NOT NULL, " &
              "GRUPO_LEGAJOS NVARCHAR(30) NOT NULL, " &
              "CONSTRAINT PK_SJ_TABLA_LEGAJOS_CARGOS_GRUPOS PRIMARY KEY CLUSTERED (REGISTRO_CUIT, LEGAJO, GRUPO_LEGAJOS))"

        Using cmd As New SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Adds one employee to a group within the caller's transaction. Adding the same employee to
    ''' the same group a second time violates the primary key, and SqlClient raises a SqlException.
    ''' EXISTE can detect that case beforehand.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlTransaction, ByVal legajo As Long, ByVal grupo_legajos As String)

        Using cmd As New SqlCommand("INSERT INTO SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION" &
                                    " " &
                                    "(" &
                                    "REGISTRO_CUIT, " &
                                    "LEGAJO, " &
                                    "GRUPO_LEGAJOS" &
                                    ")" &
                                    " " &
                                    "VALUES" &
                                    " " &
                                    "(" &
                                    "@REGISTRO_CUIT, " &
                                    "@LEGAJO, " &
                                    "@GRUPO_LEGAJOS" &
                                    ")", trs.Connection, trs)

            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@GRUPO_LEGAJOS", grupo_legajos)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Returns True when this employee is already in the group for the current REGISTRO_CUIT.
    ''' Because of the primary key, the count can only be 0 or 1.
    ''' </summary>
    Public Shared Function EXISTE(ByVal legajo As Long, ByVal grupo_legajos As String) As Boolean

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()


            Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION" &
                                        " " &
                                        "WHERE REGISTRO_CUIT = @REGISTRO_CUIT" &
                                        " " &
                                        "AND LEGAJO = @LEGAJO" &
                                        " " &
                                        "AND GRUPO_LEGAJOS = @GRUPO_LEGAJOS", cnn)
                Dim nCount As Long

                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@GRUPO_LEGAJOS", grupo_legajos)
                nCount = Convert.ToInt64(cmd.ExecuteScalar)
                If nCount > 0 Then
                    EXISTE = True
                Else
                    EXISTE = False
                End If
            End Using

        End Using

    End Function

    ''' <summary>
    ''' Returns how many employees the group holds for the current REGISTRO_CUIT, or 0 for a group
    ''' with no rows. Because of the primary key, each counted row is a different LEGAJO.
    ''' </summary>
    Public Shared Function SELECT_COUNT(ByVal grupo_legajos As String) As Integer

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND GRUPO_LEGAJOS = @GRUPO_LEGAJOS", cnn)

                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@GRUPO_LEGAJOS", grupo_legajos)
                SELECT_COUNT = CInt(cmd.ExecuteScalar)

            End Using

        End Using

    End Function

End Class
