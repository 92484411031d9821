' Keeps one row of application settings in the SQL Server table PARAMETROS: remuneration minimums
' and maximums by index, the CUIT, an X509 certificate and its password, SMTP mail settings, two
' IVA calculation switches and a backup path. CREATE builds the table and then calls INSERT to
' seed that row, both inside the caller's transaction. Every later read or update opens its own
' connection from CADENA_CONEXION_SQLSERVER and has no WHERE clause, so it acts on whatever rows
' the table holds. The class constants are the seed values, and Decimal.MinValue in them or in
' update arguments means "store NULL". Readers turn NULLs back into Decimal.MinValue,
' Integer.MinValue, an empty string, zero or Nothing, depending on the method.
Imports GalteMex.Module1
Imports System.Data.SqlClient
Imports System.Security
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Only Shared members appear here. The class holds no instance state; the settings live only in
''' the database row.
''' </summary>
Public Class oPARAMETROS
    ''' <summary>
    ''' Seed values for index 1. Every limit pair is written by INSERT and by the parameterless
    ''' UPDATE_SIJP_TOPES. Indices 6 and 7 have no constants, and both of those methods handle them
    ''' separately.
    ''' </summary>
    Public Const SICOSS_REMUNERACION_MINIMO_1 As Decimal = 3334.33D
    Public Const SICOSS_REMUNERACION_MAXIMO_1 As Decimal = 73389.63D

    Public Const SICOSS_REMUNERACION_MINIMO_2 As Decimal = 3334.33D
    ''' <summary>
    ''' Decimal.MinValue marks "no value". INSERT and UPDATE_SIJP_TOPES compare against it and bind
    ''' DBNull instead, so this maximum is stored as NULL.
    ''' </summary>
    Public Const SICOSS_REMUNERACION_MAXIMO_2 As Decimal = Decimal.MinValue

    Public Const SICOSS_REMUNERACION_MINIMO_3 As Decimal = 3334.33D
    Public Const SICOSS_REMUNERACION_MAXIMO_3 As Decimal = Decimal.MinValue

    ''' <summary>
    ''' Indices 4 and 8 start from 4448.64 instead of the 3334.33 used for indices 1, 2, 3, 5 and 9.
    ''' </summary>
    Public Const SICOSS_REMUNERACION_MINIMO_4 As Decimal = 4448.64D
    Public Const SICOSS_REMUNERACION_MAXIMO_4 As Decimal = 73389.63D

    Public Const SICOSS_REMUNERACION_MINIMO_5 As Decimal = 3334.33D
    Public Const SICOSS_REMUNERACION_MAXIMO_5 As Decimal = Decimal.MinValue

    Public Const SICOSS_REMUNERACION_MINIMO_8 As Decimal = 4448.64D
    Public Const SICOSS_REMUNERACION_MAXIMO_8 As Decimal = Decimal.MinValue

    Public Const SICOSS_REMUNERACION_MINIMO_9 As Decimal = 3334.33D
    Public Const SICOSS_REMUNERACION_MAXIMO_9 As Decimal = Decimal.MinValue

    ''' <summary>
    ''' Zero is not the sentinel, so this minimum is stored as 0 rather than NULL.
    ''' SICOSS_REMUNERACION_MINIMO(10) then reads back 0, not Decimal.MinValue.
    ''' </summary>
    Public Const SICOSS_REMUNERACION_MINIMO_10 As Decimal = 0
    Public Const SICOSS_REMUNERACION_MAXIMO_10 As Decimal = Decimal.MinValue

    Public Const SICOSS_REMUNERACION_MINIMO_11 As Decimal = 0
    Public Const SICOSS_REMUNERACION_MAXIMO_11 As Decimal = Decimal.MinValue

    ''' <summary>
    ''' Must run before any other member, since all of them assume PARAMETROS exists and holds a
    ''' row. The CREATE TABLE and the seeding INSERT share trs, so a rollback by the caller removes
    ''' both the table and the row. The caller owns trs and its commit.
    ''' </summary>
    Public Shared Sub CREATE(trs As SqlTransaction, path_backup As String)
        ' The table has no key or constraints. Columns for indices 6 and 7 exist even though no
        ' class constant feeds them. MONEY keeps four decimal places, enough for the two-decimal
        ' constants.
        Dim query = "CREATE TABLE PARAMETROS " &
            "(CUIT NVARCHAR(11), " &
            "SICOSS_REMUNERACION_MINIMO_1 MONEY, " &
            "SICOSS_REMUNERACION_MINIMO_2 MONEY, " &
            "SICOSS_REMUNERACION_MINIMO_3 MONEY, " &
            "SICOSS_REMUNERACION_MINIMO_4 MONEY, " &
            "SICOSS_REMUNERACION_MINIMO_5 MONEY, " &
            "SICOSS_REMUNERACION_MINIMO_6 MONEY, " &
            "SICOSS_REMUNERACION_MINIMO_7 MONEY, " &
            "SICOSS_REMUNERACION_MINIMO_8 MONEY, " &
            "SICOSS_REMUNERACION_MINIMO_9 MONEY, " &
            "SICOSS_REMUNERACION_MINIMO_10 MONEY, " &
            "SICOSS_REMUNERACION_MINIMO_11 MONEY, " &
            "SICOSS_REMUNERACION_MAXIMO_1 MONEY, " &
            "SICOSS_REMUNERACION_MAXIMO_2 MONEY, " &
            "SICOSS_REMUNERACION_MAXIMO_3 MONEY, " &
            "SICOSS_REMUNERACION_MAXIMO_4 MONEY, " &
            "SICOSS_REMUNERACION_MAXIMO_5 MONEY, " &
            "SICOSS_REMUNERACION_MAXIMO_6 MONEY, " &
            "SICOSS_REMUNERACION_MAXIMO_7 MONEY, " &
            "SICOSS_REMUNERACION_MAXIMO_8 MONEY, " &
            "SICOSS_REMUNERACION_MAXIMO_9 MONEY, " &
            "SICOSS_REMUNERACION_MAXIMO_10 MONEY, " &
            "SICOSS_REMUNERACION_MAXIMO_11 MONEY, " &
            "CERTIFICADO_X509 IMAGE, " &
            "PASSWORD_CERTIFICADO_X509 NVARCHAR(30), " &
            "SMTP_REMITENTE NVARCHAR(50), " &
            "SMTP_EMAIL NVARCHAR(355), " &
            "SMTP_USUARIO NVARCHAR(355), " &
            "SMTP_PASSWORD NVARCHAR(355), " &
            "SMTP_HOST NVARCHAR(355), " &
            "SMTP_PUERTO INT, " &
            "SMTP_ENABLE_SSL BIT, " &
            "LI_CALCULO_IVA_VENTAS_AUTOMATICO BIT, " &
            "LI_CALCULO_IVA_COMPRAS_AUTOMATICO BIT, " &
            "MAIL_DESTINO NVARCHAR(355), " &
            "PATH_BACKUP NVARCHAR(1024))"

        ' Passing trs.Connection together with trs is required, because SqlClient refuses to run a
        ' command on a connection with a pending transaction unless the command is enlisted in it.
        Using cmd As New SqlCommand(query, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' Seeding right after creation gives the table exactly one row, which the unfiltered
        ' SELECTs and UPDATEs below depend on.
        INSERT(trs, path_backup)
    End Sub

    ''' <summary>
    ''' Appends a row built from the class constants and fixed defaults. If it is called more than
    ''' once, further rows are added. The readers then take whichever row the server returns first,
    ''' and the updates change every row.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction, path_backup As String)
        ' CERTIFICADO_X509, PASSWORD_CERTIFICADO_X509 and MAIL_DESTINO are left out of the column
        ' list. The seeded row therefore holds NULL in them until something writes those columns.
        Dim query = "INSERT INTO PARAMETROS (" &
            "CUIT, " &
            "SICOSS_REMUNERACION_MINIMO_1, " &
            "SICOSS_REMUNERACION_MINIMO_2, " &
            "SICOSS_REMUNERACION_MINIMO_3, " &
            "SICOSS_REMUNERACION_MINIMO_4, " &
            "SICOSS_REMUNERACION_MINIMO_5, " &
            "SICOSS_REMUNERACION_MINIMO_6, " &
            "SICOSS_REMUNERACION_MINIMO_7, " &
            "SICOSS_REMUNERACION_MINIMO_8, " &
            "SICOSS_REMUNERACION_MINIMO_9, " &
            "SICOSS_REMUNERACION_MINIMO_10, " &
            "SICOSS_REMUNERACION_MINIMO_11, " &
            "SICOSS_REMUNERACION_MAXIMO_1, " &
            "SICOSS_REMUNERACION_MAXIMO_2, " &
            "SICOSS_REMUNERACION_MAXIMO_3, " &
            "SICOSS_REMUNERACION_MAXIMO_4, " &
            "SICOSS_REMUNERACION_MAXIMO_5, " &
            "SICOSS_REMUNERACION_MAXIMO_6, " &
            "SICOSS_REMUNERACION_MAXIMO_7, " &
            "SICOSS_REMUNERACION_MAXIMO_8, " &
            "SICOSS_REMUNERACION_MAXIMO_9, " &
            "SICOSS_REMUNERACION_MAXIMO_10, " &
            "SICOSS_REMUNERACION_MAXIMO_11, " &
            "SMTP_REMITENTE, " &
            "SMTP_EMAIL, " &
            "SMTP_USUARIO, " &
            "SMTP_PASSWORD, " &
            "SMTP_HOST, " &
            "SMTP_PUERTO, " &
            "SMTP_ENABLE_SSL, " &
            "LI_CALCULO_IVA_VENTAS_AUTOMATICO, " &
            "LI_CALCULO_IVA_COMPRAS_AUTOMATICO, " &
            "PATH_BACKUP) " &
            "VALUES (" &
            "@CUIT, " &
            "@SICOSS_REMUNERACION_MINIMO_1, " &
            "@SICOSS_REMUNERACION_MINIMO_2, " &
            "@SICOSS_REMUNERACION_MINIMO_3, " &
            "@SICOSS_REMUNERACION_MINIMO_4, " &
            "@SICOSS_REMUNERACION_MINIMO_5, " &
            "@SICOSS_REMUNERACION_MINIMO_6, " &
            "@SICOSS_REMUNERACION_MINIMO_7, " &
            "@SICOSS_REMUNERACION_MINIMO_8, " &
            "@SICOSS_REMUNERACION_MINIMO_9, " &
            "@SICOSS_REMUNERACION_MINIMO_10, " &
            "@SICOSS_REMUNERACION_MINIMO_11, " &
            "@SICOSS_REMUNERACION_MAXIMO_1, " &
            "@SICOSS_REMUNERACION_MAXIMO_2, " &
            "@SICOSS_REMUNERACION_MAXIMO_3, " &
            "@SICOSS_REMUNERACION_MAXIMO_4, " &
            "@SICOSS_REMUNERACION_MAXIMO_5, " &
            "@SICOSS_REMUNERACION_MAXIMO_6, " &
            "@SICOSS_REMUNERACION_MAXIMO_7, " &
            "@SICOSS_REMUNERACION_MAXIMO_8, " &
            "@SICOSS_REMUNERACION_MAXIMO_9, " &
            "@SICOSS_REMUNERACION_MAXIMO_10, " &
            "@SICOSS_REMUNERACION_MAXIMO_11, " &
            "@SMTP_REMITENTE, " &
            "@SMTP_EMAIL, " &
            "@SMTP_USUARIO, " &
            "@SMTP_PASSWORD, " &
            "@SMTP_HOST, " &
            "@SMTP_PUERTO, " &
            "@SMTP_ENABLE_SSL, " &
            "@LI_CALCULO_IVA_VENTAS_AUTOMATICO," &
            "@LI_CALCULO_IVA_COMPRAS_AUTOMATICO, " &
            "@PATH_BACKUP)"

        Using cmd As New SqlCommand(query, trs.Connection, trs)

            ' CUIT starts as an empty string, not NULL, so SELECT_CUIT returns "" until
            ' UPDATE_CUIT sets it.
            cmd.Parameters.AddWithValue("@CUIT", "")

            ' Each constant is checked against the sentinel. MINIMO_1 is 3334.33 and is bound as a
            ' number, whereas MAXIMO_2 equals Decimal.MinValue and becomes DBNull.
            If SICOSS_REMUNERACION_MINIMO_1 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_1", SICOSS_REMUNERACION_MINIMO_1)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_1", DBNull.Value)
            End If
            If SICOSS_REMUNERACION_MINIMO_2 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_2", SICOSS_REMUNERACION_MINIMO_2)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_2", DBNull.Value)
            End If
            If SICOSS_REMUNERACION_MINIMO_3 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_3", SICOSS_REMUNERACION_MINIMO_3)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_3", DBNull.Value)
            End If
            If SICOSS_REMUNERACION_MINIMO_4 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_4", SICOSS_REMUNERACION_MINIMO_4)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_4", DBNull.Value)
            End If
            If SICOSS_REMUNERACION_MINIMO_5 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_5", SICOSS_REMUNERACION_MINIMO_5)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_5", DBNull.Value)
            End If
            ' Indices 6 and 7 have no constants and are seeded as NULL.
            cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_6", DBNull.Value)
            cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_7", DBNull.Value)
            If SICOSS_REMUNERACION_MINIMO_8 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_8", SICOSS_REMUNERACION_MINIMO_8)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_8", DBNull.Value)
            End If
            If SICOSS_REMUNERACION_MINIMO_9 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_9", SICOSS_REMUNERACION_MINIMO_9)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_9", DBNull.Value)
            End If
            If SICOSS_REMUNERACION_MINIMO_10 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_10", SICOSS_REMUNERACION_MINIMO_10)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_10", DBNull.Value)
            End If
            If SICOSS_REMUNERACION_MINIMO_11 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_11", SICOSS_REMUNERACION_MINIMO_11)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_11", DBNull.Value)
            End If

            ' Same sentinel test for the maximums. With the current constants only MAXIMO_1 and
            ' MAXIMO_4 (both 73389.63) get a value; the other maximums are stored as NULL.
            If SICOSS_REMUNERACION_MAXIMO_1 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_1", SICOSS_REMUNERACION_MAXIMO_1)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_1", DBNull.Value)
            End If
            If SICOSS_REMUNERACION_MAXIMO_2 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_2", SICOSS_REMUNERACION_MAXIMO_2)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_2", DBNull.Value)
            End If
            If SICOSS_REMUNERACION_MAXIMO_3 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_3", SICOSS_REMUNERACION_MAXIMO_3)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_3", DBNull.Value)
            End If
            If SICOSS_REMUNERACION_MAXIMO_4 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_4", SICOSS_REMUNERACION_MAXIMO_4)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_4", DBNull.Value)
            End If
            If SICOSS_REMUNERACION_MAXIMO_5 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_5", SICOSS_REMUNERACION_MAXIMO_5)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_5", DBNull.Value)
            End If
            ' As with the minimums, indices 6 and 7 start as NULL.
            cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_6", DBNull.Value)
            cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_7", DBNull.Value)
            If SICOSS_REMUNERACION_MAXIMO_8 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_8", SICOSS_REMUNERACION_MAXIMO_8)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_8", DBNull.Value)
            End If
            If SICOSS_REMUNERACION_MAXIMO_9 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_9", SICOSS_REMUNERACION_MAXIMO_9)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_9", DBNull.Value)
            End If
            If SICOSS_REMUNERACION_MAXIMO_10 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_10", SICOSS_REMUNERACION_MAXIMO_10)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_10", DBNull.Value)
            End If
            If SICOSS_REMUNERACION_MAXIMO_11 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_11", SICOSS_REMUNERACION_MAXIMO_11)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_11", DBNull.Value)
            End If

            ' The SMTP text fields start as empty strings, which the string readers return
            ' unchanged.
            cmd.Parameters.AddWithValue("@SMTP_REMITENTE", "")
            cmd.Parameters.AddWithValue("@SMTP_EMAIL", "")
            cmd.Parameters.AddWithValue("@SMTP_USUARIO", "")
            cmd.Parameters.AddWithValue("@SMTP_PASSWORD", "")
            cmd.Parameters.AddWithValue("@SMTP_HOST", "")
            ' A NULL port makes SELECT_SMTP_PUERTO return Integer.MinValue until UPDATE_SMTP
            ' stores a number.
            cmd.Parameters.AddWithValue("@SMTP_PUERTO", DBNull.Value)
            ' Seeding a non-NULL bit keeps CBool in SELECT_SMTP_ENABLE_SSL from receiving DBNull.
            cmd.Parameters.AddWithValue("@SMTP_ENABLE_SSL", False)

            ' Both IVA switches start enabled, so their readers return True for a freshly seeded
            ' row.
            cmd.Parameters.AddWithValue("@LI_CALCULO_IVA_VENTAS_AUTOMATICO", True)
            cmd.Parameters.AddWithValue("@LI_CALCULO_IVA_COMPRAS_AUTOMATICO", True)

            ' path_backup is bound as given. A Nothing argument leaves the parameter without a
            ' supplied value, and the INSERT then raises a SqlException.
            cmd.Parameters.AddWithValue("@PATH_BACKUP", path_backup)

            ' Runs inside trs, so the new row is not visible to other connections until the caller
            ' commits.
            cmd.ExecuteNonQuery()
        End Using


    End Sub

    ''' <summary>
    ''' Uses a reader instead of ExecuteScalar. On an empty table Read returns False and Item(0)
    ''' throws InvalidOperationException. A NULL column yields "" because DBNull converts to an
    ''' empty string.
    ''' </summary>
    Public Shared Function SELECT_SMTP_USUARIO() As String

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            ' No WHERE clause: the table is expected to hold the single row seeded by CREATE.
            Using cmd As New SqlCommand("SELECT SMTP_USUARIO FROM PARAMETROS", cnn)

                Dim dr = cmd.ExecuteReader
                ' The result of Read is not checked, so the method assumes at least one row. With
                ' several rows, only the first one returned is used.
                dr.Read()

                Dim usuario = dr.Item(0).ToString
                ' The reader is closed before returning, and the Using blocks then dispose the
                ' command and the connection.
                dr.Close()

                Return usuario

            End Using

        End Using

    End Function

    ''' <summary>
    ''' Same pattern as SELECT_SMTP_USUARIO: first row only, "" for NULL, InvalidOperationException
    ''' on an empty table. The value comes back exactly as UPDATE_SMTP stored it.
    ''' </summary>
    Public Shared Function SELECT_SMTP_PASSWORD() As String

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd As New SqlCommand("SELECT SMTP_PASSWORD FROM PARAMETROS", cnn)

                Dim dr = cmd.ExecuteReader
                dr.Read()

                Dim password = dr.Item(0).ToString
                dr.Close()

                Return password

            End Using

        End Using

    End Function

    ''' <summary>
    ''' Returns the first row's host. It gives "" for NULL or the seeded default, and an empty table
    ''' makes Item(0) throw.
    ''' </summary>
    Public Shared Function SELECT_SMTP_HOST() As String

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd As New SqlCommand("SELECT SMTP_HOST FROM PARAMETROS", cnn)

                Dim dr = cmd.ExecuteReader
                dr.Read()

                Dim smtp_host = dr.Item(0).ToString
                dr.Close()

                Return smtp_host

            End Using

        End Using

    End Function

    ''' <summary>
    ''' The port has no natural empty value, unlike the string readers. NULL therefore maps to
    ''' Integer.MinValue, and callers must test for it before using the port.
    ''' </summary>
    Public Shared Function SELECT_SMTP_PUERTO() As Integer

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd As New SqlCommand("SELECT SMTP_PUERTO FROM PARAMETROS", cnn)

                Dim dr = cmd.ExecuteReader
                dr.Read()

                Dim smtp_puerto As Integer

                ' DBNull.Value is a singleton, so the reference comparison with IsNot reliably
                ' detects NULL.
                If dr.Item(0) IsNot DBNull.Value Then
                    smtp_puerto = CInt(dr.Item(0))
                Else
                    ' Example: right after CREATE, SMTP_PUERTO is NULL and this branch returns
                    ' -2147483648.
                    smtp_puerto = Integer.MinValue
                End If

                dr.Close()

                Return smtp_puerto

            End Using

        End Using

    End Function

    ''' <summary>
    ''' Same pattern as the other SMTP string readers: first row only, and "" for NULL.
    ''' </summary>
    Public Shared Function SELECT_SMTP_EMAIL() As String

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd As New SqlCommand("SELECT SMTP_EMAIL FROM PARAMETROS", cnn)

                Dim dr = cmd.ExecuteReader
                dr.Read()

                Dim email = dr.Item(0).ToString
                dr.Close()

                Return email

            End Using

        End Using

    End Function

    ''' <summary>
    ''' On an empty table ExecuteScalar returns Nothing, and CBool(Nothing) is False. A NULL column
    ''' would instead make CBool throw InvalidCastException; INSERT avoids this by seeding False.
    ''' </summary>
    Public Shared Function SELECT_SMTP_ENABLE_SSL() As Boolean

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd As New SqlCommand("SELECT SMTP_ENABLE_SSL FROM PARAMETROS", cnn)


                Return CBool(cmd.ExecuteScalar)

            End Using

        End Using

    End Function

    ''' <summary>
    ''' Returns the sender name from the first row. It gives "" when the column is NULL or still
    ''' holds the seeded default.
    ''' </summary>
    Public Shared Function SELECT_SMTP_REMITENTE() As String

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd As New SqlCommand("SELECT SMTP_REMITENTE FROM PARAMETROS", cnn)

                Dim dr = cmd.ExecuteReader
                dr.Read()

                Dim remitente = dr.Item(0).ToString
                dr.Close()

                Return remitente

            End Using

        End Using

    End Function

    ''' <summary>
    ''' CBool(ExecuteScalar()) gives True for the seeded row and False for an empty table, and it
    ''' throws for a NULL column. The setter below stores only Booleans.
    ''' </summary>
    Public Shared Function SELECT_LI_CALCULO_IVA_VENTAS_AUTOMATICO() As Boolean

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd As New SqlCommand("SELECT LI_CALCULO_IVA_VENTAS_AUTOMATICO FROM PARAMETROS", cnn)

                Return CBool(cmd.ExecuteScalar())

            End Using

        End Using

    End Function

    ''' <summary>
    ''' Mirrors SELECT_LI_CALCULO_IVA_VENTAS_AUTOMATICO for the purchases switch, with the same
    ''' True, False and exception outcomes.
    ''' </summary>
    Public Shared Function SELECT_LI_CALCULO_IVA_COMPRAS_AUTOMATICO() As Boolean

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd As New SqlCommand("SELECT LI_CALCULO_IVA_COMPRAS_AUTOMATICO FROM PARAMETROS", cnn)

                Return CBool(cmd.ExecuteScalar())

            End Using

        End Using

    End Function

    ''' <summary>
    ''' Overwrites all seven SMTP columns in every row at once. There is no partial update, so
    ''' callers pass the current values for fields they do not change. The port is stored as given,
    ''' so passing Integer.MinValue stores that number rather than NULL.
    ''' </summary>
    Public Shared Sub UPDATE_SMTP(remitente As String, email As String, usuario As String, password As String, host As String, puerto As Integer, enable_ssl As Boolean)

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            ' Every row is updated. If the table has no rows, the statement affects nothing and
            ' raises no error.
            Using cmd As New SqlCommand("UPDATE PARAMETROS SET " &
                                         "SMTP_EMAIL = @SMTP_EMAIL, " &
                                         "SMTP_USUARIO = @SMTP_USUARIO, " &
                                         "SMTP_PASSWORD = @SMTP_PASSWORD, " &
                                         "SMTP_HOST = @SMTP_HOST, " &
                                         "SMTP_PUERTO = @SMTP_PUERTO, " &
                                         "SMTP_ENABLE_SSL = @SMTP_ENABLE_SSL, " &
                                         "SMTP_REMITENTE = @SMTP_REMITENTE", cnn)

                ' Parameters are matched by name, so adding them in a different order from the SET
                ' list is harmless. Each name must still match its placeholder exactly.
                cmd.Parameters.AddWithValue("@SMTP_REMITENTE", remitente)
                cmd.Parameters.AddWithValue("@SMTP_EMAIL", email)
                cmd.Parameters.AddWithValue("@SMTP_USUARIO", usuario)
                cmd.Parameters.AddWithValue("@SMTP_PASSWORD", password)
                cmd.Parameters.AddWithValue("@SMTP_HOST", host)
                cmd.Parameters.AddWithValue("@SMTP_PUERTO", puerto)
                cmd.Parameters.AddWithValue("@SMTP_ENABLE_SSL", enable_ssl)

                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Resets the limit columns to the class constants. Indices 6 and 7 receive 0, which is not the
    ''' sentinel, so here they are stored as 0, while INSERT leaves them NULL.
    ''' </summary>
    Public Shared Sub UPDATE_SIJP_TOPES()

        UPDATE_SIJP_TOPES(SICOSS_REMUNERACION_MINIMO_1, SICOSS_REMUNERACION_MINIMO_2, SICOSS_REMUNERACION_MINIMO_3, SICOSS_REMUNERACION_MINIMO_4, SICOSS_REMUNERACION_MINIMO_5, 0, 0, SICOSS_REMUNERACION_MINIMO_8, SICOSS_REMUNERACION_MINIMO_9, SICOSS_REMUNERACION_MINIMO_10, SICOSS_REMUNERACION_MINIMO_11,
                          SICOSS_REMUNERACION_MAXIMO_1, SICOSS_REMUNERACION_MAXIMO_2, SICOSS_REMUNERACION_MAXIMO_3, SICOSS_REMUNERACION_MAXIMO_4, SICOSS_REMUNERACION_MAXIMO_5, 0, 0, SICOSS_REMUNERACION_MAXIMO_8, SICOSS_REMUNERACION_MAXIMO_9, SICOSS_REMUNERACION_MAXIMO_10, SICOSS_REMUNERACION_MAXIMO_11)

    End Sub

    ''' <summary>
    ''' Writes all 22 limit columns in one UPDATE over every row. An argument equal to
    ''' Decimal.MinValue is stored as NULL. Any other value, including 0 and negatives, is stored as
    ''' it is.
    ''' </summary>
    Public Shared Sub UPDATE_SIJP_TOPES(remuneracion_minimo_1 As Decimal, remuneracion_minimo_2 As Decimal, remuneracion_minimo_3 As Decimal, remuneracion_minimo_4 As Decimal, remuneracion_minimo_5 As Decimal, remuneracion_minimo_6 As Decimal, remuneracion_minimo_7 As Decimal, remuneracion_minimo_8 As Decimal, remuneracion_minimo_9 As Decimal, remuneracion_minimo_10 As Decimal, remuneracion_minimo_11 As Decimal, remuneracion_maximo_1 As Decimal, remuneracion_maximo_2 As Decimal, remuneracion_maximo_3 As Decimal, remuneracion_maximo_4 As Decimal, remuneracion_maximo_5 As Decimal, remuneracion_maximo_6 As Decimal, remuneracion_maximo_7 As Decimal, remuneracion_maximo_8 As Decimal, remuneracion_maximo_9 As Decimal, remuneracion_maximo_10 As Decimal, remuneracion_maximo_11 As Decimal)

        ' Uses a fresh connection with no transaction, so the statement commits on its own.
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            ' The SET list names every limit column, so the command needs all 22 parameters added
            ' below or the server rejects it.
            Dim updatestr = "UPDATE PARAMETROS SET " &
                "SICOSS_REMUNERACION_MINIMO_1 = @SICOSS_REMUNERACION_MINIMO_1, " &
                "SICOSS_REMUNERACION_MINIMO_2 = @SICOSS_REMUNERACION_MINIMO_2, " &
                "SICOSS_REMUNERACION_MINIMO_3 = @SICOSS_REMUNERACION_MINIMO_3, " &
                "SICOSS_REMUNERACION_MINIMO_4 = @SICOSS_REMUNERACION_MINIMO_4, " &
                "SICOSS_REMUNERACION_MINIMO_5 = @SICOSS_REMUNERACION_MINIMO_5, " &
                "SICOSS_REMUNERACION_MINIMO_6 = @SICOSS_REMUNERACION_MINIMO_6, " &
                "SICOSS_REMUNERACION_MINIMO_7 = @SICOSS_REMUNERACION_MINIMO_7, " &
                "SICOSS_REMUNERACION_MINIMO_8 = @SICOSS_REMUNERACION_MINIMO_8, " &
                "SICOSS_REMUNERACION_MINIMO_9 = @SICOSS_REMUNERACION_MINIMO_9, " &
                "SICOSS_REMUNERACION_MINIMO_10 = @SICOSS_REMUNERACION_MINIMO_10, " &
                "SICOSS_REMUNERACION_MINIMO_11 = @SICOSS_REMUNERACION_MINIMO_11, " &
                "SICOSS_REMUNERACION_MAXIMO_1 = @SICOSS_REMUNERACION_MAXIMO_1, " &
                "SICOSS_REMUNERACION_MAXIMO_2 = @SICOSS_REMUNERACION_MAXIMO_2, " &
                "SICOSS_REMUNERACION_MAXIMO_3 = @SICOSS_REMUNERACION_MAXIMO_3, " &
                "SICOSS_REMUNERACION_MAXIMO_4 = @SICOSS_REMUNERACION_MAXIMO_4, " &
                "SICOSS_REMUNERACION_MAXIMO_5 = @SICOSS_REMUNERACION_MAXIMO_5, " &
                "SICOSS_REMUNERACION_MAXIMO_6 = @SICOSS_REMUNERACION_MAXIMO_6, " &
                "SICOSS_REMUNERACION_MAXIMO_7 = @SICOSS_REMUNERACION_MAXIMO_7, " &
                "SICOSS_REMUNERACION_MAXIMO_8 = @SICOSS_REMUNERACION_MAXIMO_8, " &
                "SICOSS_REMUNERACION_MAXIMO_9 = @SICOSS_REMUNERACION_MAXIMO_9, " &
                "SICOSS_REMUNERACION_MAXIMO_10 = @SICOSS_REMUNERACION_MAXIMO_10, " &
                "SICOSS_REMUNERACION_MAXIMO_11 = @SICOSS_REMUNERACION_MAXIMO_11"

            Using cmd As New SqlCommand(updatestr, cnn)

                ' The sentinel test repeats for each argument. For example, a minimum of 3334.33
                ' binds the number, while Decimal.MinValue binds DBNull.
                If remuneracion_minimo_1 <> Decimal.MinValue Then
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_1", remuneracion_minimo_1)
                Else
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_1", DBNull.Value)
                End If

                If remuneracion_minimo_2 <> Decimal.MinValue Then
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_2", remuneracion_minimo_2)
                Else
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_2", DBNull.Value)
                End If

                If remuneracion_minimo_3 <> Decimal.MinValue Then
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_3", remuneracion_minimo_3)
                Else
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_3", DBNull.Value)
                End If

                If remuneracion_minimo_4 <> Decimal.MinValue Then
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_4", remuneracion_minimo_4)
                Else
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_4", DBNull.Value)
                End If

                If remuneracion_minimo_5 <> Decimal.MinValue Then
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_5", remuneracion_minimo_5)
                Else
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_5", DBNull.Value)
                End If

                ' Unlike in INSERT, indices 6 and 7 come from the arguments and follow the same
                ' sentinel rule.
                If remuneracion_minimo_6 <> Decimal.MinValue Then
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_6", remuneracion_minimo_6)
                Else
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_6", DBNull.Value)
                End If

                If remuneracion_minimo_7 <> Decimal.MinValue Then
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_7", remuneracion_minimo_7)
                Else
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_7", DBNull.Value)
                End If

                If remuneracion_minimo_8 <> Decimal.MinValue Then
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_8", remuneracion_minimo_8)
                Else
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_8", DBNull.Value)
                End If

                If remuneracion_minimo_9 <> Decimal.MinValue Then
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_9", remuneracion_minimo_9)
                Else
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_9", DBNull.Value)
                End If

                If remuneracion_minimo_10 <> Decimal.MinValue Then
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_10", remuneracion_minimo_10)
                Else
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_10", DBNull.Value)
                End If

                If remuneracion_minimo_11 <> Decimal.MinValue Then
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_11", remuneracion_minimo_11)
                Else
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_11", DBNull.Value)
                End If

                ' The maximums follow the same rule. A maximum stored as NULL here is later read
                ' back as 0 by SICOSS_REMUNERACION_MAXIMO.
                If remuneracion_maximo_1 <> Decimal.MinValue Then
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_1", remuneracion_maximo_1)
                Else
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_1", DBNull.Value)
                End If

                If remuneracion_maximo_2 <> Decimal.MinValue Then
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_2", remuneracion_maximo_2)
                Else
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_2", DBNull.Value)
                End If

                If remuneracion_maximo_3 <> Decimal.MinValue Then
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_3", remuneracion_maximo_3)
                Else
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_3", DBNull.Value)
                End If

                If remuneracion_maximo_4 <> Decimal.MinValue Then
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_4", remuneracion_maximo_4)
                Else
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_4", DBNull.Value)
                End If

                If remuneracion_maximo_5 <> Decimal.MinValue Then
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_5", remuneracion_maximo_5)
                Else
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_5", DBNull.Value)
                End If

                If remuneracion_maximo_6 <> Decimal.MinValue Then
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_6", remuneracion_maximo_6)
                Else
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_6", DBNull.Value)
                End If

                If remuneracion_maximo_7 <> Decimal.MinValue Then
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_7", remuneracion_maximo_7)
                Else
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_7", DBNull.Value)
                End If

                If remuneracion_maximo_8 <> Decimal.MinValue Then
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_8", remuneracion_maximo_8)
                Else
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_8", DBNull.Value)
                End If

                If remuneracion_maximo_9 <> Decimal.MinValue Then
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_9", remuneracion_maximo_9)
                Else
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_9", DBNull.Value)
                End If

                If remuneracion_maximo_10 <> Decimal.MinValue Then
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_10", remuneracion_maximo_10)
                Else
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_10", DBNull.Value)
                End If

                If remuneracion_maximo_11 <> Decimal.MinValue Then
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_11", remuneracion_maximo_11)
                Else
                    cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_11", DBNull.Value)
                End If

                ' The affected row count is not checked. On an empty table the UPDATE changes
                ' nothing and raises no error.
                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Reads the minimum for index i. The index is concatenated into the column name, so only 1 to
    ''' 11 name an existing column. Any other i makes the server raise a SqlException for an invalid
    ''' column name.
    ''' </summary>
    Public Shared ReadOnly Property SICOSS_REMUNERACION_MINIMO(i As Integer) As Decimal
        Get
            Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                cnn.Open()

                Using cmd As New SqlCommand("SELECT SICOSS_REMUNERACION_MINIMO_" & i & " FROM PARAMETROS", cnn)
                    Dim dr = cmd.ExecuteReader()

                    ' An empty table and a NULL column both yield Decimal.MinValue, the same
                    ' sentinel the writers turn into NULL.
                    If dr.Read() Then
                        If dr.Item(0) IsNot DBNull.Value Then
                            ' In VB, assigning to the property name inside Get sets its return
                            ' value. Example: MINIMO(4) on a freshly seeded row returns 4448.64.
                            SICOSS_REMUNERACION_MINIMO = CDec(dr.Item(0))
                        Else
                            ' Example: after UPDATE_SIJP_TOPES with remuneracion_minimo_6 =
                            ' Decimal.MinValue, MINIMO(6) reads NULL and returns Decimal.MinValue.
                            SICOSS_REMUNERACION_MINIMO = Decimal.MinValue
                        End If
                    Else
                        ' Read returns False only when PARAMETROS has no rows.
                        SICOSS_REMUNERACION_MINIMO = Decimal.MinValue
                    End If

                    dr.Close()

                End Using

            End Using

        End Get
    End Property

    Public Shared ReadOnly Property SICOSS_REMUNERACION_MAXIMO(i As Integer) As Decimal
        Get
            Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                cnn.Open()

                ' Binding i as a parameter keeps the SQL text fixed, and the CASE picks the column
                ' on the server.
                Dim query = "
                SELECT 
                    CASE @i 
                        WHEN 1 THEN SICOSS_REMUNERACION_MAXIMO_1
                        WHEN 2 THEN SICOSS_REMUNERACION_MAXIMO_2
                        WHEN 3 THEN SICOSS_REMUNERACION_MAXIMO_3
                        WHEN 4 THEN SICOSS_REMUNERACION_MAXIMO_4
                        WHEN 5 THEN SICOSS_REMUNERACION_MAXIMO_5
                        WHEN 6 THEN SICOSS_REMUNERACION_MAXIMO_6
                        WHEN 7 THEN SICOSS_REMUNERACION_MAXIMO_7
                        WHEN 8 THEN SICOSS_REMUNERACION_MAXIMO_8
                        WHEN 9 THEN SICOSS_REMUNERACION_MAXIMO_9
                        WHEN 10 THEN SICOSS_REMUNERACION_MAXIMO_10
                        WHEN 11 THEN SICOSS_REMUNERACION_MAXIMO_11
                    END AS VALOR
                FROM PARAMETROS"

                Using cmd As New SqlCommand(query, cnn)
                    cmd.Parameters.AddWithValue("@i", i)

                    ' With an empty table ExecuteScalar returns Nothing. Nothing passes the DBNull
                    ' test, and CDec(Nothing) then gives 0.
                    Dim valor = cmd.ExecuteScalar()

                    ' DBNull.Value is a singleton, so this reference comparison detects a NULL
                    ' result.
                    If valor IsNot DBNull.Value Then
                        Return CDec(valor)
                    Else
                        ' Example: on the seeded row MAXIMO(2) is NULL and returns 0. A stored
                        ' NULL and a stored 0 therefore read back the same.
                        Return 0
                    End If

                End Using

            End Using

        End Get
    End Property

    ''' <summary>
    ''' Sets CUIT in every row. The column holds at most 11 characters, and the parameter takes the
    ''' string's full length. A longer string makes the server reject the update with a truncation
    ''' error.
    ''' </summary>
    Public Shared Sub UPDATE_CUIT(CUIT As String)

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd As New SqlCommand("UPDATE PARAMETROS SET CUIT = @CUIT", cnn)

                cmd.Parameters.AddWithValue("@CUIT", CUIT)

                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' On an empty table ExecuteScalar returns Nothing, and calling ToString on it throws
    ''' NullReferenceException. A NULL CUIT gives "" via DBNull.
    ''' </summary>
    Public Shared Function SELECT_CUIT() As String

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd As New SqlCommand("SELECT CUIT FROM PARAMETROS", cnn)

                Return cmd.ExecuteScalar.ToString()

            End Using

        End Using

    End Function

    ''' <summary>
    ''' Writes the certificate bytes and its password in one statement over every row, so the pair
    ''' changes as a unit. The password column holds up to 30 characters.
    ''' </summary>
    Public Shared Sub UPDATE_PASSWORD_CERTIFICADO_X509(Certificado As Byte(), password_certificado As String)

        'no se debe encriptar dado que se lo utiliza para usar el certificado a traves 
        'de la libreria Melrilia_Servicios_Cliente


        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            ' No WHERE clause, as with the other setters.
            Using cmd As New SqlCommand("UPDATE PARAMETROS SET CERTIFICADO_X509 = @CERTIFICADO_X509, PASSWORD_CERTIFICADO_X509 = @PASSWORD_CERTIFICADO_X509", cnn)

                ' The byte array is bound as it is. SELECT_CERTIFICADO_X509 later loads it with
                ' the password stored beside it.
                cmd.Parameters.AddWithValue("@CERTIFICADO_X509", Certificado)
                cmd.Parameters.AddWithValue("@PASSWORD_CERTIFICADO_X509", password_certificado)

                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Reads the stored password and copies it character by character into a SecureString. A NULL
    ''' column gives an empty SecureString. An empty table makes ToString on Nothing throw
    ''' NullReferenceException.
    ''' </summary>
    Public Shared Function SELECT_PASSWORD_CERTIFICADO_X509() As SecureString

        Dim password As String
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd As New SqlCommand("SELECT PASSWORD_CERTIFICADO_X509 FROM PARAMETROS", cnn)

                ' The Using blocks close the connection before the SecureString is built.
                password = cmd.ExecuteScalar.ToString()

            End Using

        End Using

        ' Characters are appended one at a time because SecureString has no constructor that takes
        ' a String.
        Dim securePassword As New SecureString()
        For Each c As Char In password.ToCharArray()
            securePassword.AppendChar(c)
        Next
        ' After MakeReadOnly, any attempt by a caller to append to or clear the returned password
        ' throws InvalidOperationException.
        securePassword.MakeReadOnly()

        Return securePassword


    End Function

    ''' <summary>
    ''' Loads the stored certificate, or returns Nothing when the table is empty or the column is
    ''' NULL. The password comes from SELECT_PASSWORD_CERTIFICADO_X509, so both columns must have
    ''' been written by UPDATE_PASSWORD_CERTIFICADO_X509.
    ''' </summary>
    Public Shared Function SELECT_CERTIFICADO_X509() As X509Certificate2
        ' This initial empty certificate is replaced in every branch below, so callers never
        ' receive it.
        Dim certificado As New X509Certificate2

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd As New SqlCommand("SELECT CERTIFICADO_X509 FROM PARAMETROS", cnn)

                Dim dr = cmd.ExecuteReader()

                If dr.Read() Then

                    ' IsDBNull catches the NULL that INSERT leaves in place until a certificate is
                    ' stored.
                    If Not IsDBNull(dr.Item(0)) Then
                        Dim data As Byte() = CType(dr.Item(0), Byte())
                        ' The password is read over its own connection. This connection still has
                        ' its reader open, and SqlClient allows no second command on it without
                        ' MARS. PersistKeySet keeps the private key in the key store after the
                        ' object is disposed. A wrong password makes the load throw
                        ' CryptographicException.
                        certificado = New X509Certificate2(data, SELECT_PASSWORD_CERTIFICADO_X509(), X509KeyStorageFlags.PersistKeySet)
                    Else
                        ' A NULL column means no certificate has been saved yet.
                        certificado = Nothing
                    End If
                Else
                    ' There is no row at all, for example before CREATE has run its INSERT.
                    certificado = Nothing
                End If

            End Using

            ' Returning inside the Using still disposes the connection, which also closes the
            ' reader left open above.
            Return certificado
        End Using
    End Function

    ''' <summary>
    ''' Sets the sales IVA switch in every row. SELECT_LI_CALCULO_IVA_VENTAS_AUTOMATICO reads it
    ''' back.
    ''' </summary>
    Public Shared Sub UPDATE_LI_CALCULO_IVA_VENTAS_AUTOMATICO(LI_CALCULO_IVA_VENTAS_AUTOMATICO As Boolean)

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            ' No WHERE clause: every row receives the new flag, and an empty table raises no
            ' error.
            Using cmd As New SqlCommand("UPDATE PARAMETROS SET LI_CALCULO_IVA_VENTAS_AUTOMATICO = @LI_CALCULO_IVA_VENTAS_AUTOMATICO", cnn)

                cmd.Parameters.AddWithValue("@LI_CALCULO_IVA_VENTAS_AUTOMATICO", LI_CALCULO_IVA_VENTAS_AUTOMATICO)

                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Sets the purchases IVA switch in every row, mirroring the sales version.
    ''' </summary>
    Public Shared Sub UPDATE_LI_CALCULO_IVA_COMPRAS_AUTOMATICO(LI_CALCULO_IVA_COMPRAS_AUTOMATICO As Boolean)

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd As New SqlCommand("UPDATE PARAMETROS SET LI_CALCULO_IVA_COMPRAS_AUTOMATICO = @LI_CALCULO_IVA_COMPRAS_AUTOMATICO", cnn)

                cmd.Parameters.AddWithValue("@LI_CALCULO_IVA_COMPRAS_AUTOMATICO", LI_CALCULO_IVA_COMPRAS_AUTOMATICO)

                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Overwrites, in every row, the backup path given at CREATE time. The column holds up to 1024
    ''' characters.
    ''' </summary>
    Public Shared Sub UPDATE_PATH_BACKUP(path_backup As String)

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            ' Like INSERT, this needs a non-Nothing path, or the parameter has no value and the
            ' server rejects the statement.
            Using cmd As New SqlCommand("UPDATE PARAMETROS SET PATH_BACKUP = @PATH_BACKUP", cnn)

                cmd.Parameters.AddWithValue("@PATH_BACKUP", path_backup)

                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Returns the backup path. NULL becomes "" through DBNull, while an empty table throws
    ''' NullReferenceException from ToString on Nothing.
    ''' </summary>
    Public Shared Function SELECT_PATH_BACKUP() As String

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd As New SqlCommand("SELECT PATH_BACKUP FROM PARAMETROS", cnn)

                Return cmd.ExecuteScalar.ToString()

            End Using

        End Using

    End Function

End Class
