' Stores and maintains the valid concepts recorded for each LEGAJO within a given year, month and
' liquidation. Every row is scoped to the shared REGISTRO_CUIT value, which no method takes as a
' parameter. CREATE builds the table with a six-column clustered key. EXISTE checks for a key on
' its own connection, outside any caller transaction. INSERT, UPDATE and DELETE run only on the
' caller's transaction, so their changes commit or roll back together with whatever else that
' transaction does. INSERT fills F_ALTA and UPDATE fills F_MODI, each with the client's local
' clock, and both also write USUARIO.
Imports System.Data.SqlClient

Public Class oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO

    ''' <summary>
    ''' Joins on both REGISTRO_CUIT and LEGAJO so that each concept row picks up its LEGAJO row's
    ''' NOMBRE. The text has no WHERE or ORDER BY, so on its own it returns rows for every
    ''' REGISTRO_CUIT, in no fixed order.
    ''' </summary>
    Public Shared SQL_SELECT As String = "SELECT *, SJ_TABLA_LEGAJOS.NOMBRE " &
                                            "FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO " &
                                            "INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.REGISTRO_CUIT " &
                                            "AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.LEGAJO"

    ''' <summary>
    ''' The clustered primary key covers REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO and CODIGO,
    ''' so a given concept code can appear only once per LEGAJO and liquidation, and a repeated
    ''' INSERT of the same six values fails.
    ''' </summary>
    Public Shared Sub CREATE(trs As SqlTransaction)
        Dim sql As String = "CREATE TABLE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO " &
                                "(REGISTRO_CUIT INT NOT NULL, " &
                                "ANIO SMALLINT NOT NULL, " &
                                "MES SMALLINT NOT NULL, " &
                                "LIQUIDACION SMALLINT NOT NULL, " &
                                "LEGAJO BIGINT NOT NULL, " & _
                                " CODIGO INT NOT NULL, " & _
                                " DESCRIPCION NVARCHAR(40), " & _
                                "COMENTARIOS NVARCHAR(255), " & _
                                "F_ALTA DATETIME, " & _
                                "F_MODI DATETIME, " & _
                                "USUARIO NVARCHAR(40), " &
                                    "CONSTRAINT PK_SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO PRIMARY KEY CLUSTERED (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO))"

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' The DDL is bound to the caller's transaction, so in SQL Server the new table is
            ' discarded if that transaction rolls back.
            Using cmd As New SqlCommand(sql, trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Counts rows that match the full primary key. Because of that key the count can only be 0 or
    ''' 1, so a True result means exactly one row.
    ''' </summary>
    Public Shared Function EXISTE(anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64, codigo As Int32) As Boolean
        Dim result As Boolean
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO " &
                                        "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION" &
                                        " AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cn)
                ' REGISTRO_CUIT comes from shared state rather than from an argument, so the
                ' lookup always applies to whichever value is current when the call is made.
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)

                result = CInt(cmd.ExecuteScalar()) > 0
            End Using
        End Using
        Return result
    End Function


    ''' <summary>
    ''' Fills only F_ALTA and leaves F_MODI null; F_MODI is first set by UPDATE. If the six key
    ''' values already exist, the primary key makes ExecuteNonQuery throw, and the caller's
    ''' transaction stays open for the caller to roll back.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction, anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64, codigo As Int32, descripcion As String, comentarios As String)
        Dim sql As String = "INSERT INTO SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, COMENTARIOS, F_ALTA, USUARIO) " &
                                "VALUES (@REGISTRO_CUIT, @ANIO, @MES, @LIQUIDACION, @LEGAJO, @CODIGO, @DESCRIPCION, @COMENTARIOS, @F_ALTA, @USUARIO)"


        Using cmd As New SqlCommand(sql, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cmd.Parameters.AddWithValue("@F_ALTA", DateTime.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Changes only DESCRIPCION, COMENTARIOS, F_MODI and USUARIO, and locates the row by the full
    ''' key. If no row matches, zero rows are affected and no error is raised, because the row count
    ''' from ExecuteNonQuery is discarded.
    ''' </summary>
    Public Shared Sub UPDATE(trs As SqlTransaction, anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64, codigo As Int32, descripcion As String, comentarios As String)
        Using cmd As New SqlCommand("UPDATE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO " &
                                    "SET DESCRIPCION = @DESCRIPCION, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO " &
                                    "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO =  @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION" &
                                        " AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cmd.Parameters.AddWithValue("@F_MODI", DateTime.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Removes at most one row, since the WHERE clause names the whole primary key. A key that is
    ''' not present is ignored without an error.
    ''' </summary>
    Public Shared Sub DELETE(trs As SqlTransaction, anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64, codigo As Int32)
        Using cmd As New SqlCommand("DELETE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO " &
                                    "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION" &
                                        " AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)

            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Class
