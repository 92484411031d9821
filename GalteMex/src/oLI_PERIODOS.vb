' Reads and writes LI_PERIODOS rows. Each row is keyed by REGISTRO_CUIT, year (ANIO) and month
' (MES), and that key is also the table's clustered primary key. Every query filters on the shared
' REGISTRO_CUIT value, so callers pass only year and month. CREATE, INSERT, UPDATE and DELETE run
' on the caller's SqlTransaction, so they commit or roll back together with the caller's other
' work. EXISTE, UPDATE_BLOQUEAR and the SELECT methods open their own connection from
' CADENA_CONEXION_SQLSERVER and run outside any caller transaction.
Imports System.Data.SqlClient

Public Class oLI_PERIODOS

    ''' <summary>
    ''' The three key columns are NOT NULL and form the clustered primary key, so a second row for
    ''' the same CUIT, year and month is rejected. All other columns may be NULL. Running this on a
    ''' database that already has the table raises a SqlException to the caller.
    ''' </summary>
    Public Shared Sub CREATE(trs As SqlTransaction)

        Dim cSql As String
        cSql = "CREATE TABLE LI_PERIODOS " _
        & "(REGISTRO_CUIT INT NOT NULL, " _
        & "ANIO SMALLINT NOT NULL, " _
        & "MES SMALLINT NOT NULL, " _
        & "TIPO_CONDICION_IVA TINYINT, " _
        & "OBSERVACIONES NVARCHAR(50), " _
        & "NO_CALCULAR_IVA_COMPUTABLE BIT, " _
        & "CERRADO BIT, " _
        & "F_ALTA DATETIME, " _
        & "F_MODI DATETIME, " _
        & "USUARIO NVARCHAR(30), " _
        & "CONSTRAINT PK_LI_PERIODOS PRIMARY KEY CLUSTERED (REGISTRO_CUIT, ANIO, MES))"
        Using cmSQL = New SqlCommand(cSql, trs.Connection, trs)
            cmSQL.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' The filter covers the whole primary key, so COUNT(*) can only be 0 or 1. The result is True
    ''' exactly when the period row is visible to this separate connection.
    ''' </summary>
    Public Shared Function EXISTE(anio As Short, mes As Short) As Boolean

        Using cnSQL As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnSQL.Open()
            Using cmSQL As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM LI_PERIODOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES", cnSQL)
                cmSQL.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmSQL.Parameters.AddWithValue("@ANIO", anio)
                cmSQL.Parameters.AddWithValue("@MES", mes)
                Return CInt(cmSQL.ExecuteScalar) > 0
            End Using

        End Using

    End Function

    ''' <summary>
    ''' Adds one period row for the current REGISTRO_CUIT and stamps F_ALTA with the local clock and
    ''' USUARIO with the shared user value. F_MODI stays NULL until UPDATE runs. A period that
    ''' already exists for the same year and month violates the primary key and throws, so an
    ''' existing period needs UPDATE instead.
    ''' </summary>
    Public Shared Sub INSERT(ByRef trs As SqlTransaction, anio As Short, mes As Short, tipo_condicion_iva As LI_TiposCondicionIVAENUM, no_calcular_iva_computable As Boolean, cerrado As Boolean, observaciones As String)

        Dim cSql As String
        cSql = "INSERT INTO LI_PERIODOS (REGISTRO_CUIT, ANIO, MES, TIPO_CONDICION_IVA, OBSERVACIONES, NO_CALCULAR_IVA_COMPUTABLE, CERRADO, F_ALTA, USUARIO) " _
                & "VALUES (@REGISTRO_CUIT, @ANIO, @MES, @TIPO_CONDICION_IVA, @OBSERVACIONES, @NO_CALCULAR_IVA_COMPUTABLE, @CERRADO, @F_ALTA, @USUARIO)"
        Using cmSQL = New SqlCommand(cSql, trs.Connection, trs)
            cmSQL.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmSQL.Parameters.AddWithValue("@ANIO", anio)
            cmSQL.Parameters.AddWithValue("@MES", mes)
            ' The enum goes to AddWithValue as is, and the TINYINT column stores its numeric
            ' value. SELECT_TIPO_CONDICION_IVA reads that value back through CByte.
            cmSQL.Parameters.AddWithValue("@TIPO_CONDICION_IVA", tipo_condicion_iva)
            cmSQL.Parameters.AddWithValue("@OBSERVACIONES", observaciones)
            cmSQL.Parameters.AddWithValue("@NO_CALCULAR_IVA_COMPUTABLE", no_calcular_iva_computable)
            cmSQL.Parameters.AddWithValue("@CERRADO", cerrado)
            cmSQL.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cmSQL.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmSQL.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Rewrites every non-key column except F_ALTA, stamps F_MODI with the current time and
    ''' replaces USUARIO with the current user. The key columns appear only in the WHERE clause, so
    ''' a missing period updates zero rows and raises no error.
    ''' </summary>
    Public Shared Sub UPDATE(ByRef trs As SqlTransaction, anio As Short, mes As Short, tipo_condicion_iva As LI_TiposCondicionIVAENUM, no_calcular_iva_computable As Boolean, cerrado As Boolean, observaciones As String)

        Dim cSql As String
        cSql = "UPDATE LI_PERIODOS SET " _
                & "TIPO_CONDICION_IVA = @TIPO_CONDICION_IVA, " _
                & "CERRADO = @CERRADO, " _
                & "OBSERVACIONES = @OBSERVACIONES, " _
                & "NO_CALCULAR_IVA_COMPUTABLE = @NO_CALCULAR_IVA_COMPUTABLE, " _
                & "F_MODI = @F_MODI, " _
                & "USUARIO = @USUARIO " _
                & "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES"
        Using cmSQL = New SqlCommand(cSql, trs.Connection, trs)
            cmSQL.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmSQL.Parameters.AddWithValue("@ANIO", anio)
            cmSQL.Parameters.AddWithValue("@MES", mes)
            cmSQL.Parameters.AddWithValue("@TIPO_CONDICION_IVA", tipo_condicion_iva)
            cmSQL.Parameters.AddWithValue("@CERRADO", cerrado)
            cmSQL.Parameters.AddWithValue("@OBSERVACIONES", observaciones)
            cmSQL.Parameters.AddWithValue("@NO_CALCULAR_IVA_COMPUTABLE", no_calcular_iva_computable)
            cmSQL.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmSQL.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmSQL.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' First removes the period row, then removes its rows for the same year and month through
    ''' oLI_PERIODOS_ACTIVIDADES.DELETE on the same transaction. A rollback by the caller restores
    ''' both.
    ''' </summary>
    Public Shared Sub DELETE(trs As SqlTransaction, anio As Short, mes As Short)

        Using cmSQL = New SqlCommand("DELETE FROM LI_PERIODOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES", trs.Connection, trs)
            cmSQL.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmSQL.Parameters.AddWithValue("@ANIO", anio)
            cmSQL.Parameters.AddWithValue("@MES", mes)
            cmSQL.ExecuteNonQuery()
        End Using

        'Delete detallitos
        oLI_PERIODOS_ACTIVIDADES.DELETE(trs, anio, mes)

    End Sub

    ''' <summary>
    ''' Changes only the CERRADO flag, on its own connection with no transaction, so the change
    ''' commits as soon as ExecuteNonQuery returns and cannot roll back with other work. Unlike
    ''' UPDATE, it leaves F_MODI and USUARIO untouched. A missing period is ignored without error.
    ''' </summary>
    Public Shared Sub UPDATE_BLOQUEAR(anio As Short, mes As Short, cerrado As Boolean)

        Using cnSQL As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnSQL.Open()
            Using cmSQL As New SqlCommand _
                ("UPDATE LI_PERIODOS SET CERRADO = @CERRADO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES", cnSQL)
                cmSQL.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmSQL.Parameters.AddWithValue("@ANIO", anio)
                cmSQL.Parameters.AddWithValue("@MES", mes)
                cmSQL.Parameters.AddWithValue("@CERRADO", cerrado)
                cmSQL.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' ExecuteScalar returns Nothing when no period matches, and CBool(Nothing) is False, so a
    ''' missing period reads as not closed. A period whose CERRADO is NULL returns DBNull.Value,
    ''' which CBool cannot convert.
    ''' </summary>
    Public Shared Function SELECT_CERRADO(anio As Short, mes As Short) As Boolean

        Using cnSQL As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnSQL.Open()
            Using cmSQL = New SqlCommand("SELECT CERRADO FROM LI_PERIODOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES", cnSQL)
                cmSQL.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmSQL.Parameters.AddWithValue("@ANIO", anio)
                cmSQL.Parameters.AddWithValue("@MES", mes)
                Return CBool(cmSQL.ExecuteScalar)
            End Using
        End Using

    End Function

    ''' <summary>
    ''' CByte(Nothing) is 0, so a missing period yields the enum value 0. A NULL TIPO_CONDICION_IVA
    ''' comes back as DBNull.Value, and the CByte conversion fails on it.
    ''' </summary>
    Public Shared Function SELECT_TIPO_CONDICION_IVA(anio As Short, mes As Short) As LI_TiposCondicionIVAENUM

        Using cnSQL As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnSQL.Open()
            Using cmSQL = New SqlCommand("SELECT TIPO_CONDICION_IVA FROM LI_PERIODOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES", cnSQL)
                cmSQL.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmSQL.Parameters.AddWithValue("@ANIO", anio)
                cmSQL.Parameters.AddWithValue("@MES", mes)
                Return CType(CByte(cmSQL.ExecuteScalar), LI_TiposCondicionIVAENUM)
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Follows the same lookup pattern as SELECT_CERRADO: a missing period gives False, and a NULL
    ''' NO_CALCULAR_IVA_COMPUTABLE cannot pass through CBool.
    ''' </summary>
    Public Shared Function SELECT_NO_CALCULAR_IVA_COMPUTABLE(anio As Short, mes As Short) As Boolean

        Using cnSQL As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnSQL.Open()
            Using cmSQL = New SqlCommand("SELECT NO_CALCULAR_IVA_COMPUTABLE " _
                                    & "FROM LI_PERIODOS " _
                                    & "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES", cnSQL)
                cmSQL.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmSQL.Parameters.AddWithValue("@ANIO", anio)
                cmSQL.Parameters.AddWithValue("@MES", mes)
                Return CBool(cmSQL.ExecuteScalar)
            End Using
        End Using

    End Function

    ''' <summary>
    ''' The SqlDataAdapter opens and closes its own connection from the connection string during
    ''' Fill. Filtering on the full primary key fills at most one row, and the method returns the
    ''' first row, so the period must exist (EXISTE can tell) before this is called.
    ''' </summary>
    Public Shared Function SELECT_ROW(anio As Short, mes As Short) As DataRow

        Dim dt As New DataTable
        Using db As New SqlDataAdapter("SELECT * " _
                                        & "FROM LI_PERIODOS " _
                                        & "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES", CADENA_CONEXION_SQLSERVER)
            db.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            db.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
            db.SelectCommand.Parameters.AddWithValue("@MES", mes)
            db.Fill(dt)
        End Using
        Return dt(0)

    End Function

End Class
