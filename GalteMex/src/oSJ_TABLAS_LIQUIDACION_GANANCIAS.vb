' Creates SQL Server tables and the commands that write and read them, one class per table. Every
' CREATE, INSERT, DELETE and DELETE_ALL runs inside a caller-supplied SqlTransaction by borrowing
' its connection, so several calls commit or roll back together. The EXISTE and SELECT_ functions,
' and the scale UPDATE, instead open their own connection from CADENA_CONEXION_SQLSERVER and run
' outside any transaction. A table must be created before rows are written to it. Where a method
' writes the audit columns, it takes the date from Date.Today and the user from the shared USUARIO
' value.
Imports System.Data.SqlClient

''' <summary>
''' Links concept codes to convenio codes. The composite key (CODIGO, CODIGO_CONVENIO) lets one
''' concept sit under many convenios, but a repeated pair is rejected with a primary key violation.
''' </summary>
Public Class oSJ_TABLA_CONCEPTOS_CONVENIOS
    Public Shared Sub CREATE(trs As SqlTransaction)
        ' USUARIO is nullable and no write in this class sets it, so rows inserted here keep it
        ' null.
        Dim sql As String = "CREATE TABLE SJ_TABLA_CONCEPTOS_CONVENIOS " & _
            "(CODIGO INT NOT NULL, " & _
            "CODIGO_CONVENIO INT NOT NULL, " & _
            "USUARIO NVARCHAR(30), " & _
            "CONSTRAINT PK_CONCEPTOS_CONVENIOS PRIMARY KEY CLUSTERED " & _
            " (CODIGO, CODIGO_CONVENIO))"
        ' The command must take both trs.Connection and trs, because a command on a connection
        ' with an open transaction has to be enlisted in it or ExecuteNonQuery throws.
        Using cmd As New SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' codigo arrives as Long and goes out as a bigint parameter. SQL Server converts it into the
    ''' INT column, so a value outside the Int32 range fails with an arithmetic overflow error.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlTransaction, _
        ByVal codigo As Long, ByVal codigo_convenio As Integer)
        Using cmd As New SqlCommand("INSERT INTO SJ_TABLA_CONCEPTOS_CONVENIOS " & _
            "(CODIGO, CODIGO_CONVENIO) " & _
            "VALUES (@CODIGO, @CODIGO_CONVENIO)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@CODIGO_CONVENIO", codigo_convenio)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Removes every convenio link of one concept. If no row matches, this is not an error;
    ''' ExecuteNonQuery just affects zero rows.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal codigo As Long)
        Using cmd As New SqlCommand("DELETE SJ_TABLA_CONCEPTOS_CONVENIOS " & _
            "WHERE CODIGO = @CODIGO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Removes only the one pair given. For example, deleting (5, 2) leaves (5, 3) in place.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlTransaction, _
        ByVal codigo As Long, ByVal codigo_convenio As Integer)
        Using cmd As New SqlCommand("DELETE SJ_TABLA_CONCEPTOS_CONVENIOS " & _
            "WHERE CODIGO = @CODIGO AND CODIGO_CONVENIO = @CODIGO_CONVENIO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@CODIGO_CONVENIO", codigo_convenio)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Empties the table but keeps its definition, so calling CREATE again afterwards would fail
    ''' because the table already exists.
    ''' </summary>
    Public Shared Sub DELETE_ALL(trs As SqlTransaction)
        Using cmd As New SqlCommand("DELETE FROM SJ_TABLA_CONCEPTOS_CONVENIOS", _
            trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Class

''' <summary>
''' Links concept codes to liquidation type strings. The key is (CODIGO, TIPO), so one concept may
''' carry several types, but never the same one twice.
''' </summary>
Public Class oSJ_TABLA_CONCEPTOS_TIPOS_LIQUIDACION
    Public Shared Sub CREATE(trs As SqlTransaction)
        Dim sql As String = "CREATE TABLE SJ_TABLA_CONCEPTOS_TIPOS_LIQUIDACION " & _
            "(CODIGO INT NOT NULL, " & _
            "TIPO NVARCHAR(30) NOT NULL, " & _
            "USUARIO NVARCHAR(30), " & _
            "CONSTRAINT PK_SJ_TABLA_CONCEPTOS_TIPOS_LIQUIDACION " & _
            "PRIMARY KEY CLUSTERED (CODIGO, TIPO))"
        Using cmd As New SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' TIPO is NOT NULL and part of the key. A Nothing tipo_liquidacion makes the insert fail, and
    ''' repeating an existing (codigo, tipo) pair raises a key violation.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction, codigo As Integer, _
        tipo_liquidacion As String)
        Dim cmd As New SqlCommand("INSERT INTO SJ_TABLA_CONCEPTOS_TIPOS_LIQUIDACION " & _
            "(CODIGO, TIPO) VALUES (@CODIGO, @TIPO)", trs.Connection, trs)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        cmd.Parameters.AddWithValue("@TIPO", tipo_liquidacion)
        cmd.ExecuteNonQuery()
    End Sub

    Public Shared Sub DELETE_ALL(trs As SqlTransaction)
        Using cmd As New SqlCommand("DELETE FROM SJ_TABLA_CONCEPTOS_TIPOS_LIQUIDACION", _
            trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Class

''' <summary>
''' Holds formulas keyed by NOMBRE, one row per name. This class only creates and clears the table.
''' </summary>
Public Class oSJ_TABLA_FUNCIONES_LIQUIDACION
    Public Shared Sub CREATE(trs As SqlTransaction)
        Dim sql As String = "CREATE TABLE SJ_TABLA_FUNCIONES_LIQUIDACION " & _
            "(NOMBRE NVARCHAR(30) NOT NULL, " & _
            "FORMULA NVARCHAR(MAX), " & _
            "F_ALTA DATETIME, " & _
            "F_MODI DATETIME, " & _
            "USUARIO NVARCHAR(30), " & _
            "CONSTRAINT PK_SJ_TABLA_FUNCIONES_LIQUIDACION " & _
            "PRIMARY KEY CLUSTERED (NOMBRE))"
        Using cmd As New SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Sub DELETE_ALL(trs As SqlTransaction)
        Using cmd As New SqlCommand("DELETE FROM SJ_TABLA_FUNCIONES_LIQUIDACION", _
            trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Class

''' <summary>
''' Stores one row of deduction amounts per PERIODO. INSERT and UPDATE write all six MONEY amounts
''' together, while each SELECT_ function reads a single amount for a period through its own
''' connection.
''' </summary>
Public Class oSJ_GANANCIAS_DEDUCCIONES
    Public Shared Sub CREATE(trs As SqlTransaction)
        Dim sql As String = "CREATE TABLE SJ_GANANCIAS_DEDUCCIONES " & _
            "(PERIODO NVARCHAR(7), " & _
            "MINIMO MONEY, " & _
            "CONYUGE MONEY, " & _
            "HIJO MONEY, " & _
            "HIJO_INCAPACITADO MONEY, " & _
            "FAMILIAR MONEY, " & _
            "ESPECIAL MONEY, " & _
            "TABLA SMALLINT DEFAULT 1, " & _
            "F_ALTA DATETIME, " & _
            "F_MODI DATETIME, " & _
            "USUARIO NVARCHAR(30), " & _
            "CONSTRAINT PK_SJ_GANANCIAS_DEDUCCIONES " & _
            "PRIMARY KEY CLUSTERED (PERIODO))"
        Using cmd As New SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' A periodo that already exists raises a primary key violation. EXISTE can test for it first,
    ''' but it runs on its own connection and not inside trs.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlTransaction, ByVal periodo As String, _
    ByVal minimo As Decimal, ByVal conyuge As Decimal, ByVal hijo As Decimal, _
    ByVal hijo_incapacitado As Decimal, _
    ByVal familiar As Decimal, ByVal especial As Decimal)
        Using cmd As New SqlCommand("INSERT INTO SJ_GANANCIAS_DEDUCCIONES " & _
            "(PERIODO, MINIMO, CONYUGE, HIJO, HIJO_INCAPACITADO, FAMILIAR, ESPECIAL, " & _
            "F_ALTA, USUARIO) VALUES " & _
            "(@PERIODO, @MINIMO, @CONYUGE, @HIJO, @HIJO_INCAPACITADO, @FAMILIAR, @ESPECIAL, " & _
            "@F_ALTA, @USUARIO)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@PERIODO", periodo)
            cmd.Parameters.AddWithValue("@MINIMO", minimo)
            cmd.Parameters.AddWithValue("@CONYUGE", conyuge)
            cmd.Parameters.AddWithValue("@HIJO", hijo)
            cmd.Parameters.AddWithValue("@HIJO_INCAPACITADO", hijo_incapacitado)
            cmd.Parameters.AddWithValue("@FAMILIAR", familiar)
            cmd.Parameters.AddWithValue("@ESPECIAL", especial)
            ' Date.Today has no time part, so F_ALTA holds midnight of the insert day. F_MODI
            ' stays null until UPDATE runs.
            cmd.Parameters.AddWithValue("@F_ALTA", Date.Today())
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Overwrites every amount for one period. If no row has that PERIODO, zero rows change and no
    ''' error is raised; the row is not inserted.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlTransaction, ByVal periodo As String, _
    ByVal minimo As Decimal, ByVal conyuge As Decimal, ByVal hijo As Decimal, _
    ByVal hijo_incapacitado As Decimal, _
    ByVal familiar As Decimal, ByVal especial As Decimal)
        Using cmd As New SqlCommand("UPDATE SJ_GANANCIAS_DEDUCCIONES " & _
            "SET MINIMO = @MINIMO, " & _
            "CONYUGE = @CONYUGE, " & _
            "HIJO = @HIJO, " & _
            "HIJO_INCAPACITADO = @HIJO_INCAPACITADO, " & _
            "FAMILIAR = @FAMILIAR, " & _
            "ESPECIAL = @ESPECIAL, " & _
            "F_MODI = @F_MODI, " & _
            "USUARIO = @USUARIO " & _
            "WHERE PERIODO = @PERIODO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@MINIMO", minimo)
            cmd.Parameters.AddWithValue("@CONYUGE", conyuge)
            cmd.Parameters.AddWithValue("@HIJO", hijo)
            cmd.Parameters.AddWithValue("@HIJO_INCAPACITADO", hijo_incapacitado)
            cmd.Parameters.AddWithValue("@FAMILIAR", familiar)
            cmd.Parameters.AddWithValue("@ESPECIAL", especial)
            ' Only F_MODI is refreshed, so F_ALTA keeps the original insert day.
            cmd.Parameters.AddWithValue("@F_MODI", Date.Today())
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            ' If(periodo, "") keeps the parameter value from being Nothing, which SqlClient treats
            ' as a parameter not supplied. An empty PERIODO then simply matches no row.
            cmd.Parameters.AddWithValue("@PERIODO", If(periodo, ""))
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' PERIODO is the primary key, so the count is only ever 0 or 1. For example, a stored period
    ''' gives COUNT(*) = 1 and returns True.
    ''' </summary>
    Public Shared Function EXISTE(ByVal periodo As String) As Boolean
        ' Opens a fresh connection on each call, so the query runs outside any transaction the
        ' caller holds.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_GANANCIAS_DEDUCCIONES " & _
                "WHERE PERIODO = @PERIODO", cn)
                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, ""))
                If CInt(cmd.ExecuteScalar()) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' ExecuteScalar returns Nothing when no row matches, and that converts to 0 for the Decimal
    ''' return. If the row's MINIMO is NULL, DBNull comes back instead and the conversion throws
    ''' InvalidCastException.
    ''' </summary>
    Public Shared Function SELECT_MINIMO(ByVal periodo As String) As Decimal
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT MINIMO " & _
                "FROM SJ_GANANCIAS_DEDUCCIONES " & _
                "WHERE PERIODO = @PERIODO", cn)
                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, ""))
                ' The Object result converts to Decimal implicitly. A MONEY value already arrives
                ' as Decimal, so its amount passes through unchanged.
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Same lookup and same no-row and NULL behavior as SELECT_MINIMO, reading CONYUGE.
    ''' </summary>
    Public Shared Function SELECT_CONYUGE(ByVal periodo As String) As Decimal
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT CONYUGE " & _
                "FROM SJ_GANANCIAS_DEDUCCIONES " & _
                "WHERE PERIODO = @PERIODO", cn)
                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, ""))
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Same lookup and same no-row and NULL behavior as SELECT_MINIMO, reading HIJO.
    ''' </summary>
    Public Shared Function SELECT_HIJO(ByVal periodo As String) As Decimal
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT HIJO " & _
                "FROM SJ_GANANCIAS_DEDUCCIONES " & _
                "WHERE PERIODO = @PERIODO", cn)
                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, ""))
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Same lookup and same no-row and NULL behavior as SELECT_MINIMO, reading HIJO_INCAPACITADO.
    ''' </summary>
    Public Shared Function SELECT_HIJO_INCAPACITADO(ByVal periodo As String) As Decimal
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT HIJO_INCAPACITADO " & _
                "FROM SJ_GANANCIAS_DEDUCCIONES " & _
                "WHERE PERIODO = @PERIODO", cn)
                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, ""))
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Same lookup and same no-row and NULL behavior as SELECT_MINIMO, reading FAMILIAR.
    ''' </summary>
    Public Shared Function SELECT_FAMILIAR(ByVal periodo As String) As Decimal
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT FAMILIAR " & _
                "FROM SJ_GANANCIAS_DEDUCCIONES " & _
                "WHERE PERIODO = @PERIODO", cn)
                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, ""))
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Same lookup and same no-row and NULL behavior as SELECT_MINIMO, reading ESPECIAL.
    ''' </summary>
    Public Shared Function SELECT_ESPECIAL(ByVal periodo As String) As Decimal
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT ESPECIAL " & _
                "FROM SJ_GANANCIAS_DEDUCCIONES " & _
                "WHERE PERIODO = @PERIODO", cn)
                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, ""))
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function
End Class

''' <summary>
''' Stores numbered rows per period, each identified by RENGLON within its PERIODO. RENGLON is
''' TINYINT, spanning 0 to 255, so a period can hold at most 256 rows.
''' </summary>
Public Class oSJ_GANANCIAS_ESCALA90
    Public Shared Sub CREATE(trs As SqlTransaction)
        Dim sql As String = "CREATE TABLE SJ_GANANCIAS_ESCALA90 " & _
            "(PERIODO NVARCHAR(7), " & _
            "RENGLON TINYINT, " & _
            "HASTA MONEY, " & _
            "MONTO MONEY, " & _
            "PORCENTAJE REAL, " & _
            "EXCEDENTE MONEY, " & _
            "F_ALTA DATETIME, " & _
            "F_MODI DATETIME, " & _
            "USUARIO NVARCHAR(30), " & _
            "CONSTRAINT PK_SJ_GANANCIAS_ESCALA90 PRIMARY KEY CLUSTERED (PERIODO, RENGLON))"
        Using cmd As New SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' renglon is Int16 but the column is TINYINT, so a negative value or one above 255 fails on
    ''' the server. F_ALTA and USUARIO are left null here, while UPDATE sets USUARIO.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction, ByVal periodo As String, ByVal renglon As Int16, _
        ByVal hasta As Decimal, ByVal monto As Decimal, ByVal porcentaje As Decimal, _
        ByVal excedente As Decimal)
        Dim sql As String = "INSERT INTO SJ_GANANCIAS_ESCALA90 " & _
            "(PERIODO, RENGLON, HASTA, MONTO, PORCENTAJE, EXCEDENTE) " & _
            "VALUES (@PERIODO, @RENGLON, @HASTA, @MONTO, @PORCENTAJE, @EXCEDENTE)"
        Using cmd As New SqlCommand(sql, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@PERIODO", periodo)
            cmd.Parameters.AddWithValue("@RENGLON", renglon)
            cmd.Parameters.AddWithValue("@HASTA", hasta)
            cmd.Parameters.AddWithValue("@MONTO", monto)
            cmd.Parameters.AddWithValue("@PORCENTAJE", porcentaje)
            cmd.Parameters.AddWithValue("@EXCEDENTE", excedente)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Takes no transaction and opens its own connection, so the change commits at once and cannot
    ''' be rolled back together with a caller's trs.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal periodo As String, ByVal renglon As Int16, _
        ByVal hasta As Decimal, ByVal monto As Decimal, ByVal porcentaje As Decimal, _
        ByVal excedente As Decimal)
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_GANANCIAS_ESCALA90 " & _
                "SET HASTA = @HASTA, MONTO = @MONTO, PORCENTAJE = @PORCENTAJE, " & _
                "EXCEDENTE = @EXCEDENTE, F_MODI = @F_MODI, USUARIO = @USUARIO " & _
                "WHERE PERIODO = @PERIODO AND RENGLON = " & renglon, cn)
                cmd.Parameters.AddWithValue("@HASTA", hasta)
                cmd.Parameters.AddWithValue("@MONTO", monto)
                cmd.Parameters.AddWithValue("@PORCENTAJE", porcentaje)
                cmd.Parameters.AddWithValue("@EXCEDENTE", excedente)
                cmd.Parameters.AddWithValue("@F_MODI", Date.Today())
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                ' Gives a null periodo a value so the parameter is sent; an empty PERIODO then
                ' updates nothing.
                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, ""))
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Here renglon is an Integer and goes as a parameter. If no row matches, zero rows are deleted
    ''' and no error is raised.
    ''' </summary>
    Public Shared Sub DELETE(trs As SqlTransaction, ByVal periodo As String, ByVal renglon As Integer)
        Using cmd As New SqlCommand("DELETE FROM SJ_GANANCIAS_ESCALA90 " & _
            "WHERE PERIODO = @PERIODO AND RENGLON = @RENGLON", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@PERIODO", periodo)
            cmd.Parameters.AddWithValue("@RENGLON", renglon)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' The count is only ever 0 or 1 because (PERIODO, RENGLON) is the key. As in UPDATE, renglon's
    ''' text is placed directly into the SQL.
    ''' </summary>
    Public Shared Function EXISTE(ByVal periodo As String, ByVal renglon As Integer) _
        As Boolean
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_GANANCIAS_ESCALA90 " & _
                "WHERE PERIODO = @PERIODO AND RENGLON = " & renglon, cn)
                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, ""))
                If CInt(cmd.ExecuteScalar()) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function
End Class

''' <summary>
''' Stores one row per EJERCICIO of up to four characters, holding a single GASTOS_MEDICOS value in
''' a REAL column.
''' </summary>
Public Class oSJ_GANANCIAS_TOPES_ANUALES
    Public Shared Sub CREATE(trs As SqlTransaction)
        Dim sql As String = "CREATE TABLE SJ_GANANCIAS_TOPES_ANUALES " & _
            "(EJERCICIO NVARCHAR(4), " & _
            "GASTOS_MEDICOS REAL, " & _
            "F_ALTA DATETIME, " & _
            "F_MODI DATETIME, " & _
            "USUARIO NVARCHAR(30), " & _
            "CONSTRAINT PK_SJ_GANANCIAS_TOPES_ANUALES " & _
            "PRIMARY KEY CLUSTERED (EJERCICIO))"
        Using cmd As New SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' gastos_medicos is Single to match the REAL column. Inserting an ejercicio that already
    ''' exists raises a primary key violation.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction, ByVal ejercicio As String, ByVal gastos_medicos As Single)
        Using cmd As New SqlCommand("INSERT INTO SJ_GANANCIAS_TOPES_ANUALES (EJERCICIO, GASTOS_MEDICOS, F_ALTA, USUARIO) " & _
                                    "VALUES (@EJERCICIO, @GASTOS_MEDICOS, @F_ALTA, @USUARIO)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@EJERCICIO", ejercicio)
            cmd.Parameters.AddWithValue("@GASTOS_MEDICOS", gastos_medicos)
            cmd.Parameters.AddWithValue("@F_ALTA", Date.Today())
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Runs inside trs, unlike the scale UPDATE. If the ejercicio does not exist, zero rows change
    ''' and no error is raised.
    ''' </summary>
    Public Shared Sub UPDATE(trs As SqlTransaction, ByVal ejercicio As String, ByVal gastos_medicos As Single)
        Using cmd As New SqlCommand("UPDATE SJ_GANANCIAS_TOPES_ANUALES " & _
                                    "SET GASTOS_MEDICOS = @GASTOS_MEDICOS, " & _
                                    "F_MODI = @F_MODI, " & _
                                    "USUARIO = @USUARIO " & _
                                    "WHERE EJERCICIO = @EJERCICIO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@GASTOS_MEDICOS", gastos_medicos)
            cmd.Parameters.AddWithValue("@F_MODI", Date.Today())
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.Parameters.AddWithValue("@EJERCICIO", If(ejercicio, ""))
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Sub DELETE(trs As SqlTransaction, ByVal ejercicio As String)
        ' DELETE without FROM is valid T-SQL. A null ejercicio becomes "" and matches no row.
        Using cmd As New SqlCommand("DELETE SJ_GANANCIAS_TOPES_ANUALES WHERE EJERCICIO = @EJERCICIO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@EJERCICIO", If(ejercicio, ""))
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Function EXISTE(ByVal ejercicio As String) As Boolean
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_GANANCIAS_TOPES_ANUALES " & _
                "WHERE EJERCICIO = @EJERCICIO", cn)
                cmd.Parameters.AddWithValue("@EJERCICIO", If(ejercicio, ""))
                If CInt(cmd.ExecuteScalar()) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The REAL column comes back as Single and converts to Decimal on return, keeping at most 7
    ''' significant digits. No matching row gives Nothing, which becomes 0, while a NULL value
    ''' throws on conversion.
    ''' </summary>
    Public Shared Function SELECT_GASTOS_MEDICOS(ByVal ejercicio As String) As Decimal
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT GASTOS_MEDICOS " & _
                "FROM SJ_GANANCIAS_TOPES_ANUALES " & _
                "WHERE EJERCICIO = @EJERCICIO", cn)
                cmd.Parameters.AddWithValue("@EJERCICIO", If(ejercicio, ""))
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function
End Class
