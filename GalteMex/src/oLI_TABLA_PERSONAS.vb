' Data access for the LI_TABLA_PERSONAS table of people, each keyed by an integer REGISTRO and
' looked up mostly by document type plus document number. Creating the table and writing rows
' (CREATE, INSERT, UPDATE, the second EXISTE overload, and the F_MODI setter when given one) run
' on a caller's SqlTransaction and leave commit or rollback to that caller. The other readers and
' DELETE open their own connection from CADENA_CONEXION_SQLSERVER and close it when done. INSERT
' assigns REGISTRO itself as the current maximum plus one, because the table defines no identity
' column. The SQL property supplies a joined query with descriptive columns and a TEXTO_BUSCAR
' text column.
Imports System.Data.SqlClient

Public Class oLI_TABLA_PERSONAS

   ''' <summary>
   ''' Backing field for SQL. The getter rebuilds it on every read, so whatever value it held before
   ''' is replaced.
   ''' </summary>
   Private Shared _sQL As String
   Public Shared ReadOnly Property SQL() As String
      Get
         ' The three joins are LEFT JOINs, so a person whose IVA, document or province code has no
         ' match is still returned, with NULL descriptions. Each part of TEXTO_BUSCAR is wrapped
         ' in ISNULL. Under SQL Server's default setting, concatenating a NULL makes the whole
         ' result NULL, so without ISNULL one missing lookup would blank the entire search text.
         _sQL = "
         SELECT LI_TABLA_PERSONAS.*, 
         ISNULL(LI_TIPOS_DOCUMENTO.DESCRIPCION, '') + ' ' + ISNULL(LI_TABLA_PERSONAS.NUMERO_DOCUMENTO, '') + '' + ISNULL(LI_TABLA_PERSONAS.NOMBRE, '') + ' ' + ISNULL(LI_TIPOS_CONDICION_IVA.DESCRIPCION, '') + ' ' + ISNULL(LI_TIPOS_PROVINCIA.NOMBRE, '') AS TEXTO_BUSCAR,  
         LI_TIPOS_PROVINCIA.NOMBRE AS NOMBRE_PROVINCIA,  
         LI_TIPOS_CONDICION_IVA.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION_IVA,  
         LI_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO  
         FROM  
         LI_TABLA_PERSONAS  
         LEFT JOIN LI_TIPOS_CONDICION_IVA ON LI_TIPOS_CONDICION_IVA.TIPO = LI_TABLA_PERSONAS.TIPO_CONDICION_IVA  
         LEFT JOIN LI_TIPOS_DOCUMENTO ON LI_TIPOS_DOCUMENTO.TIPO = LI_TABLA_PERSONAS.TIPO_DOCUMENTO  
         LEFT JOIN LI_TIPOS_PROVINCIA ON LI_TIPOS_PROVINCIA.CODIGO = LI_TABLA_PERSONAS.CODIGO_PROVINCIA"
         Return _sQL
      End Get
   End Property

   ''' <summary>
   ''' Creates the table and its index inside the caller's transaction, so a rollback removes both.
   ''' It fails if the table already exists, because it issues a plain CREATE TABLE with no
   ''' existence check.
   ''' </summary>
   Public Shared Sub CREATE(trs As SqlTransaction)
      Dim sSQL As String
      sSQL = "CREATE TABLE LI_TABLA_PERSONAS " &
             "(" &
             "REGISTRO INT, " &
             "TIPO_DOCUMENTO SMALLINT, " &
             "NUMERO_DOCUMENTO NVARCHAR(15), " &
             "NOMBRE NVARCHAR(50), " &
             "TIPO_CONDICION_IVA TINYINT, " &
             "TIPO_CONDICION_IIBB TINYINT, " &
             "NUMERO_INSCRIPTO_IIBB NVARCHAR(15), " &
             "CALLE NVARCHAR(50), " &
             "NUMERO_CASA NVARCHAR(6), " &
             "PISO NVARCHAR(5), " &
             "DPTO NVARCHAR(5), " &
             "LOCALIDAD NVARCHAR(50), " &
             "CP NVARCHAR(6), " &
             "CODIGO_PROVINCIA SMALLINT, " &
             "CODIGO_CONCEPTO_COMPRA NVARCHAR(12), " &
             "F_ALTA DATETIME, " &
             "F_MODI DATETIME, " &
             "USUARIO NVARCHAR(30), " &
             "CONSTRAINT PK_LI_TABLA_PERSONAS PRIMARY KEY CLUSTERED (REGISTRO))"

        Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
            With cmd
                .ExecuteNonQuery()
            End With
        End Using

        ' Most lookups below filter on TIPO_DOCUMENTO and NUMERO_DOCUMENTO, and this composite
        ' index serves them. It is not UNIQUE, so the table itself does not prevent two rows with
        ' the same document.
        Using cmd As New SqlCommand("CREATE INDEX LI_TABLA_PERSONAS_TIPO_DOCUMENTO_NUMERO_DOCUMENTO ON LI_TABLA_PERSONAS (TIPO_DOCUMENTO, NUMERO_DOCUMENTO)", trs.Connection, trs)
            With cmd
                .ExecuteNonQuery()
            End With
        End Using

    End Sub

    Public Shared Sub CREATE_RELATIONS(trs As SqlTransaction)

    End Sub

    ''' <summary>
    ''' Adds one person and returns the REGISTRO it assigned. It does not check for an existing row
    ''' with the same document, so a caller that must avoid duplicates can call EXISTE(trs, ...)
    ''' first on the same transaction. F_ALTA is set on insert and F_MODI is left NULL until UPDATE
    ''' or the F_MODI setter writes it.
    ''' </summary>
    Public Shared Function INSERT(trs As SqlTransaction,
                                  nombre As String,
                                  tipo_condicion_iva As LI_TiposCondicionIVAENUM,
                                  tipo_condicion_iibb As LI_TiposCondicionIIBBENUM,
                                  tipo_documento As Int16,
                                  numero_documento As String,
                                  numero_insciibb As String,
                                  calle As String,
                                  numero_casa As String,
                                  piso As String,
                                  dpto As String,
                                  localidad As String,
                                  cp As String,
                                  codigo_provincia As Integer,
                                  codigo_concepto_compra As String) As Integer

        '-- Obtengo el ultimo REGISTRO... 
        Dim last_registro As Integer
        ' UPDLOCK with HOLDLOCK keeps a lock on the scanned range until the caller's transaction
        ' ends. A second INSERT in another transaction therefore waits here instead of reading the
        ' same maximum and producing a duplicate primary key. On an empty table ISNULL yields 0,
        ' so the first person gets REGISTRO 1. With a maximum of 41, the new row gets 42.
        Using cmd As New SqlCommand("SELECT ISNULL(MAX(REGISTRO), 0) FROM LI_TABLA_PERSONAS WITH (UPDLOCK, HOLDLOCK)", trs.Connection, trs)
            ' ExecuteScalar returns an Object, which is converted implicitly to Integer here.
            last_registro = cmd.ExecuteScalar()
            last_registro = last_registro + 1
        End Using

        '-- Inserto la persona...
        Using cmd As New SqlCommand("INSERT INTO LI_TABLA_PERSONAS (REGISTRO, TIPO_DOCUMENTO, NUMERO_DOCUMENTO, NOMBRE, TIPO_CONDICION_IVA, TIPO_CONDICION_IIBB, NUMERO_INSCRIPTO_IIBB, CALLE, NUMERO_CASA, PISO, DPTO, LOCALIDAD, CP, CODIGO_PROVINCIA, CODIGO_CONCEPTO_COMPRA, F_ALTA, USUARIO) VALUES (@REGISTRO, @TIPO_DOCUMENTO, @NUMERO_DOCUMENTO, @NOMBRE, @TIPO_CONDICION_IVA, @TIPO_CONDICION_IIBB, @NUMERO_INSCRIPTO_IIBB, @CALLE, @NUMERO_CASA, @PISO, @DPTO, @LOCALIDAD, @CP, @CODIGO_PROVINCIA, @CODIGO_CONCEPTO_COMPRA, @F_ALTA, @USUARIO)", trs.Connection, trs)
            With cmd
                .Parameters.AddWithValue("@REGISTRO", last_registro)
                .Parameters.AddWithValue("@TIPO_DOCUMENTO", tipo_documento)
                .Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
                .Parameters.AddWithValue("@NOMBRE", nombre)
                ' The Nulo member of the enum is stored as a database NULL rather than as its
                ' numeric value. TIPO_CONDICION_IVA later maps a NULL back to Nulo, so the value
                ' survives the round trip.
                If tipo_condicion_iva <> LI_TiposCondicionIVAENUM.Nulo Then
                    .Parameters.AddWithValue("@TIPO_CONDICION_IVA", tipo_condicion_iva)
                Else
                    .Parameters.AddWithValue("@TIPO_CONDICION_IVA", DBNull.Value)
                End If
                ' The IIBB condition has no such mapping and is stored as its enum value even when
                ' that value is Nulo.
                .Parameters.AddWithValue("@TIPO_CONDICION_IIBB", tipo_condicion_iibb)
                .Parameters.AddWithValue("@NUMERO_INSCRIPTO_IIBB", numero_insciibb)
                .Parameters.AddWithValue("@CALLE", calle)
                .Parameters.AddWithValue("@NUMERO_CASA", numero_casa)
                .Parameters.AddWithValue("@PISO", piso)
                .Parameters.AddWithValue("@DPTO", dpto)
                .Parameters.AddWithValue("@LOCALIDAD", localidad)
                .Parameters.AddWithValue("@CP", cp)
                ' Short.MinValue (-32768) marks "no province" and is written as NULL. Any other
                ' value is stored as given. The column is SMALLINT, so only values within Int16
                ' range fit.
                If codigo_provincia <> Short.MinValue Then
                    .Parameters.AddWithValue("@CODIGO_PROVINCIA", codigo_provincia)
                Else
                    .Parameters.AddWithValue("@CODIGO_PROVINCIA", DBNull.Value)
                End If
                .Parameters.AddWithValue("@CODIGO_CONCEPTO_COMPRA", codigo_concepto_compra)
                ' Uses the local clock of the machine running this code, not the database server's
                ' clock.
                .Parameters.AddWithValue("@F_ALTA", Date.Now)
                ' The USUARIO column receives whatever USUARIO names in this scope at call time.
                .Parameters.AddWithValue("@USUARIO", USUARIO)
                .ExecuteNonQuery()
            End With
        End Using

        Return last_registro

    End Function

    ''' <summary>
    ''' Rewrites every editable column of the row whose REGISTRO matches. The document type and
    ''' number are not changed, and F_ALTA is left as is. If no row has that REGISTRO, nothing is
    ''' updated and no error is raised.
    ''' </summary>
    Public Shared Sub UPDATE(trs As SqlTransaction,
                             registro As Integer,
                             nombre As String,
                             tipo_condicion_iva As Byte,
                             tipo_condicion_iibb As LI_TiposCondicionIIBBENUM,
                             tipo_documento As Int16,
                             numero_documento As String,
                             numero_insciibb As String,
                             calle As String,
                             numero_casa As String,
                             piso As String,
                             dpto As String,
                             localidad As String,
                             cp As String,
                             codigo_provincia As Integer,
                             codigo_concepto_compra As String)

        '-- Actualizo el registro... 
        Using cmd As New SqlCommand("UPDATE LI_TABLA_PERSONAS SET NOMBRE = @NOMBRE, TIPO_CONDICION_IVA = @TIPO_CONDICION_IVA, TIPO_CONDICION_IIBB = @TIPO_CONDICION_IIBB, NUMERO_INSCRIPTO_IIBB = @NUMERO_INSCRIPTO_IIBB, CALLE = @CALLE, NUMERO_CASA = @NUMERO_CASA, PISO = @PISO, DPTO = @DPTO, LOCALIDAD = @LOCALIDAD, CP = @CP, CODIGO_PROVINCIA = @CODIGO_PROVINCIA, CODIGO_CONCEPTO_COMPRA = @CODIGO_CONCEPTO_COMPRA, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO = @REGISTRO", trs.Connection, trs)
            With cmd
                .Parameters.AddWithValue("@REGISTRO", registro)
                .Parameters.AddWithValue("@TIPO_DOCUMENTO", tipo_documento)
                .Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
                .Parameters.AddWithValue("@NOMBRE", nombre)
                ' Here the IVA condition arrives as a Byte and is stored as given; no value is
                ' turned into NULL as in INSERT.
                .Parameters.AddWithValue("@TIPO_CONDICION_IVA", tipo_condicion_iva)
                .Parameters.AddWithValue("@TIPO_CONDICION_IIBB", tipo_condicion_iibb)
                .Parameters.AddWithValue("@NUMERO_INSCRIPTO_IIBB", numero_insciibb)
                .Parameters.AddWithValue("@CALLE", calle)
                .Parameters.AddWithValue("@NUMERO_CASA", numero_casa)
                .Parameters.AddWithValue("@PISO", piso)
                .Parameters.AddWithValue("@DPTO", dpto)
                .Parameters.AddWithValue("@LOCALIDAD", localidad)
                .Parameters.AddWithValue("@CP", cp)
                ' Uses the same Short.MinValue-to-NULL rule for the province as INSERT.
                If codigo_provincia <> Short.MinValue Then
                    .Parameters.AddWithValue("@CODIGO_PROVINCIA", codigo_provincia)
                Else
                    .Parameters.AddWithValue("@CODIGO_PROVINCIA", DBNull.Value)
                End If
                .Parameters.AddWithValue("@CODIGO_CONCEPTO_COMPRA", codigo_concepto_compra)
                ' Stamps the modification date with the local time. The USUARIO column is
                ' overwritten, so it holds the last user to write the row.
                .Parameters.AddWithValue("@F_MODI", Date.Now)
                .Parameters.AddWithValue("@USUARIO", USUARIO)
                .ExecuteNonQuery()
            End With
        End Using

    End Sub


    ''' <summary>
    ''' Runs the delete in its own transaction and commits at once, so the delete cannot join a
    ''' caller's transaction. Every row with that document type and number is removed. If
    ''' ExecuteNonQuery throws, Commit is skipped, and disposing the connection rolls the open
    ''' transaction back.
    ''' </summary>
    Public Shared Sub DELETE(tipo_documento As LI_TiposDocumentoENUM,
                             numero_documento As String)

        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnx.Open()
            Dim trs As SqlTransaction = cnx.BeginTransaction
            ' The enum is concatenated into the SQL text as its numeric value, while the number
            ' goes in as a parameter. A Nothing number becomes "", so it matches rows whose number
            ' is an empty string, not rows where it is NULL.
            Using cmd As New SqlCommand("DELETE FROM LI_TABLA_PERSONAS WHERE TIPO_DOCUMENTO = " & tipo_documento & " AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", trs.Connection, trs)
                cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", If(numero_documento, ""))
                cmd.ExecuteNonQuery()
            End Using
            trs.Commit()
        End Using

    End Sub

    ''' <summary>
    ''' Reports whether at least one row has this document, using a connection of its own. Rows
    ''' added by another transaction that is still open are not visible here.
    ''' </summary>
    Public Shared Function EXISTE(tipo_documento As LI_TiposDocumentoENUM,
                                  numero_documento As String) As Boolean

        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnx.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM LI_TABLA_PERSONAS WHERE TIPO_DOCUMENTO = " & tipo_documento & " AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", cnx)
                cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", If(numero_documento, ""))
                ' COUNT(*) comes back as a boxed Integer, and CLng converts it before the
                ' comparison.
                If CLng(cmd.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Same test run on the caller's transaction, so it sees rows that transaction has inserted but
    ''' not yet committed, for example a person just added by INSERT.
    ''' </summary>
    Public Shared Function EXISTE(trs As SqlTransaction,
                                  tipo_documento As LI_TiposDocumentoENUM,
                                  numero_documento As String) As Boolean

        Using cmd As New SqlCommand("SELECT COUNT(*) FROM LI_TABLA_PERSONAS WHERE TIPO_DOCUMENTO = " & tipo_documento & " AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", If(numero_documento, ""))
            If CLng(cmd.ExecuteScalar) > 0 Then
                Return True
            Else
                Return False
            End If
        End Using

    End Function

    ''' <summary>
    ''' The function name doubles as its return variable. When several rows share the document, only
    ''' the first row the reader returns is used.
    ''' </summary>
    Public Shared Function NOMBRE(tipo_documento As LI_TiposDocumentoENUM,
                                  numero_documento As String) As String

        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnx.Open()
            Using cmd As New SqlCommand("SELECT NOMBRE FROM LI_TABLA_PERSONAS WHERE TIPO_DOCUMENTO = " & tipo_documento & " AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", cnx)
                cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", If(numero_documento, ""))
                Dim dr As SqlDataReader
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' A NULL name becomes "" through DBNull.ToString, so a person with no name and
                    ' a document that matches no row both give "".
                    NOMBRE = dr("nombre").ToString
                Else
                    NOMBRE = ""
                End If
                dr.Close()
            End Using
        End Using

    End Function

    Public Shared Function TIPO_CONDICION_IVA(tipo_documento As LI_TiposDocumentoENUM,
                                              numero_documento As String) As LI_TiposCondicionIVAENUM

        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnx.Open()
            ' ISNULL replaces a stored NULL with the numeric value of Nulo inside the query, so
            ' the reader always returns a number that converts to the enum. A NULL column and a
            ' missing person therefore both give Nulo.
            Using cmd As New SqlCommand("SELECT ISNULL(TIPO_CONDICION_IVA, " & LI_TiposCondicionIVAENUM.Nulo & ") AS TIPO_CONDICION_IVA FROM LI_TABLA_PERSONAS WHERE TIPO_DOCUMENTO = " & tipo_documento & " AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", cnx)
                cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", If(numero_documento, ""))
                Dim dr As SqlDataReader
                dr = cmd.ExecuteReader
                If dr.Read Then
                    TIPO_CONDICION_IVA = dr("TIPO_CONDICION_IVA")
                Else
                    TIPO_CONDICION_IVA = LI_TiposCondicionIVAENUM.Nulo
                End If
                dr.Close()
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Unlike the IVA lookup, the query does not replace NULL. Nulo is returned only when no row
    ''' matches.
    ''' </summary>
    Public Shared Function TIPO_CONDICION_IIBB(tipo_documento As LI_TiposDocumentoENUM,
                                               numero_documento As String) As LI_TiposCondicionIIBBENUM

        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnx.Open()
            Using cmd As New SqlCommand("SELECT TIPO_CONDICION_IIBB FROM LI_TABLA_PERSONAS WHERE TIPO_DOCUMENTO = " & tipo_documento & " AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", cnx)
                cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", If(numero_documento, ""))
                Dim dr As SqlDataReader
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' The TINYINT value is converted implicitly to the enum.
                    TIPO_CONDICION_IIBB = dr(0)
                Else
                    TIPO_CONDICION_IIBB = LI_TiposCondicionIIBBENUM.Nulo
                End If
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Returns 0 both when the province is NULL and when no person matches. This differs from the
    ''' Short.MinValue value that INSERT and UPDATE use to mean "no province", so a value read here
    ''' and passed back to UPDATE stores 0, not NULL.
    ''' </summary>
    Public Shared Function SELECT_CODIGO_PROVINCIA(tipo_documento As LI_TiposDocumentoENUM,
                                                   numero_documento As String) As Int16

        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnx.Open()
            Using cmd As New SqlCommand("SELECT CODIGO_PROVINCIA FROM LI_TABLA_PERSONAS WHERE TIPO_DOCUMENTO = " & tipo_documento & " AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", cnx)
                cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", If(numero_documento, ""))
                Dim dr As SqlDataReader
                dr = cmd.ExecuteReader
                If dr.Read Then
                    If Not IsDBNull(dr(0)) Then
                        SELECT_CODIGO_PROVINCIA = dr(0)
                    Else
                        SELECT_CODIGO_PROVINCIA = 0
                    End If
                Else
                    SELECT_CODIGO_PROVINCIA = 0
                End If
                dr.Close()
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Both values are passed as parameters here. When no row matches, ExecuteScalar returns
    ''' Nothing, which converts to 0 for the Integer result.
    ''' </summary>
    Public Shared Function SELECT_REGISTRO(tipo_documento As LI_TiposDocumentoENUM,
                                           numero_documento As String) As Integer
        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnx.Open()
            Using cmd As New SqlCommand("SELECT REGISTRO FROM LI_TABLA_PERSONAS WHERE TIPO_DOCUMENTO = @TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", cnx)
                cmd.Parameters.AddWithValue("@TIPO_DOCUMENTO", tipo_documento)
                cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
                SELECT_REGISTRO = cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Reverse lookup from REGISTRO. For an unknown REGISTRO, the result is the enum member whose
    ''' value is 0, if any, or simply the value 0.
    ''' </summary>
    Public Shared Function SELECT_TIPO_DOCUMENTO(registro As Integer) As LI_TiposDocumentoENUM
        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnx.Open()
            Using cmd As New SqlCommand("SELECT TIPO_DOCUMENTO FROM LI_TABLA_PERSONAS WHERE REGISTRO = @REGISTRO", cnx)
                cmd.Parameters.AddWithValue("@REGISTRO", registro)
                SELECT_TIPO_DOCUMENTO = cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Convert.ToString turns both Nothing (no row) and DBNull (NULL column) into "".
    ''' </summary>
    Public Shared Function SELECT_NUMERO_DOCUMENTO(registro As Integer) As String
        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnx.Open()
            Using cmd As New SqlCommand("SELECT NUMERO_DOCUMENTO FROM LI_TABLA_PERSONAS WHERE REGISTRO = @REGISTRO", cnx)
                cmd.Parameters.AddWithValue("@REGISTRO", registro)
                SELECT_NUMERO_DOCUMENTO = Convert.ToString(cmd.ExecuteScalar)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' This and the following address readers share one pattern. Each selects a single column by
    ''' document type and number and returns the first row's value as text. They return "" when no
    ''' row matches or the column is NULL, because DBNull.ToString yields "".
    ''' </summary>
    Public Shared Function CLIENTES_CALLE(tipo_documento As LI_TiposDocumentoENUM,
                                          numero_documento As String) As String
        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnx.Open()
            Using cmd As New SqlCommand("SELECT CALLE FROM LI_TABLA_PERSONAS WHERE TIPO_DOCUMENTO = " & tipo_documento & " AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", cnx)
                cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", If(numero_documento, ""))
                Dim dr As SqlDataReader
                dr = cmd.ExecuteReader
                If dr.Read Then
                    Return dr(0).ToString
                Else
                    Return ""
                End If
            End Using
        End Using
    End Function


    ''' <summary>
    ''' Returns the house number as text, following the same pattern as CLIENTES_CALLE.
    ''' </summary>
    Public Shared Function NUMERO_CASA(tipo_documento As LI_TiposDocumentoENUM,
                                       numero_documento As String) As String
        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnx.Open()
            Using cmd As New SqlCommand("SELECT NUMERO_CASA FROM LI_TABLA_PERSONAS WHERE TIPO_DOCUMENTO = " & tipo_documento & " AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", cnx)
                cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", If(numero_documento, ""))
                Dim dr As SqlDataReader
                dr = cmd.ExecuteReader
                If dr.Read Then
                    Return dr(0).ToString
                Else
                    Return ""
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the floor, with "" for no row or NULL.
    ''' </summary>
    Public Shared Function PISO(tipo_documento As LI_TiposDocumentoENUM,
                                numero_documento As String) As String
        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnx.Open()
            Using cmd As New SqlCommand("SELECT PISO FROM LI_TABLA_PERSONAS WHERE TIPO_DOCUMENTO = " & tipo_documento & " AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", cnx)
                cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", If(numero_documento, ""))
                Dim dr As SqlDataReader
                dr = cmd.ExecuteReader
                If dr.Read Then
                    Return dr(0).ToString
                Else
                    Return ""
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the apartment, with "" for no row or NULL.
    ''' </summary>
    Public Shared Function DPTO(tipo_documento As LI_TiposDocumentoENUM,
                                numero_documento As String) As String
        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnx.Open()
            Using cmd As New SqlCommand("SELECT DPTO FROM LI_TABLA_PERSONAS WHERE TIPO_DOCUMENTO = " & tipo_documento & " AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", cnx)
                cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", If(numero_documento, ""))
                Dim dr As SqlDataReader
                dr = cmd.ExecuteReader
                If dr.Read Then
                    Return dr(0).ToString
                Else
                    Return ""
                End If
            End Using
        End Using
    End Function


    ''' <summary>
    ''' Reads the CP column, with "" for no row or NULL.
    ''' </summary>
    Public Shared Function CODIGO_POSTAL(tipo_documento As LI_TiposDocumentoENUM,
                                         numero_documento As String) As String
        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnx.Open()
            Using cmd As New SqlCommand("SELECT CP FROM LI_TABLA_PERSONAS WHERE TIPO_DOCUMENTO = " & tipo_documento & " AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", cnx)
                cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", If(numero_documento, ""))
                Dim dr As SqlDataReader
                dr = cmd.ExecuteReader
                If dr.Read Then
                    Return dr(0).ToString
                Else
                    Return ""
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the locality, with "" for no row or NULL.
    ''' </summary>
    Public Shared Function LOCALIDAD(tipo_documento As LI_TiposDocumentoENUM,
                                     numero_documento As String) As String
        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnx.Open()
            Using cmd As New SqlCommand("SELECT LOCALIDAD FROM LI_TABLA_PERSONAS WHERE TIPO_DOCUMENTO = " & tipo_documento & " AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", cnx)
                cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", If(numero_documento, ""))
                Dim dr As SqlDataReader
                dr = cmd.ExecuteReader
                If dr.Read Then
                    Return dr(0).ToString
                Else
                    Return ""
                End If
            End Using
        End Using
    End Function


    ''' <summary>
    ''' A read-only parameterized property that reads the creation date set by INSERT. CDate would
    ''' fail on a NULL F_ALTA, which INSERT never leaves.
    ''' </summary>
    Public Shared ReadOnly Property F_ALTA(tipo_documento As LI_TiposDocumentoENUM,
                                          numero_documento As String) As Date
        Get
            Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cnx.Open()
                Using cmd As New SqlCommand("SELECT F_ALTA FROM LI_TABLA_PERSONAS WHERE TIPO_DOCUMENTO = " & tipo_documento & " AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", cnx)
                    cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", If(numero_documento, ""))
                    Return CDate(cmd.ExecuteScalar)
                End Using
            End Using
        End Get
    End Property

    ''' <summary>
    ''' F_MODI is NULL until the row is first modified. The property represents that state as
    ''' Nothing, the default Date, in both directions.
    ''' </summary>
    Public Shared Property F_MODI(tipo_documento As LI_TiposDocumentoENUM,
                                  numero_documento As String,
                                  Optional trs As SqlTransaction = Nothing) As Date
        Get
            Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cnx.Open()
                Using cmd As New SqlCommand("SELECT F_MODI FROM LI_TABLA_PERSONAS WHERE TIPO_DOCUMENTO = " & tipo_documento & " AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", cnx)
                    cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", If(numero_documento, ""))
                    Dim f_modi_value As Object = cmd.ExecuteScalar
                    ' A NULL F_MODI is returned as Nothing, so callers can test the result against
                    ' Nothing.
                    If IsDBNull(f_modi_value) Then Return Nothing
                    Return CDate(f_modi_value)
                End Using
            End Using
        End Get
        Set(value As Date)
            ' The setter runs on the caller's transaction when one is given, or else on a
            ' connection of its own; the getter always opens a connection of its own.
            Using cnx As SqlConnection = If(trs Is Nothing, New SqlConnection(CADENA_CONEXION_SQLSERVER), Nothing)
                If cnx IsNot Nothing Then cnx.Open()
                ' If(cnx, trs.Connection) picks the connection just opened when no transaction was
                ' passed, and otherwise the transaction's connection. When trs is Nothing, the
                ' command simply has no transaction.
                Using cmd As New SqlCommand("UPDATE LI_TABLA_PERSONAS SET F_MODI = @F_MODI WHERE TIPO_DOCUMENTO = " & tipo_documento & " AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", If(cnx, trs.Connection), trs)
                    cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", If(numero_documento, ""))
                    ' Comparing to Nothing checks against the default Date (1 January of year 1,
                    ' midnight). That exact value is written as NULL, which mirrors the getter.
                    If value <> Nothing Then
                        cmd.Parameters.AddWithValue("@F_MODI", value)
                    Else
                        cmd.Parameters.AddWithValue("@F_MODI", DBNull.Value)
                    End If
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Set
    End Property

    ''' <summary>
    ''' Filters on the document number alone, without the type, so people of different document
    ''' types who share a number all match. With no ORDER BY, which of them becomes row 0 is not
    ''' defined. The adapter opens and closes its own connection during Fill.
    ''' </summary>
    Public Shared Function SELECT_ROW(numero_documento As String) As DataRow
        Dim dt As New DataTable
        Using da As New SqlClient.SqlDataAdapter("SELECT * FROM LI_TABLA_PERSONAS WHERE NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
            da.Fill(dt)
        End Using
        ' Returns Nothing when no person matches. The returned row still belongs to the local
        ' DataTable.
        Return If(dt.Rows.Count > 0, dt.Rows(0), Nothing)

    End Function

End Class
