' Defines and seeds SQL Server lookup tables that map small numeric codes to descriptions:
' concept, IIBB condition, sale condition, document, person and IVA condition types. Each class
' follows the same order. CREATE runs its CREATE TABLE inside the caller's transaction, then calls
' its initializer, which deletes every row and reinserts a fixed list through the class's insert
' method on that same transaction. The read functions instead open their own connection from
' CADENA_CONEXION_SQLSERVER and join no transaction, so they see the seeded rows only once the
' caller commits. The document and IVA condition tables also keep a second code, TIPO_AFIP, and
' offer lookups in both directions.
Imports System.Data.SqlClient


Public Class oLI_TIPOS_CONCEPTO_FE

    ''' <summary>
    ''' Table creation and seeding share the caller's transaction and connection, so a rollback
    ''' undoes both; CREATE TABLE fails if the table already exists.
    ''' </summary>
    Public Shared Sub CREATE(trs As SqlTransaction)

        ' TIPO is a TINYINT primary key, so codes range from 0 to 255 and each may appear only
        ' once.
        Dim sql As String = "CREATE TABLE LI_TIPOS_CONCEPTO_FE (TIPO TINYINT NOT NULL, DESCRIPCION NVARCHAR(60), CONSTRAINT PK_LI_TIPOS_CONCEPTO_FE PRIMARY KEY CLUSTERED (TIPO))"

        Using cmd_create As New SqlCommand(sql, trs.Connection, trs)
            cmd_create.ExecuteNonQuery()
        End Using

        INICIALIZA_TIPOS_CONCEPTO_FE(trs)

    End Sub

    ''' <summary>
    ''' Runs on the caller's transaction and connection; inserting a TIPO that is already present
    ''' violates the primary key and throws, which is why the initializer deletes all rows first.
    ''' </summary>
    Public Shared Sub INSERT_TIPOS_CONCEPTO_FE(ByVal trs As SqlTransaction, tipo As Byte, descripcion As String)
        Dim sql As String = "INSERT INTO LI_TIPOS_CONCEPTO_FE (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)"
        Using cmd As New SqlCommand(sql, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.ExecuteNonQuery()
        End Using
    End Sub


    ''' <summary>
    ''' The result of Read is not checked, so a code with no row makes the item access throw instead
    ''' of returning something; a NULL DESCRIPCION comes back as an empty string, since DBNull's
    ''' ToString is empty.
    ''' </summary>
    Shared Function SELECT_DESCRIPCION(ByVal tipo As Byte) As String

        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Using cmd As SqlCommand = New SqlCommand("SELECT DESCRIPCION FROM LI_TIPOS_CONCEPTO_FE WHERE TIPO = @TIPO", cnn)
                cmd.Parameters.AddWithValue("@TIPO", tipo)
                Dim dr As SqlDataReader = cmd.ExecuteReader
                dr.Read()

                SELECT_DESCRIPCION = dr.Item(0).ToString()

                dr.Close()
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Clearing the table first lets this run again on an existing table without key collisions;
    ''' afterwards codes 1 to 4 are the only rows.
    ''' </summary>
    Public Shared Sub INICIALIZA_TIPOS_CONCEPTO_FE(trs As SqlTransaction)

        Using cmd_delete As New SqlCommand("DELETE FROM LI_TIPOS_CONCEPTO_FE", trs.Connection, trs)
            cmd_delete.ExecuteNonQuery()
        End Using

        INSERT_TIPOS_CONCEPTO_FE(trs, 1, "Producto / Exportación definitiva de bienes")
        INSERT_TIPOS_CONCEPTO_FE(trs, 2, "Servicios")
        INSERT_TIPOS_CONCEPTO_FE(trs, 3, "Productos y Servicios")
        INSERT_TIPOS_CONCEPTO_FE(trs, 4, "Otro")

    End Sub

End Class

Public Class oLI_TIPOS_CONDICION_IIBB

    ''' <summary>
    ''' Same create-then-seed order as the other classes; the table must not exist yet.
    ''' </summary>
    Public Shared Sub CREATE(trs As SqlTransaction)

        Dim sql As String = "CREATE TABLE LI_TIPOS_CONDICION_IIBB (TIPO TINYINT NOT NULL, DESCRIPCION NVARCHAR(60), CONSTRAINT PK_LI_TIPOS_CONDICION_IIBB_CLIENTES PRIMARY KEY CLUSTERED (TIPO))"

        Using cmd_create As New SqlCommand(sql, trs.Connection, trs)
            cmd_create.ExecuteNonQuery()
        End Using

        INICIALIZA(trs)

    End Sub

    ''' <summary>
    ''' The enum value is stored in the TINYINT TIPO column, so the enum's member values must fall
    ''' between 0 and 255.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction, tipo As mLI_TIPOS.LI_TiposCondicionIIBBENUM, descripcion As String)
        Dim sql As String = "INSERT INTO LI_TIPOS_CONDICION_IIBB (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)"
        Using cmd As New SqlCommand(sql, trs.Connection, trs)

            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.ExecuteNonQuery()

        End Using
    End Sub

    Shared Function SELECT_DESCRIPCION(ByVal tipo As mLI_TIPOS.LI_TiposCondicionIIBBENUM) As String

        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Using cmd As SqlCommand = New SqlCommand("SELECT DESCRIPCION FROM LI_TIPOS_CONDICION_IIBB WHERE TIPO = @TIPO", cnn)
                ' Cast to Byte so the parameter matches the TINYINT key.
                cmd.Parameters.AddWithValue("@TIPO", CType(tipo, Byte))
                Dim dr As SqlDataReader = cmd.ExecuteReader
                dr.Read()

                SELECT_DESCRIPCION = dr.Item(0).ToString()

                dr.Close()
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Nulo is inserted like any other member, with the placeholder "?", so a not-set code still
    ''' has a row and a description to look up.
    ''' </summary>
    Public Shared Sub INICIALIZA(trs As SqlTransaction)

        Using cmd_delete As New SqlCommand("DELETE FROM LI_TIPOS_CONDICION_IIBB", trs.Connection, trs)
            cmd_delete.ExecuteNonQuery()
        End Using

        INSERT(trs, mLI_TIPOS.LI_TiposCondicionIIBBENUM.Nulo, "?")
        INSERT(trs, mLI_TIPOS.LI_TiposCondicionIIBBENUM.Inscripto, "INSCRIPTO")
        INSERT(trs, mLI_TIPOS.LI_TiposCondicionIIBBENUM.Otro, "OTRO")
    End Sub

End Class

Public Class oTIPOS_CONDICION_VENTA

    Public Shared Sub CREATE(trs As SqlTransaction)

        Dim sql As String = "CREATE TABLE LI_TIPOS_CONDICION_VENTA (TIPO TINYINT NOT NULL, DESCRIPCION NVARCHAR(40), CONSTRAINT PK_LI_TIPOS_CONDICION_VENTA PRIMARY KEY CLUSTERED (TIPO))"

        Using cmd_create As New SqlCommand(sql, trs.Connection, trs)
            cmd_create.ExecuteNonQuery()
        End Using

        INICIALIZA(trs)

    End Sub

    Public Shared Sub INSERT(trs As SqlTransaction, tipo As Byte, descripcion As String)
        Dim sql As String = "INSERT INTO LI_TIPOS_CONDICION_VENTA (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)"
        Using cmd As New SqlCommand(sql, trs.Connection, trs)

            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.ExecuteNonQuery()

        End Using
    End Sub

    ''' <summary>
    ''' ExecuteScalar returns the first column of the first row, or Nothing when no row matches. An
    ''' unknown code therefore yields Nothing here, rather than the exception the reader-based
    ''' lookups raise.
    ''' </summary>
    Shared Function SELECT_DESCRIPCION(ByVal tipo As mLI_TIPOS.LI_TiposCondicionVentaENUM) As String

        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd As SqlCommand = New SqlCommand("SELECT DESCRIPCION FROM LI_TIPOS_CONDICION_VENTA WHERE TIPO = @TIPO", cnn)
                cmd.Parameters.AddWithValue("@TIPO", CType(tipo, Byte))
                SELECT_DESCRIPCION = cmd.ExecuteScalar
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Codes 1 and 2 are the only seeded rows; SELECT_DESCRIPCION looks up the enum by its numeric
    ''' value, so its members line up with these codes only by number.
    ''' </summary>
    Public Shared Sub INICIALIZA(trs As SqlTransaction)

        Using cmd_delete As New SqlCommand("DELETE FROM LI_TIPOS_CONDICION_VENTA", trs.Connection, trs)
            cmd_delete.ExecuteNonQuery()
        End Using

        INSERT(trs, 1, "CONTADO")
        INSERT(trs, 2, "CUENTA CORRIENTE")

    End Sub

End Class

Public Class oLI_TIPOS_DOCUMENTO

    Public Shared Sub CREATE(trs As SqlTransaction)

        ' TIPO is SMALLINT here, unlike the TINYINT keys of the other tables; TIPO_AFIP is a
        ' second numbering for each row, and ADMITE_PROVEEDOR is a per-row flag.
        Dim sql As String = "CREATE TABLE LI_TIPOS_DOCUMENTO (TIPO SMALLINT NOT NULL, DESCRIPCION NVARCHAR(40), TIPO_AFIP SMALLINT, ADMITE_PROVEEDOR BIT, CONSTRAINT PK_LI_TIPOS_DOCUMENTO PRIMARY KEY CLUSTERED (TIPO))"

        Using cmd_create As New SqlCommand(sql, trs.Connection, trs)
            cmd_create.ExecuteNonQuery()
        End Using

        INICIALIZA(trs)

    End Sub

    ''' <summary>
    ''' tipo_afip is stored exactly as given, including 0, unlike the IVA condition INSERT, which
    ''' stores 0 as NULL.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction, tipo As Short, descripcion As String, tipo_afip As Short, admite_proveedor As Boolean)
        Dim sql As String = "INSERT INTO LI_TIPOS_DOCUMENTO (TIPO, DESCRIPCION, TIPO_AFIP, ADMITE_PROVEEDOR) VALUES (@TIPO, @DESCRIPCION, @TIPO_AFIP, @ADMITE_PROVEEDOR)"
        Using cmd As New SqlCommand(sql, trs.Connection, trs)

            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.Parameters.AddWithValue("@TIPO_AFIP", tipo_afip)
            cmd.Parameters.AddWithValue("@ADMITE_PROVEEDOR", admite_proveedor)
            cmd.ExecuteNonQuery()

        End Using
    End Sub

    ''' <summary>
    ''' Counts rows rather than reading one, so it returns True for one or several matches. For
    ''' example, 80 (seeded on CUIT) gives True, and 0 also gives True because this table keeps 0 as
    ''' a value on CI POLICIA FEDERAL rather than NULL.
    ''' </summary>
    Shared Function EXISTE_TIPO_AFIP(ByVal tipo_afip As Integer) As Boolean

        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM LI_TIPOS_DOCUMENTO WHERE TIPO_AFIP = @TIPO_AFIP", cnn)
                cmd.Parameters.AddWithValue("@TIPO_AFIP", tipo_afip)
                EXISTE_TIPO_AFIP = CType(cmd.ExecuteScalar, Integer) > 0
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Maps the internal TIPO to TIPO_AFIP; for example, 3 (DNI) gives 96. With no matching row,
    ''' the unchecked Read makes the item access throw, and a NULL TIPO_AFIP would fail the Integer
    ''' conversion, though every seeded row has a value.
    ''' </summary>
    Shared Function SELECT_TIPO_AFIP(ByVal tipo As Integer) As Integer

        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Using cmd As SqlCommand = New SqlCommand("SELECT TIPO_AFIP FROM LI_TIPOS_DOCUMENTO WHERE TIPO = @TIPO", cnn)

                cmd.Parameters.AddWithValue("@TIPO", tipo)

                Dim dr As SqlDataReader = cmd.ExecuteReader
                dr.Read()

                SELECT_TIPO_AFIP = CType(dr.Item(0), Integer)

                dr.Close()

            End Using
        End Using

    End Function

    ''' <summary>
    ''' Reverse of SELECT_TIPO_AFIP; for example, 96 returns 3. When no row carries that code,
    ''' ExecuteScalar yields Nothing, which converts to the enum's zero value. The seeded TIPO_AFIP
    ''' codes are all distinct, so a match is unambiguous.
    ''' </summary>
    Shared Function SELECT_TIPO(ByVal tipo_afip As Integer) As mLI_TIPOS.LI_TiposDocumentoENUM

        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Using cmd As SqlCommand = New SqlCommand("SELECT TIPO FROM LI_TIPOS_DOCUMENTO WHERE TIPO_AFIP = @TIPO_AFIP", cnn)

                cmd.Parameters.AddWithValue("@TIPO_AFIP", tipo_afip)
                SELECT_TIPO = cmd.ExecuteScalar

            End Using

        End Using

    End Function

    Shared Function SELECT_DESCRIPCION(ByVal tipo As mLI_TIPOS.LI_TiposDocumentoENUM) As String

        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd As SqlCommand = New SqlCommand("SELECT DESCRIPCION FROM LI_TIPOS_DOCUMENTO WHERE TIPO = @TIPO", cnn)
                ' The enum is passed as Integer; the server compares it against the SMALLINT key.
                cmd.Parameters.AddWithValue("@TIPO", CType(tipo, Integer))
                Dim dr As SqlDataReader = cmd.ExecuteReader
                dr.Read()

                SELECT_DESCRIPCION = dr.Item(0).ToString()

                dr.Close()
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Fill adds the table's columns and rows to the new DataTable; an empty table still yields the
    ''' columns, with no rows.
    ''' </summary>
    Shared Function SELECT_ALL() As DataTable
        SELECT_ALL = New DataTable()
        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using da As New SqlDataAdapter("SELECT * FROM LI_TIPOS_DOCUMENTO", cnn)
                da.Fill(SELECT_ALL)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Seeds internal codes 1 to 37 plus 99. TIPO_AFIP is a separate numbering whose values overlap
    ''' the same range: CUIT is TIPO 1 but TIPO_AFIP 80, while CI Buenos Aires is TIPO 11 but
    ''' TIPO_AFIP 1, so the two must not be mixed. Only CUIT and CDI get ADMITE_PROVEEDOR set.
    ''' </summary>
    Public Shared Sub INICIALIZA(trs As SqlTransaction)

        Using cmd_delete As New SqlCommand("DELETE FROM LI_TIPOS_DOCUMENTO", trs.Connection, trs)
            cmd_delete.ExecuteNonQuery()
        End Using

        INSERT(trs, 1, "CUIT", 80, True)
        INSERT(trs, 2, "CUIL", 86, False)
        INSERT(trs, 3, "DNI", 96, False)
        INSERT(trs, 4, "LE", 89, False)
        INSERT(trs, 5, "LC", 90, False)
        INSERT(trs, 6, "CI EXTRANJERA", 91, False)
        INSERT(trs, 7, "CI POLICIA FEDERAL", 0, False)
        INSERT(trs, 8, "PASAPORTE", 94, False)
        INSERT(trs, 9, "CERTIFICADO DE MIGRACION", 30, False)
        INSERT(trs, 10, "CDI", 87, True)
        INSERT(trs, 11, "CI Buenos Aires", 1, False)
        INSERT(trs, 12, "CI Catamarca", 2, False)
        INSERT(trs, 13, "CI Córdoba", 3, False)
        INSERT(trs, 14, "CI Corrientes", 4, False)
        INSERT(trs, 15, "CI Entre Ríos", 5, False)
        INSERT(trs, 16, "CI Jujuy", 6, False)
        INSERT(trs, 17, "CI Mendoza", 7, False)
        INSERT(trs, 18, "CI La Rioja", 8, False)
        INSERT(trs, 19, "CI Salta", 9, False)
        INSERT(trs, 20, "CI San Juan", 10, False)
        INSERT(trs, 21, "CI San Luis", 11, False)
        INSERT(trs, 22, "CI Santa Fe", 12, False)
        INSERT(trs, 23, "CI Santiago del Estero", 13, False)
        INSERT(trs, 24, "CI Tucumán", 14, False)
        INSERT(trs, 25, "CI Chaco", 16, False)
        INSERT(trs, 26, "CI Chubut", 17, False)
        INSERT(trs, 27, "CI Formosa", 18, False)
        INSERT(trs, 28, "CI Misiones", 19, False)
        INSERT(trs, 29, "CI Neuquén", 20, False)
        INSERT(trs, 30, "CI La Pampa", 21, False)
        INSERT(trs, 31, "CI Río Negro", 22, False)
        INSERT(trs, 32, "CI Santa Cruz", 23, False)
        INSERT(trs, 33, "CI Tierra del Fuego", 24, False)
        INSERT(trs, 34, "EN TRAMITE", 92, False)
        INSERT(trs, 35, "ACTA NACIMIENTO", 93, False)
        INSERT(trs, 36, "CI Bs. As. RNP", 95, False)
        INSERT(trs, 37, "Usado por Anses para Padrón", 88, False)
        INSERT(trs, 99, "SIN IDENTIFICAR", 99, False)

    End Sub

End Class

Public Class oTIPOS_PERSONA

    Public Shared Sub CREATE(trs As SqlTransaction)

        Dim sql As String = "CREATE TABLE LI_TIPOS_PERSONA (TIPO TINYINT NOT NULL, DESCRIPCION NVARCHAR(40), CONSTRAINT PK_LI_TIPOS_PERSONA PRIMARY KEY CLUSTERED (TIPO))"

        Using cmd_create As New SqlCommand(sql, trs.Connection, trs)
            cmd_create.ExecuteNonQuery()
        End Using

        ' As in the other classes, the table is seeded right after creation in the same
        ' transaction.
        INICIALIZA_TIPOS_PERSONA(trs)

    End Sub

    Public Shared Sub INSERT_TIPOS_PERSONA(trs As SqlTransaction, tipo As Byte, descripcion As String)
        Dim sql As String = "INSERT INTO LI_TIPOS_PERSONA (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)"
        Using cmd As New SqlCommand(sql, trs.Connection, trs)

            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.ExecuteNonQuery()

        End Using
    End Sub

    ''' <summary>
    ''' Clears the table, then seeds only codes 1 and 2.
    ''' </summary>
    Public Shared Sub INICIALIZA_TIPOS_PERSONA(trs As SqlTransaction)

        Using cmd_delete As New SqlCommand("DELETE FROM LI_TIPOS_PERSONA", trs.Connection, trs)
            cmd_delete.ExecuteNonQuery()
        End Using

        INSERT_TIPOS_PERSONA(trs, 1, "FISICA")
        INSERT_TIPOS_PERSONA(trs, 2, "JURIDICA")

    End Sub

End Class

Public Class oLI_TIPOS_CONDICION_IVA

    Public Shared Sub CREATE(trs As SqlTransaction)

        ' TIPO_AFIP is nullable, and INSERT relies on that to store a code of 0 as NULL.
        Dim sql As String = "CREATE TABLE LI_TIPOS_CONDICION_IVA (TIPO TINYINT NOT NULL, DESCRIPCION NVARCHAR(40), DESCRIPCION_CORTA NVARCHAR(10), TIPO_AFIP TINYINT, CONSTRAINT PK_LI_TIPOS_CONDICION_IVA_CLIENTE PRIMARY KEY CLUSTERED (TIPO))"

        Using cmd_create As New SqlCommand(sql, trs.Connection, trs)
            cmd_create.ExecuteNonQuery()
        End Using

        INICIALIZA(trs)

    End Sub

    Public Shared Sub INSERT(trs As SqlTransaction, tipo As Byte, descripcion As String, descripcion_corta As String, tipo_afip As Byte)
        Dim sql As String = "INSERT INTO LI_TIPOS_CONDICION_IVA (TIPO, DESCRIPCION, DESCRIPCION_CORTA, TIPO_AFIP) VALUES (@TIPO, @DESCRIPCION, @DESCRIPCION_CORTA, @TIPO_AFIP)"
        Using cmd As New SqlCommand(sql, trs.Connection, trs)

            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.Parameters.AddWithValue("@DESCRIPCION_CORTA", descripcion_corta)
            ' The Byte is used as a Boolean: any nonzero code is stored as given, and 0 becomes
            ' NULL. So seeded row 6 (IVA EXENTO EXPORTACION) ends up with a NULL TIPO_AFIP.
            If tipo_afip Then
                cmd.Parameters.AddWithValue("@TIPO_AFIP", tipo_afip)
            Else
                cmd.Parameters.AddWithValue("@TIPO_AFIP", DBNull.Value)
            End If

            cmd.ExecuteNonQuery()

        End Using
    End Sub

    ''' <summary>
    ''' An unknown code returns an empty string instead of throwing. The column is read by name,
    ''' which the reader matches case-insensitively when no exact match exists.
    ''' </summary>
    Shared Function DESCRIPCION(tipo As mLI_TIPOS.LI_TiposCondicionIVAENUM) As String

        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Using cmd As SqlCommand = New SqlCommand("SELECT DESCRIPCION FROM LI_TIPOS_CONDICION_IVA WHERE TIPO = @TIPO", cnn)

                cmd.Parameters.AddWithValue("@TIPO", CType(tipo, Byte))
                Dim dr As SqlDataReader = cmd.ExecuteReader
                If dr.Read Then

                    DESCRIPCION = dr("descripcion").ToString

                Else

                    DESCRIPCION = ""

                End If

            End Using
        End Using

    End Function

    ''' <summary>
    ''' Returns 0 both for an unknown code and for a row whose TIPO_AFIP is NULL, so the two cases
    ''' look the same to a caller; for example, code 6 returns 0.
    ''' </summary>
    Shared Function TIPO_AFIP(tipo As mLI_TIPOS.LI_TiposCondicionIVAENUM) As Byte

        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Using cmd As SqlCommand = New SqlCommand("SELECT TIPO_AFIP FROM LI_TIPOS_CONDICION_IVA WHERE TIPO = @TIPO", cnn)

                cmd.Parameters.AddWithValue("@TIPO", CType(tipo, Byte))
                Dim dr As SqlDataReader = cmd.ExecuteReader
                If dr.Read Then

                    ' A NULL code stands for the code 0 that INSERT stores as NULL.
                    If IsDBNull(dr("tipo_afip")) Then
                        TIPO_AFIP = 0
                    Else
                        TIPO_AFIP = CType(dr("tipo_afip"), Byte)
                    End If

                Else

                    TIPO_AFIP = 0

                End If

            End Using
        End Using

    End Function

    ''' <summary>
    ''' A tipo_afip of 0 never matches, because WHERE TIPO_AFIP = 0 does not match the NULL stored
    ''' for row 6, so the result falls back to Nulo. Code 7 matches rows 12, 13 and 15; only the
    ''' first row read is used and the query sets no order, so which of them comes back is not
    ''' fixed.
    ''' </summary>
    Shared Function TIPO(tipo_afip As Byte) As mLI_TIPOS.LI_TiposCondicionIVAENUM

        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Using cmd As SqlCommand = New SqlCommand("SELECT TIPO FROM LI_TIPOS_CONDICION_IVA WHERE TIPO_AFIP = @TIPO_AFIP", cnn)

                cmd.Parameters.AddWithValue("@TIPO_AFIP", tipo_afip)
                Dim dr As SqlDataReader = cmd.ExecuteReader()
                If dr.Read Then

                    ' The Byte from the TIPO column becomes the enum by its numeric value.
                    TIPO = CType(dr("TIPO"), Byte)

                Else

                    TIPO = mLI_TIPOS.LI_TiposCondicionIVAENUM.Nulo

                End If
                dr.Close()

            End Using

        End Using

    End Function

    ''' <summary>
    ''' Same lookup as TIPO, but it returns a plain Byte, with 0 when nothing matches; the Short
    ''' input is widened to Integer for the parameter, and the same code-7 ambiguity applies.
    ''' </summary>
    Shared Function CLIENTE_TIPO(ByVal tipo_afip As Short) As Byte

        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Using cmd As SqlCommand = New SqlCommand("SELECT TIPO FROM LI_TIPOS_CONDICION_IVA WHERE TIPO_AFIP = @TIPO_AFIP", cnn)

                cmd.Parameters.AddWithValue("@TIPO_AFIP", CType(tipo_afip, Integer))
                Dim dr As SqlDataReader = cmd.ExecuteReader()
                If dr.Read Then

                    CLIENTE_TIPO = CType(dr("tipo"), Byte)

                Else

                    CLIENTE_TIPO = 0

                End If

            End Using
        End Using

    End Function

    ''' <summary>
    ''' Seeds codes 1 to 13 and 15, so 14 has no row. TIPO and TIPO_AFIP are separate numberings:
    ''' RESPONSABLE MONOTRIBUTO is TIPO 2 but TIPO_AFIP 6, while RESPONSABLE INSCRIPTO is 1 in both.
    ''' </summary>
    Public Shared Sub INICIALIZA(trs As SqlTransaction)

        Using cmd_delete As New SqlCommand("DELETE FROM LI_TIPOS_CONDICION_IVA", trs.Connection, trs)
            cmd_delete.ExecuteNonQuery()
        End Using

        INSERT(trs, 1, "RESPONSABLE INSCRIPTO", "RI", 1)
        INSERT(trs, 2, "RESPONSABLE MONOTRIBUTO", "RM", 6)
        INSERT(trs, 3, "IVA SUJETO EXENTO", "EX", 4)
        INSERT(trs, 4, "IVA NO RESPONSABLE", "NR", 3)
        INSERT(trs, 5, "CONSUMIDOR FINAL", "CF", 5)
        INSERT(trs, 6, "IVA EXENTO EXPORTACION", "EE", 0)
        INSERT(trs, 7, "CLIENTE DEL EXTERIOR", "CE", 9)
        INSERT(trs, 8, "PEQUEÑO CONTRIBUYENTE EVENTUAL", "PCE", 12)
        INSERT(trs, 9, "PEQUEÑO CONTRIBUYENTE EVENTUAL SOCIAL", "PCES", 14)
        INSERT(trs, 10, "MONOTRIBUTO SOCIAL", "MS", 13)
        INSERT(trs, 11, "IVA LIVERADO LEY 19640", "IL", 10)
        INSERT(trs, 12, "SUJETO NO CATEGORIZADO", "NC", 7)
        INSERT(trs, 13, "RESPONSABLE NO INSCRIPTO", "NI", 7)
        INSERT(trs, 15, "IVA NO ALCANZADO", "NA", 7)

    End Sub

End Class
