Imports System.Data.SqlClient

''' <summary>
''' Rate table per scheme, with four REAL rate columns per row.
''' </summary>
Public Class oSJ_TIPOS_PORCENTAJE_DEJOS

    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' Each TIPO is a TINYINT primary key, so there is one row per scheme and keys range from 0
        ' to 255. INICIALIZA fills the four REAL columns with whole-number rates.
        Dim sql As String = "CREATE TABLE SJ_TIPOS_PORCENTAJE_DEJOS " &
            "(TIPO TINYINT, " &
            "DESCRIPCION NVARCHAR(35), " &
            "JU_AP REAL, " &
            "JU_CONT REAL, " &
            "OS_AP REAL, " &
            "OS_CONT REAL, " &
            "CONSTRAINT PK_SJ_TIPOS_PORCENTAJE_DEJOS PRIMARY KEY CLUSTERED (TIPO))"
        ' The command joins the caller's transaction, so the table and its seed rows commit or
        ' roll back together with the rest of that transaction.
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' Seeding right after creation leaves the new table holding the seven schemes instead of
        ' being empty.
        INICIALIZA(trs)
    End Sub

    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction,
                         ByVal tipo As Int16,
                         ByVal descripcion As String,
                         ByVal ju_ap As Decimal,
                         ByVal ju_cont As Decimal,
                         ByVal os_ap As Decimal,
                         ByVal os_cont As Decimal)

        ' The server converts the Decimal arguments to REAL, so a rate such as 19 is stored as a
        ' floating value rather than an exact decimal. A tipo outside 0–255 does not fit TINYINT,
        ' and the insert fails.
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("INSERT INTO SJ_TIPOS_PORCENTAJE_DEJOS " &
               "(TIPO, DESCRIPCION, JU_AP, JU_CONT, OS_AP, OS_CONT) " &
               "VALUES (@TIPO, @DESCRIPCION, @JU_AP, @JU_CONT, @OS_AP, @OS_CONT)", trs.Connection, trs)

            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.Parameters.AddWithValue("@JU_AP", ju_ap)
            cmd.Parameters.AddWithValue("@JU_CONT", ju_cont)
            cmd.Parameters.AddWithValue("@OS_AP", os_ap)
            cmd.Parameters.AddWithValue("@OS_CONT", os_cont)

            cmd.ExecuteNonQuery()
        End Using

    End Sub

    Public Shared Function EXISTE(ByVal tipo As Integer) As Boolean

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' TIPO is the primary key, so the count is only ever 0 or 1. The result is true
            ' exactly when that scheme's row exists.
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TIPOS_PORCENTAJE_DEJOS WHERE TIPO = @TIPO", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@TIPO", tipo)
                Return CInt(cmd.ExecuteScalar) > 0
            End Using
        End Using

    End Function

    ''' <summary>
    ''' No matching row gives Nothing, not an empty string.
    ''' </summary>
    Public Shared Function DESCRIPCION(ByVal tipo As Byte) As String

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cmd As New SqlCommand("SELECT DESCRIPCION FROM SJ_TIPOS_PORCENTAJE_DEJOS WHERE TIPO = @TIPO", cn)
                cmd.Parameters.AddWithValue("@TIPO", tipo)
                ' ExecuteScalar returns the first column of the first row, and with no row it
                ' yields Nothing, which CStr passes through. Assigning to the function name sets
                ' the return value.
                DESCRIPCION = CStr(cmd.ExecuteScalar)
            End Using

            cn.Close()
        End Using

    End Function

    Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
        ' Clearing first lets INICIALIZA run again on a filled table without duplicate-key errors
        ' on TIPO 1 to 7. It also drops any rows added outside this seed.
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("DELETE FROM SJ_TIPOS_PORCENTAJE_DEJOS", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' Rates are written as whole numbers, for example 19 rather than 0.19.
        INSERT(trs, 1, "ADM. PUBLICA LEY 568", 19, 10, 5, 2)
        INSERT(trs, 2, "AGENTES POLICIA LEY 471", 16, 16, 5, 2)
        INSERT(trs, 3, "DOCENTES LEY 174", 16, 21, 5, 2)
        INSERT(trs, 4, "INST PENALES LEY 1989", 18, 16, 5, 2)
        INSERT(trs, 5, "MAG. Y JUECES LEY 598-1140", 16, 18, 5, 2)
        ' At 32 characters this is the longest description, within the 35-character limit.
        INSERT(trs, 6, "INTENDENTES Y DIPUTADOS LEY 2471", 27, 18, 5, 2)
        INSERT(trs, 7, "DOCENTES SPEN LEY 2987", 16, 21, 5, 2)

    End Sub

End Class
