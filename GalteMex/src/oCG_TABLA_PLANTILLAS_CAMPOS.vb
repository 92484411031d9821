' Reads and writes the CG_TABLA_PLANTILLAS_CAMPOS table, where each row is a named field of the
' template given by REGISTRO, with an account code, an imputation type, a starting amount and a
' display order. Every statement except the SQL property filters on, or stamps, the shared
' REGISTRO_CUIT value, so callers work only on rows of the current one. CREATE, INSERT and DELETE
' run on the caller's transaction and its connection, so they commit or roll back with the rest of
' the caller's work. The three lookups open their own connection from CADENA_CONEXION_SQLSERVER
' and run outside any transaction.
Imports System.Data.SqlClient
Imports GalteMex.mCG_TIPOS

Public Class oCG_TABLA_PLANTILLAS_CAMPOS


#Region "MODO DE USO"
    ''' <summary>
    ''' Unlike the other members, this query has no REGISTRO_CUIT filter and returns rows of every
    ''' one.
    ''' </summary>
    Public Shared ReadOnly Property SQL As String
        Get
            Return "SELECT * FROM CG_TABLA_PLANTILLAS_CAMPOS"
        End Get
    End Property
#End Region


    Public Shared Sub CREATE(trs As SqlClient.SqlTransaction)
        ' Primary key columns are NOT NULL in SQL Server even where declared without it, so
        ' REGISTRO and NOMBRE cannot be null. The key allows at most one field per name within a
        ' template and REGISTRO_CUIT. Running this when the table already exists raises an error
        ' inside the transaction.
        Dim SQL As String = "CREATE TABLE CG_TABLA_PLANTILLAS_CAMPOS " &
                            "(REGISTRO_CUIT INT NOT NULL, " &
                            "REGISTRO INT, " &
                            "NOMBRE NVARCHAR(40), " &
                            "CODIGO_CUENTA NVARCHAR(14), " &
                            "TIPO_IMPUTACION TINYINT, " &
                            "IMPORTE_INICIAL MONEY, " &
                            "ORDEN SMALLINT, " &
                            "F_ALTA DATETIME, " &
                            "F_MODI DATETIME, " &
                            "USUARIO NVARCHAR(30), " &
                            "CONSTRAINT PK_CG_TABLA_PLANTILLAS_CAMPOS PRIMARY KEY CLUSTERED (REGISTRO_CUIT, REGISTRO, NOMBRE))"
        Using cmd As New SqlCommand(SQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Sub INSERT(trs As SqlClient.SqlTransaction, ByVal registro As Integer, ByVal nombre As String, ByVal codigo_cuenta As String, ByVal tipo_imputacion As mCG_TIPOS.CG_TiposImputacionENUM, ByVal importe_inicial As Decimal, ByVal orden As Short)
        ' F_MODI is not in the column list, so new rows keep it NULL. Inserting a name already
        ' used in the same template breaks the primary key and throws a SqlException.
        Dim SQL As String = "INSERT INTO CG_TABLA_PLANTILLAS_CAMPOS " & _
                            "(REGISTRO_CUIT, REGISTRO, NOMBRE, CODIGO_CUENTA, TIPO_IMPUTACION, IMPORTE_INICIAL, ORDEN, F_ALTA, USUARIO) " & _
                            "VALUES " & _
                            "(@REGISTRO_CUIT, @REGISTRO, @NOMBRE, @CODIGO_CUENTA, @TIPO_IMPUTACION, @IMPORTE_INICIAL, @ORDEN, @F_ALTA, @USUARIO)"
        Using cmd As New SqlClient.SqlCommand(SQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            cmd.Parameters.AddWithValue("@NOMBRE", nombre)
            cmd.Parameters.AddWithValue("@CODIGO_CUENTA", codigo_cuenta)
            cmd.Parameters.AddWithValue("@TIPO_IMPUTACION", tipo_imputacion)
            cmd.Parameters.AddWithValue("@IMPORTE_INICIAL", importe_inicial)
            cmd.Parameters.AddWithValue("@ORDEN", orden)
            ' The creation stamp comes from the client machine's clock, not from the server.
            cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Sub DELETE(trs As SqlClient.SqlTransaction, ByVal registro As Integer)

        ' Removes every field of the template at once, not a single field.
        Dim SQL As String = "DELETE FROM CG_TABLA_PLANTILLAS_CAMPOS " & _
                            "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                            "AND REGISTRO = @REGISTRO"
        Using cmd As New SqlCommand(SQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Function EXISTE(ByVal registro As Integer, ByVal nombre As String) As Boolean
        Dim SQL As String = "SELECT COUNT(*) FROM CG_TABLA_PLANTILLAS_CAMPOS " &
                            "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " &
                            "AND REGISTRO = @REGISTRO " &
                            "AND NOMBRE = @NOMBRE"
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand(SQL, cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@REGISTRO", registro)
                cmd.Parameters.AddWithValue("@NOMBRE", nombre)
                ' COUNT(*) always returns one row, so the cast never sees Nothing. Because of the
                ' primary key, the count here can only be 0 or 1.
                If CInt(cmd.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function

    Public Shared Function SELECT_TIPO_IMPUTACION(ByVal registro As Integer, ByVal nombre As String) As CG_TiposImputacionENUM
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT TIPO_IMPUTACION FROM CG_TABLA_PLANTILLAS_CAMPOS " & _
                                        "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                                        "AND REGISTRO = @REGISTRO " & _
                                        "AND NOMBRE = @NOMBRE", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@REGISTRO", registro)
                cmd.Parameters.AddWithValue("@NOMBRE", nombre)
                ' If no row matches, ExecuteScalar returns Nothing, CByte turns that into 0, and
                ' the result is the enum value 0. A NULL column comes back as DBNull, and CByte
                ' throws on it. TINYINT fits a Byte exactly.
                Return CType(CByte(cmd.ExecuteScalar), CG_TiposImputacionENUM)
            End Using
        End Using
    End Function

    Public Shared Function SELECT_CODIGO_CUENTA(ByVal registro As Integer, ByVal nombre As String) As String
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT CODIGO_CUENTA FROM CG_TABLA_PLANTILLAS_CAMPOS " & _
                                        "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                                        "AND REGISTRO = @REGISTRO " & _
                                        "AND NOMBRE = @NOMBRE", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@REGISTRO", registro)
                cmd.Parameters.AddWithValue("@NOMBRE", nombre)
                ' Reads at most the first row. The primary key makes a second row impossible
                ' anyway.
                With cmd.ExecuteReader
                    If .Read() Then
                        ' If no row matches, this line never runs and the function returns
                        ' Nothing. A NULL code comes back as DBNull, whose ToString gives an empty
                        ' string.
                        SELECT_CODIGO_CUENTA = .Item(0).ToString
                    End If
                    .Close()
                End With
            End Using
        End Using
    End Function

End Class
