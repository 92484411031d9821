''' <summary>
''' Maintains the LI_TIPOS_COMPROBANTE table of document types: it drops and creates the table,
''' seeds it with a fixed catalog, writes whole rows, and reads single columns by TIPO or by
''' TIPO_AFIP. DROP, CREATE, INSERT, UPDATE and INICIALIZA all run on the caller's SqlTransaction
''' and its connection, so the caller decides whether the work is committed or rolled back. CREATE
''' calls INICIALIZA, which empties the table and then calls INSERT once per catalog row. The
''' lookups and UPDATE_SIGNO each open their own connection from CADENA_CONEXION_SQLSERVER and so
''' run outside any caller's transaction. Short.MinValue is passed in to store a NULL TIPO_AFIP, and
''' SELECT_TIPO_AFIP returns it for a NULL value.
''' </summary>
Public Class oLI_TIPOS_COMPROBANTE

   ''' <summary>
   ''' Removes the whole table, with its data and primary key, inside the caller's transaction. It
   ''' throws a SqlException if the table does not exist, so a rebuild that first calls DROP needs
   ''' the table to be there already.
   ''' </summary>
   Public Shared Sub DROP(ByVal trs As SqlClient.SqlTransaction)

      Dim cmd As String = "DROP TABLE LI_TIPOS_COMPROBANTE"

      ' The command is tied to both trs.Connection and trs because SqlClient requires a command on
      ' a connection with an open transaction to join that transaction.
      Using dbcmd As New SqlClient.SqlCommand(cmd, trs.Connection, trs)
         dbcmd.ExecuteNonQuery()
      End Using

   End Sub
    ''' <summary>
    ''' Creates the table with TIPO as the only primary key column and then fills it through
    ''' INICIALIZA on the same transaction. The CREATE must run first, because INICIALIZA begins
    ''' with a DELETE that fails if the table is missing.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        Dim cmd As String
        ' Columns with no NOT NULL, such as RIRI, RIOT, OTRI and OTOT, accept NULL by default. The
        ' boolean lookups below convert the stored value directly, so a NULL in those columns
        ' would make them throw.
        cmd = "CREATE TABLE LI_TIPOS_COMPROBANTE (TIPO SMALLINT NOT NULL, DESCRIPCION NVARCHAR(80) NULL, RIRI BIT, RIOT BIT, OTRI BIT, OTOT BIT, LEYENDA NVARCHAR(80) NULL, LETRA NVARCHAR(1) NULL, DESCRIPCION_CORTA NVARCHAR(10) NULL, ADMITE_CTA_CTE BIT NULL, SIGNO SMALLINT NULL, TIPO_AFIP SMALLINT NULL, ADMITE_CONTROLADOR_FISCAL BIT NULL, ADMITE_FACTURA_ELECTRONICA BIT NULL, ADMITE_FACTURA_PREIMPRESO BIT NULL, ADMITE_CONTROL_CONTADOR BIT NULL, DISCRIMINA_IVA BIT NULL, CONSTRAINT PK_TIPOS_COMPROBANTE PRIMARY KEY (TIPO))"
        Using dbcmd As New SqlClient.SqlCommand(cmd, trs.Connection, trs)
            dbcmd.ExecuteNonQuery()
        End Using
        ' Seeding in the same transaction lets the caller roll back table creation and seed data
        ' together if any insert fails.
        INICIALIZA(trs)
    End Sub

    ''' <summary>
    ''' Inserts one complete row and returns an INFO object with only TIPO set. A TIPO that already
    ''' exists breaks PK_TIPOS_COMPROBANTE and raises a SqlException. Strings are sent as given and
    ''' are not trimmed or checked against the NVARCHAR(80), NVARCHAR(10) and NVARCHAR(1) widths, so
    ''' a longer value fails at the server. The parameter adminte_factura_electronica fills
    ''' ADMITE_FACTURA_ELECTRONICA, and admite_formulario_preimpreso fills
    ''' ADMITE_FACTURA_PREIMPRESO.
    ''' </summary>
    Public Shared Function INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As Int16, ByVal descripcion As String, ByVal RIRI As Boolean, ByVal RIOT As Boolean, ByVal OTRI As Boolean, ByVal OTOT As Boolean, ByVal leyenda As String, ByVal letra As String, ByVal descripcion_corta As String, ByVal admite_cta_cte As Boolean, ByVal signo As Short, ByVal tipo_afip As Short, ByVal admite_controlador_fiscal As Boolean, ByVal adminte_factura_electronica As Boolean, ByVal admite_formulario_preimpreso As Boolean, ByVal admite_control_contador As Boolean, ByVal discrimina_iva As Boolean) As oLI_TIPOS_COMPROBANTE_INFO
        Dim cmd As String
        cmd = "
         INSERT INTO 
         LI_TIPOS_COMPROBANTE (
         TIPO, 
         DESCRIPCION, 
         RIRI, 
         RIOT, 
         OTRI, 
         OTOT, 
         LEYENDA, 
         LETRA, 
         DESCRIPCION_CORTA, 
         ADMITE_CTA_CTE, 
         SIGNO, 
         TIPO_AFIP, 
         ADMITE_CONTROLADOR_FISCAL, 
         ADMITE_FACTURA_ELECTRONICA, 
         ADMITE_FACTURA_PREIMPRESO, 
         ADMITE_CONTROL_CONTADOR,
         DISCRIMINA_IVA
         ) 
         VALUES (
         @TIPO, 
         @DESCRIPCION, 
         @RIRI, 
         @RIOT, 
         @OTRI, 
         @OTOT, 
         @LEYENDA, 
         @LETRA, 
         @DESCRIPCION_CORTA, 
         @ADMITE_CTA_CTE, 
         @SIGNO, 
         @TIPO_AFIP, 
         @ADMITE_CONTROLADOR_FISCAL, 
         @ADMITE_FACTURA_ELECTRONICA, 
         @ADMITE_FACTURA_PREIMPRESO, 
         @ADMITE_CONTROL_CONTADOR,
         @DISCRIMINA_IVA)"
        ' AddWithValue infers each SQL type from the .NET value: Int16 maps to smallint, Boolean
        ' to bit and String to nvarchar. Nothing is bound to a SQL parameter with no value, and
        ' the server rejects that.
        Using dbcmd As New SqlClient.SqlCommand(cmd, trs.Connection, trs)
            dbcmd.Parameters.AddWithValue("@TIPO", tipo)
            dbcmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            dbcmd.Parameters.AddWithValue("@RIRI", RIRI)
            dbcmd.Parameters.AddWithValue("@RIOT", RIOT)
            dbcmd.Parameters.AddWithValue("@OTRI", OTRI)
            dbcmd.Parameters.AddWithValue("@OTOT", OTOT)
            dbcmd.Parameters.AddWithValue("@LEYENDA", leyenda)
            dbcmd.Parameters.AddWithValue("@LETRA", letra)
            dbcmd.Parameters.AddWithValue("@DESCRIPCION_CORTA", descripcion_corta)
            dbcmd.Parameters.AddWithValue("@ADMITE_CTA_CTE", admite_cta_cte)
            dbcmd.Parameters.AddWithValue("@SIGNO", signo)
            ' Short.MinValue (-32768) is the in-code marker for no tax-agency code and is stored
            ' as NULL. Any other value, including 0, is stored unchanged. For example, -32768
            ' becomes NULL and 11 is stored as 11.
            If tipo_afip <> Short.MinValue Then
                dbcmd.Parameters.AddWithValue("@TIPO_AFIP", tipo_afip)
            Else
                dbcmd.Parameters.AddWithValue("@TIPO_AFIP", DBNull.Value)
            End If
            dbcmd.Parameters.AddWithValue("@ADMITE_CONTROLADOR_FISCAL", admite_controlador_fiscal)
            dbcmd.Parameters.AddWithValue("@ADMITE_FACTURA_ELECTRONICA", adminte_factura_electronica)
            dbcmd.Parameters.AddWithValue("@ADMITE_FACTURA_PREIMPRESO", admite_formulario_preimpreso)
            dbcmd.Parameters.AddWithValue("@ADMITE_CONTROL_CONTADOR", admite_control_contador)
            dbcmd.Parameters.AddWithValue("@DISCRIMINA_IVA", discrimina_iva)
            dbcmd.ExecuteNonQuery()
        End Using
        ' Only the key is returned. Callers that need the other columns must read them back with
        ' the SELECT_ methods or SELECT_ALL.
        Return New oLI_TIPOS_COMPROBANTE_INFO With {.TIPO = tipo}
    End Function


    ''' <summary>
    ''' Overwrites every non-key column of the row whose TIPO matches. Its parameter list and
    ''' TIPO_AFIP rule are the same as INSERT's. If no row has that TIPO, the statement changes zero
    ''' rows and the method still returns an INFO object with that TIPO, because ExecuteNonQuery's
    ''' row count is not checked.
    ''' </summary>
    Public Shared Function UPDATE(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As Int16, ByVal descripcion As String, ByVal RIRI As Boolean, ByVal RIOT As Boolean, ByVal OTRI As Boolean, ByVal OTOT As Boolean, ByVal leyenda As String, ByVal letra As String, ByVal descripcion_corta As String, ByVal admite_cta_cte As Boolean, ByVal signo As Short, ByVal tipo_afip As Short, ByVal admite_controlador_fiscal As Boolean, ByVal adminte_factura_electronica As Boolean, ByVal admite_formulario_preimpreso As Boolean, ByVal admite_control_contador As Boolean, ByVal discrimina_iva As Boolean) As oLI_TIPOS_COMPROBANTE_INFO
        Dim cmd As String
        cmd = "
         UPDATE 
         LI_TIPOS_COMPROBANTE    
         SET
         DESCRIPCION = @DESCRIPCION, 
         RIRI = @RIRI, 
         RIOT = @RIOT, 
         OTRI = @OTRI, 
         OTOT = @OTOT, 
         LEYENDA = @LEYENDA, 
         LETRA = @LETRA, 
         DESCRIPCION_CORTA = @DESCRIPCION_CORTA, 
         ADMITE_CTA_CTE = @ADMITE_CTA_CTE, 
         SIGNO = @SIGNO, 
         TIPO_AFIP = @TIPO_AFIP, 
         ADMITE_CONTROLADOR_FISCAL = @ADMITE_CONTROLADOR_FISCAL, 
         ADMITE_FACTURA_ELECTRONICA = @ADMITE_FACTURA_ELECTRONICA, 
         ADMITE_FACTURA_PREIMPRESO = @ADMITE_FACTURA_PREIMPRESO, 
         ADMITE_CONTROL_CONTADOR = @ADMITE_CONTROL_CONTADOR,
         DISCRIMINA_IVA = @DISCRIMINA_IVA 
         WHERE 
         TIPO = @TIPO"
        Using dbcmd As New SqlClient.SqlCommand(cmd, trs.Connection, trs)
            dbcmd.Parameters.AddWithValue("@TIPO", tipo)
            dbcmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            dbcmd.Parameters.AddWithValue("@RIRI", RIRI)
            dbcmd.Parameters.AddWithValue("@RIOT", RIOT)
            dbcmd.Parameters.AddWithValue("@OTRI", OTRI)
            dbcmd.Parameters.AddWithValue("@OTOT", OTOT)
            dbcmd.Parameters.AddWithValue("@LEYENDA", leyenda)
            dbcmd.Parameters.AddWithValue("@LETRA", letra)
            dbcmd.Parameters.AddWithValue("@DESCRIPCION_CORTA", descripcion_corta)
            dbcmd.Parameters.AddWithValue("@ADMITE_CTA_CTE", admite_cta_cte)
            dbcmd.Parameters.AddWithValue("@SIGNO", signo)
            ' The same Short.MinValue-to-NULL rule as in INSERT, so a row written by either method
            ' is read back the same way by SELECT_TIPO_AFIP.
            If tipo_afip <> Short.MinValue Then
                dbcmd.Parameters.AddWithValue("@TIPO_AFIP", tipo_afip)
            Else
                dbcmd.Parameters.AddWithValue("@TIPO_AFIP", DBNull.Value)
            End If
            dbcmd.Parameters.AddWithValue("@ADMITE_CONTROLADOR_FISCAL", admite_controlador_fiscal)
            dbcmd.Parameters.AddWithValue("@ADMITE_FACTURA_ELECTRONICA", adminte_factura_electronica)
            dbcmd.Parameters.AddWithValue("@ADMITE_FACTURA_PREIMPRESO", admite_formulario_preimpreso)
            dbcmd.Parameters.AddWithValue("@ADMITE_CONTROL_CONTADOR", admite_control_contador)
            dbcmd.Parameters.AddWithValue("@DISCRIMINA_IVA", discrimina_iva)
            dbcmd.ExecuteNonQuery()
        End Using
        ' The returned object holds only the TIPO passed in, whether or not a row was updated.
        Return New oLI_TIPOS_COMPROBANTE_INFO With {.TIPO = tipo}
    End Function

   ''' <summary>
   ''' Returns the one-character letter for a type. It returns an empty string both when no row
   ''' matches and when LETRA is NULL, because DBNull.ToString gives an empty string. Seed rows
   ''' stored with "" as their letter also return an empty string, so callers cannot tell these
   ''' three cases apart.
   ''' </summary>
   Public Shared Function SELECT_LETRA(ByVal tipo As Int16) As String
      ' Each lookup opens a new pooled connection and disposes it on exit. Calling a lookup inside
      ' a caller's open transaction therefore uses a separate session, and it can block on rows
      ' that transaction has locked.
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT LETRA FROM LI_TIPOS_COMPROBANTE WHERE TIPO = @TIPO", cnn)
                    cmd.Parameters.AddWithValue("@TIPO", tipo)
                    Dim dr As SqlClient.SqlDataReader
                    dr = cmd.ExecuteReader
                    ' TIPO is the primary key, so at most one row comes back and a single Read is
                    ' enough.
                    If dr.Read Then
                        SELECT_LETRA = dr.Item("LETRA").ToString
                    Else
                        SELECT_LETRA = ""
                    End If
                    dr.Close()
            End Using
      End Using
   End Function
   ''' <summary>
   ''' Works like SELECT_LETRA but takes an Integer. The value is sent as an int parameter and
   ''' compared with the smallint column, so values outside the Short range simply find no row.
   ''' </summary>
   Public Shared Function SELECT_DESCRIPCION(ByVal tipo As Integer) As String
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM LI_TIPOS_COMPROBANTE WHERE TIPO = @TIPO", cnn)
                cmd.Parameters.AddWithValue("@TIPO", tipo)
                Dim dr As SqlClient.SqlDataReader
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' The lowercase "descripcion" still resolves, because SqlDataReader falls back
                    ' to a case-insensitive name match when the exact-case lookup fails.
                    SELECT_DESCRIPCION = dr.Item("descripcion").ToString
                Else
                    SELECT_DESCRIPCION = ""
                End If
                dr.Close()
            End Using
        End Using
    End Function
   ''' <summary>
   ''' Reports whether a row with this TIPO exists. Because TIPO is the primary key, the count is
   ''' always 0 or 1.
   ''' </summary>
   Public Shared Function EXISTE(ByVal tipo As Integer) As Boolean
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_TIPOS_COMPROBANTE WHERE TIPO = @TIPO", cnn)
                cmd.Parameters.AddWithValue("@TIPO", tipo)
                ' ExecuteScalar returns the COUNT(*) value as an Object, and late binding converts
                ' it to Integer. COUNT never returns NULL, even on an empty table.
                Dim n As Integer = cmd.ExecuteScalar
                If n > 0 Then Return True Else Return False
            End Using
        End Using
   End Function
   ''' <summary>
   ''' Reports whether any row carries this TIPO_AFIP. TIPO_AFIP is not a key, so the count can be
   ''' above 1. In the seed data, 118 is stored for both TIPO 33 and TIPO 96. Rows whose TIPO_AFIP
   ''' is NULL never match.
   ''' </summary>
   Public Shared Function EXISTE_TIPO_AFIP(ByVal tipo_afip As Integer) As Boolean
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_TIPOS_COMPROBANTE WHERE TIPO_AFIP = @TIPO_AFIP", cnn)
                cmd.Parameters.AddWithValue("@TIPO_AFIP", tipo_afip)
                Dim n As Integer = cmd.ExecuteScalar
                If n > 0 Then Return True Else Return False
            End Using
        End Using
   End Function
   ''' <summary>
   ''' Returns DESCRIPCION_CORTA, read by ordinal 0 because it is the only selected column, or an
   ''' empty string when no row matches or the value is NULL.
   ''' </summary>
   Public Shared Function SELECT_DESCRIPCION_CORTA(ByVal tipo As Integer) As String
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT DESCRIPCION_CORTA FROM LI_TIPOS_COMPROBANTE WHERE TIPO = @TIPO", cnn)
                cmd.Parameters.AddWithValue("@TIPO", tipo)
                Dim dr As SqlClient.SqlDataReader
                dr = cmd.ExecuteReader
                If dr.Read Then
                    SELECT_DESCRIPCION_CORTA = dr.Item(0).ToString
                Else
                    SELECT_DESCRIPCION_CORTA = ""
                End If
                dr.Close()
            End Using
      End Using
   End Function
   ''' <summary>
   ''' Maps a TIPO_AFIP back to the internal TIPO. The result of dr.Read is not checked, so the
   ''' caller must pass a code that exists. When no row matches, dr.Item throws
   ''' InvalidOperationException.
   ''' </summary>
   Public Shared Function SELECT_VENTAS_TIPO(ByVal tipo_afip As Short) As Short
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlClient.SqlCommand("SELECT TIPO FROM LI_TIPOS_COMPROBANTE WHERE TIPO_AFIP = @TIPO_AFIP", cnn)
                    cmd.Parameters.AddWithValue("@TIPO_AFIP", tipo_afip)
                    Dim dr As SqlClient.SqlDataReader
                    dr = cmd.ExecuteReader
                    ' There is no ORDER BY, so when several rows share the code, the value comes
                    ' from whichever row the server returns first.
                    dr.Read()
                    ' The returned smallint is converted to Short through late binding. It is read
                    ' by the name "tipo", which matches the TIPO column without regard to case.
                    SELECT_VENTAS_TIPO = dr.Item("tipo")
                    dr.Close()
            End Using
      End Using
   End Function

   ''' <summary>
   ''' Returns LEYENDA, or an empty string when no row matches or the value is NULL. It returns from
   ''' inside the reader loop, and disposing the connection on the way out also ends the open
   ''' reader.
   ''' </summary>
   Public Shared Function SELECT_LEYENDA(ByVal tipo As Integer) As String
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT LEYENDA FROM LI_TIPOS_COMPROBANTE WHERE TIPO = @TIPO", cnn)
                cmd.Parameters.AddWithValue("@TIPO", tipo)
                Dim dr As SqlClient.SqlDataReader
                dr = cmd.ExecuteReader
                If dr.Read Then
                    Return dr.Item(0).ToString
                Else
                    Return ""
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns SIGNO as an Integer. In the seed data, every credit-note type has -1 and every other
    ''' type has 1.
    ''' </summary>
    Public Shared Function SELECT_SIGNO(ByVal tipo As Integer) As Integer
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT SIGNO FROM LI_TIPOS_COMPROBANTE WHERE TIPO = @TIPO", cnn)
                cmd.Parameters.AddWithValue("@TIPO", tipo)
                Dim dr As SqlClient.SqlDataReader
                dr = cmd.ExecuteReader
                ' Like SELECT_VENTAS_TIPO, it assumes the row exists. A missing TIPO makes dr.Item
                ' throw, and a NULL SIGNO fails the conversion to Integer.
                dr.Read()
                SELECT_SIGNO = dr.Item(0)
                dr.Close()
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Returns the tax-agency code for a type, or Short.MinValue when TIPO_AFIP is NULL. This is
    ''' the same marker that INSERT and UPDATE turn into NULL, so a value read here can be passed
    ''' straight back to them.
    ''' </summary>
    Public Shared Function SELECT_TIPO_AFIP(ByVal tipo As Int16) As Int16
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT TIPO_AFIP FROM LI_TIPOS_COMPROBANTE WHERE TIPO = @TIPO", cnn)
                cmd.Parameters.AddWithValue("@TIPO", tipo)
                Dim dr As SqlClient.SqlDataReader
                dr = cmd.ExecuteReader
                dr.Read()
                ' The NULL check reads by ordinal, while the value is read by name. Both refer to
                ' the single selected column. A TIPO that does not exist throws here, before the
                ' NULL check runs.
                If dr.Item(0) IsNot DBNull.Value Then
                    SELECT_TIPO_AFIP = dr.Item("tipo_afip")
                Else
                    SELECT_TIPO_AFIP = Short.MinValue
                End If
                dr.Close()
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Looks up the internal TIPO for a TIPO_AFIP and casts it to LI_TiposComprobanteVentaENUM. The
    ''' cast does not check that the number is a defined member of the enum.
    ''' </summary>
    Public Shared Function SELECT_TIPO(ByVal tipo_afip As Short) As mLI_TIPOS.LI_TiposComprobanteVentaENUM
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT TIPO FROM LI_TIPOS_COMPROBANTE WHERE TIPO_AFIP = @TIPO_AFIP", cnn)
                cmd.Parameters.AddWithValue("@TIPO_AFIP", tipo_afip)
                ' ExecuteScalar returns Nothing when no row matches, and CShort(Nothing) is 0, so
                ' an unknown code returns the enum value 0 without raising an error. With
                ' duplicate codes, the first row returned wins.
                Return CType(CShort(cmd.ExecuteScalar), mLI_TIPOS.LI_TiposComprobanteVentaENUM)
            End Using
        End Using
   End Function
   ''' <summary>
   ''' Returns ADMITE_FACTURA_ELECTRONICA for a TIPO. The row must exist and the bit must not be
   ''' NULL, otherwise reading or converting the value throws.
   ''' </summary>
   Public Shared Function SELECT_ADMITE_FACTURA_ELECTRONICA(ByVal tipo As Short) As Boolean
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlClient.SqlCommand("SELECT ADMITE_FACTURA_ELECTRONICA FROM LI_TIPOS_COMPROBANTE WHERE TIPO = @TIPO", cnn)
                cmd.Parameters.AddWithValue("@TIPO", tipo)
                Dim dr As SqlClient.SqlDataReader
                dr = cmd.ExecuteReader
                dr.Read()
                SELECT_ADMITE_FACTURA_ELECTRONICA = dr.Item("ADMITE_FACTURA_ELECTRONICA")
                dr.Close()
            End Using
      End Using
   End Function
   ''' <summary>
   ''' Returns ADMITE_CONTROLADOR_FISCAL for a TIPO. It follows the same existing-row, non-NULL
   ''' precondition as SELECT_ADMITE_FACTURA_ELECTRONICA.
   ''' </summary>
   Public Shared Function SELECT_ADMITE_CONTROLADOR_FISCAL(ByVal tipo As Short) As Boolean
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlClient.SqlCommand("SELECT ADMITE_CONTROLADOR_FISCAL FROM LI_TIPOS_COMPROBANTE WHERE TIPO = @TIPO", cnn)
                cmd.Parameters.AddWithValue("@TIPO", tipo)
                Dim dr As SqlClient.SqlDataReader
                dr = cmd.ExecuteReader
                dr.Read()
                SELECT_ADMITE_CONTROLADOR_FISCAL = dr.Item("ADMITE_CONTROLADOR_FISCAL")
                dr.Close()
            End Using
      End Using
   End Function
   ''' <summary>
   ''' Returns the RIRI bit for a TIPO, read by ordinal 0. A missing row or a NULL value throws in
   ''' the same way as the other boolean lookups.
   ''' </summary>
   Public Shared Function SELECT_RIRI(ByVal tipo As Short) As Boolean
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT RIRI FROM LI_TIPOS_COMPROBANTE WHERE TIPO = @TIPO", cnn)
                cmd.Parameters.AddWithValue("@TIPO", tipo)
                Dim dr As SqlClient.SqlDataReader
                dr = cmd.ExecuteReader
                dr.Read()
                SELECT_RIRI = dr.Item(0)
                dr.Close()
            End Using
        End Using
   End Function
   ''' <summary>
   ''' Changes only SIGNO for one TIPO on a fresh connection, so the change commits as soon as the
   ''' statement ends. A rollback of some other transaction will not undo it. An unknown TIPO
   ''' changes nothing and is not reported.
   ''' </summary>
   Public Shared Sub UPDATE_SIGNO(ByVal tipo As Int16, ByVal signo As Short)
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlClient.SqlCommand("UPDATE LI_TIPOS_COMPROBANTE SET SIGNO = @SIGNO WHERE TIPO = @TIPO", cnn)
            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@SIGNO", signo)
            cmd.ExecuteNonQuery()
         End Using
      End Using
   End Sub

   ''' <summary>
   ''' Returns DISCRIMINA_IVA through ExecuteScalar. When no row matches, the result is Nothing,
   ''' which converts to False. A stored NULL comes back as DBNull, and that conversion throws.
   ''' </summary>
   Public Shared Function SELECT_DISCRIMINA_IVA(ByVal tipo As Int16) As Boolean
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlClient.SqlCommand("SELECT DISCRIMINA_IVA FROM LI_TIPOS_COMPROBANTE WHERE TIPO = @TIPO", cnn)
            cmd.Parameters.AddWithValue("@TIPO", tipo)
                Return cmd.ExecuteScalar
            End Using
      End Using
   End Function

    ''' <summary>
    ''' Returns every row and column in a new DataTable. The connection is closed again once the
    ''' method returns.
    ''' </summary>
    Public Shared Function SELECT_ALL() As DataTable

        Dim dt As New DataTable
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using adp As New SqlClient.SqlDataAdapter("SELECT * FROM LI_TIPOS_COMPROBANTE", cnn)
                ' AddWithKey copies the primary key into the DataTable, so callers can find a row
                ' by TIPO with dt.Rows.Find and get a ConstraintException if they add a duplicate
                ' TIPO.
                adp.MissingSchemaAction = MissingSchemaAction.AddWithKey
                adp.Fill(dt)
                Return dt
            End Using
        End Using

    End Function
   ''' <summary>
   ''' Replaces the table's contents with the built-in catalog inside the caller's transaction. All
   ''' existing rows are deleted first, including any added or edited elsewhere. If any INSERT
   ''' fails, for example because of a duplicate TIPO or a string too long for its column, the
   ''' exception propagates and the caller can roll back the delete as well.
   ''' </summary>
   Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
        ' The DELETE comes first so the inserts below do not collide on the primary key with rows
        ' left from an earlier load.
        Using cmd As New SqlClient.SqlCommand("DELETE FROM LI_TIPOS_COMPROBANTE", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        'FACTURACION C
        INSERT(trs, 1, "FACTURA C", False, False, True, True, "FACTURA", "C", "FA C", True, 1, 11, False, True, True, True, False)
        ' In this block and the ones below, the arguments follow INSERT's order: TIPO,
        ' description, the four flags RIRI, RIOT, OTRI and OTOT, legend, letter, short
        ' description, current-account flag, SIGNO, TIPO_AFIP, and then the controlador-fiscal,
        ' electronic, preprinted, control-contador and DISCRIMINA_IVA flags.
        INSERT(trs, 2, "NOTA DE DEBITO C", False, False, True, True, "NOTA DE DEBITO", "C", "ND C", True, 1, 12, False, True, True, True, False)
        INSERT(trs, 3, "NOTA DE CREDITO C", False, False, True, True, "NOTA DE CREDITO", "C", "NC C", True, -1, 13, False, True, True, True, False)
        INSERT(trs, 4, "RECIBO C", False, False, True, True, "RECIBO", "C", "RF C", True, 1, 15, False, True, True, True, False)
        'FACTURACION A
        INSERT(trs, 5, "FACTURA A", True, False, False, False, "FACTURA", "A", "FA A", True, 1, 1, True, True, True, True, True)
        ' The B rows set only RIOT among the four flags, while the A rows above set only RIRI. In
        ' these groups, DISCRIMINA_IVA is True for A and M, and for ND B in this group, and False
        ' for the C rows.
        INSERT(trs, 6, "FACTURA B", False, True, False, False, "FACTURA", "B", "FA B", True, 1, 6, True, True, True, True, False)
        INSERT(trs, 7, "NOTA DE DEBITO A", True, False, False, False, "NOTA DE DEBITO", "A", "ND A", True, 1, 2, True, True, True, True, True)
        INSERT(trs, 8, "NOTA DE DEBITO B", False, True, False, False, "NOTA DE DEBITO", "B", "ND B", True, 1, 7, True, True, True, True, True)
        INSERT(trs, 9, "NOTA DE CREDITO A", True, False, False, False, "NOTA DE CREDITO", "A", "NC A", True, -1, 3, True, True, True, True, True)
        INSERT(trs, 10, "NOTA DE CREDITO B", False, True, False, False, "NOTA DE CREDITO", "B", "NC B", True, -1, 8, True, True, True, True, False)
        INSERT(trs, 11, "RECIBO A", True, False, False, False, "RECIBO", "A", "RF A", True, 1, 4, False, True, True, True, True)
        INSERT(trs, 12, "RECIBO B", False, True, False, False, "RECIBO", "B", "RF B", True, 1, 9, False, True, True, True, False)
        'FACTURA "M"
        INSERT(trs, 13, "FACTURA M", True, False, False, False, "FACTURA", "M", "FA M", True, 1, 51, False, False, True, False, True)
        ' The M group stores False for ADMITE_FACTURA_ELECTRONICA and ADMITE_CONTROL_CONTADOR and
        ' True for ADMITE_FACTURA_PREIMPRESO.
        INSERT(trs, 14, "NOTA DE DEBITO M", True, False, False, False, "NOTA DE DEBITO", "M", "ND M", True, 1, 52, False, False, True, False, True)
        INSERT(trs, 15, "NOTA DE CREDITO M", True, False, False, False, "NOTA DE CREDITO", "M", "NC M", True, -1, 53, False, False, True, False, True)
        INSERT(trs, 16, "RECIBO M", True, False, False, False, "RECIBO", "M", "RF M", True, 1, 54, False, False, True, False, True)
        'FACTURA "E"
        INSERT(trs, 17, "FACTURA E", True, True, True, True, "FACTURA", "E", "FA E", True, 1, 19, False, False, False, False, False)
        ' The E rows set all four flags RIRI, RIOT, OTRI and OTOT to True and all five trailing
        ' flags to False.
        INSERT(trs, 18, "NOTA DE DEBITO E", True, True, True, True, "NOTA DE DEBITO", "E", "ND E", True, 1, 20, False, False, False, False, False)
        INSERT(trs, 19, "NOTA DE CREDITO E", True, True, True, True, "NOTA DE CREDITO", "E", "NC E", True, -1, 21, False, False, False, False, False)
        'NOTA DE VENTA AL CONTADO
        INSERT(trs, 20, "NOTA DE VENTA AL CONTADO C", False, False, True, True, "NOTA DE VENTA AL CONTADO", "C", "NV C", True, 1, 16, False, False, False, False, False)
        ' The cash-sale notes allow none of the controlador-fiscal, electronic, preprinted or
        ' control-contador options, so those arguments are all False.
        INSERT(trs, 21, "NOTA DE VENTA AL CONTADO A", True, False, False, False, "NOTA DE VENTA AL CONTADO", "A", "NV A", True, 1, 5, False, False, False, False, True)
        INSERT(trs, 22, "NOTA DE VENTA AL CONTADO B", False, True, False, False, "NOTA DE VENTA AL CONTADO", "B", "NV B", True, 1, 10, False, False, False, False, False)
        INSERT(trs, 23, "NOTA DE VENTA AL CONTADO M", True, False, False, False, "NOTA DE VENTA AL CONTADO", "M", "NV M", True, 1, 55, False, False, False, False, True)
        'TIQUE
        INSERT(trs, 24, "TICKET FACTURA A", True, False, False, False, "TICKET FACTURA A", "A", "TF A", True, 1, 81, True, False, False, False, True)
        ' The ticket rows are the ones with ADMITE_CONTROLADOR_FISCAL set to True and
        ' ADMITE_FACTURA_ELECTRONICA set to False.
        INSERT(trs, 25, "TICKET NOTA DE DEBITO A", True, False, False, False, "TICKET NOTA DE DEBITO A", "A", "TND A", True, 1, 115, True, False, False, False, True)
        INSERT(trs, 26, "TICKET NOTA DE CREDITO A", True, False, False, False, "TICKET NOTA DE CREDITO A", "A", "TNC A", True, -1, 112, True, False, False, False, True)
        INSERT(trs, 27, "TICKET FACTURA B", False, True, False, False, "TICKET FACTURA B", "B", "TF B", True, 1, 82, True, False, False, False, False)
        INSERT(trs, 28, "TICKET NOTA DE DEBITO B", False, True, False, False, "TICKET NOTA DE DEBITO B", "B", "TND B", True, 1, 116, True, False, False, False, False)
        INSERT(trs, 29, "TICKET NOTA DE CREDITO B", False, True, False, False, "TICKET NOTA DE CREDITO B", "B", "TNC B", True, -1, 113, True, False, False, False, False)
        ' TIPO values are not listed in order and do not form a continuous range. The table keys
        ' only on TIPO, so row order here does not matter, but each TIPO must appear once in the
        ' whole list.
        INSERT(trs, 93, "TIQUE FACTURA C", False, False, True, True, "TIQUE FACTURA C", "C", "TF C", True, 1, 111, True, False, False, False, False)
        INSERT(trs, 33, "TICKET FACTURA M", True, False, False, False, "TICKET FACTURA M", "M", "TFA M", True, 1, 118, True, False, False, False, True)
        INSERT(trs, 34, "TICKET NOTA DE CREDITO M", True, False, False, False, "TICKET NOTA DE CREDITO M", "M", "TNC M", True, -1, 119, True, False, False, False, True)
        INSERT(trs, 35, "TICKET NOTA DE DEBITO M", True, False, False, False, "TICKET NOTA DE DEBITO M", "M", "TND M", True, 1, 120, True, False, False, False, True)
        INSERT(trs, 36, "LIQUIDACION DE SERVICIOS PUBLICOS CLASE A", True, False, False, False, "LIQUIDACION DE SERVICIOS PUBLICOS CLASE A", "A", "LSP A", True, 1, 17, False, False, False, False, True)
        INSERT(trs, 37, "LIQUIDACION DE SERVICIOS PUBLICOS CLASE B", False, True, False, False, "LIQUIDACION DE SERVICIOS PUBLICOS CLASE B", "B", "LSP B", True, 1, 18, False, False, False, False, False)
        ' The letter here is an empty string, not NULL, so SELECT_LETRA returns "" for this type.
        INSERT(trs, 38, "TIQUE", False, True, False, True, "TIQUE", "", "TIQUE", True, 1, 83, True, False, True, False, False)
        ' From here on, several rows share the same short description and legend, such as "CSP A"
        ' or "FA B". Only TIPO tells these rows apart.
        INSERT(trs, 39, "CPTES A DE COMPRA PRIMARIA PARA EL SECTOR PESQUERO MARITIMO", True, False, False, False, "CSP", "A", "CSP A", True, 1, 23, False, False, False, False, True)
        INSERT(trs, 40, "CPTES A DE COSIGNACION PRIMARIA PARA EL SECTOR PESQUERO MARITIMO", True, False, False, False, "CSP", "A", "CSP A", True, 1, 24, False, False, False, False, True)
        INSERT(trs, 43, "LIQUIDACION UNICA COMERCIAL IMPOSITIVA CLASE A", True, False, False, False, "LI", "A", "LI A", True, 1, 27, False, False, False, False, True)
        INSERT(trs, 53, "OTROS COMPROBANTES A QUE CUMPLEN CON LA R G 1415", True, False, False, False, "OTROS", "A", "OT A", True, 1, 39, False, False, False, False, True)
        INSERT(trs, 57, "NOTA DE DEBITO LIQUIDACION UNICA COMERCIAL IMPOSITIVA CLASE A", True, False, False, False, "ND", "A", "ND A", True, 1, 45, False, False, False, False, True)
        INSERT(trs, 59, "NOTA DE CREDITO LIQUIDACION UNICA COMERCIAL IMPOSITIVA CLASE A", True, False, False, False, "NC", "A", "NC A", True, -1, 48, False, False, False, True, True)
        INSERT(trs, 66, "CUENTAS DE VENTA Y LIQUIDO PRODUCTO A", True, False, False, False, "LIQ", "A", "LIQ A", True, 1, 60, False, False, False, False, True)
        INSERT(trs, 68, "LIQUIDACIONES A", True, False, False, False, "LIQ", "A", "LIQ A", True, 1, 63, False, False, False, False, True)
        INSERT(trs, 41, "CPTES B DE COMPRA PRIMARIA PARA EL SECTOR PESQUERO MARITIMO", False, True, False, False, "FA", "B", "FA B", True, 1, 25, False, False, False, False, False)
        INSERT(trs, 42, "CPTES B DE CONSIGNACION PRIMARIA PARA EL SECTOR PESQUERO MARITIMO", False, True, False, False, "FA", "B", "FA B", True, 1, 26, False, False, False, False, False)
        INSERT(trs, 44, "LIQUIDACION UNICA COMERCIAL IMPOSITIVA CLASE B", False, True, False, False, "FA", "B", "FA B", True, 1, 28, False, False, False, False, False)
        INSERT(trs, 49, "COMPROBANTES B DEL ANEXO I, APARTADO A, INC. F), RG N° 1415", False, True, False, False, "FA", "B", "FA B", True, 1, 35, False, False, False, False, False)
        INSERT(trs, 54, "OTROS COMPROBANTES B QUE CUMPLAN CON LA R.G. 1415", False, True, False, False, "FA", "B", "FA B", True, 1, 40, False, False, False, False, False)
        INSERT(trs, 56, "NOTA DE CREDITO LIQUIDACION UNICA COMERCIAL IMPOSITIVA CLASE B", False, True, False, False, "NC", "B", "NC B", True, -1, 43, False, False, False, False, False)
        INSERT(trs, 58, "NOTA DE DEBITO LIQUIDACION UNICA COMERCIAL IMPOSITIVA CLASE B", False, True, False, False, "ND", "B", "ND B", True, 1, 46, False, False, False, False, False)
        INSERT(trs, 67, "CUENTAS DE VENTA Y LIQUIDO PRODUCTO B", False, True, False, False, "FA", "B", "FA B", True, 1, 61, False, False, False, False, False)
        INSERT(trs, 69, "LIQUIDACIONES B", False, True, True, False, "LIQ", "B", "LIQ B", True, 1, 64, False, False, False, False, False)
        INSERT(trs, 50, "COMPROBANTES C DEL Anexo I, Apartado A, INC.F), R.G. N° 1415", False, False, True, True, "FA", "C", "FA C", True, 1, 36, False, False, False, False, False)
        INSERT(trs, 55, "OTROS COMPROBANTES C QUE CUMPLAN CON LA R.G. 1415", False, False, True, True, "FA", "C", "FA C", True, 1, 41, False, False, False, False, False)
        ' A credit note, so SIGNO is -1 even though the short description is "FA C".
        INSERT(trs, 94, "TIQUE NOTA DE CREDITO C", False, False, True, True, "TIQUE NOTA DE CREDITO C", "C", "FA C", True, -1, 114, True, False, False, False, False)
        INSERT(trs, 95, "TIQUE NOTA DE DEBITO C", False, False, True, True, "TIQUE NOTA DE DEBITO C", "C", "FA C", True, 1, 117, True, False, False, False, False)
        INSERT(trs, 63, "OTROS COMPROBANTES M QUE CUMPLAN CON LA R G  N  1415", True, False, False, False, "FA", "M", "FA M", True, 1, 57, False, False, False, False, True)
        INSERT(trs, 64, "CUENTAS DE VENTA Y LIQUIDO PRODUCTO M", True, False, False, False, "FA", "M", "FA M", True, 1, 58, False, False, False, False, True)
        INSERT(trs, 65, "LIQUIDACIONES M", True, False, False, False, "LIQUIDACIONES M", "M", "FA M", True, 1, 59, False, False, False, False, True)
        ' TIPO 96 uses the same TIPO_AFIP, 118, as TIPO 33, so lookups by TIPO_AFIP for that code
        ' match two rows.
        INSERT(trs, 96, "TIQUE NOTA DE DEBITO M", True, False, False, False, "TIQUE NOTA DE DEBITO M", "M", "FA M", True, 1, 118, True, False, False, False, True)
        ' Rows in this stretch have an empty letter and mostly have all four RIRI, RIOT, OTRI and
        ' OTOT flags False.
        INSERT(trs, 45, "COMPROBANTES DE COMPRA DE BIENES USADOS", False, True, False, True, "FA", "", "CBU", True, 1, 30, False, False, True, False, False)
        INSERT(trs, 46, "COMPROBANTES PARA RECICLAR MATERIALES", False, False, False, False, "FA", "", "CRM", True, 1, 32, False, False, False, False, False)
        INSERT(trs, 47, "LIQUIDACION PRIMARIA DE GRANOS", False, False, False, False, "FA", "", "LPG", True, 1, 33, False, False, False, False, False)
        INSERT(trs, 48, "COMPROBANTES A DEL APARTADO A  INCISO F  R G  N  1415", False, False, False, False, "FA", "A", "FA A", True, 1, 34, False, False, False, False, True)
        INSERT(trs, 51, "NOTAS DE DEBITO O DOCUMENTO EQUIVALENTE QUE CUMPLAN CON LA R.G. N° 1415", False, False, False, False, "FA", "", "ND", True, 1, 37, False, False, False, False, False)
        INSERT(trs, 52, "NOTAS DE CREDITO O DOCUMENTO EQUIVALENTE QUE CUMPLAN CON LA R.G. N° 1415", False, False, False, False, "FA", "", "NC", True, -1, 38, False, False, False, False, False)
        INSERT(trs, 60, "COMPROBANTES DE COMPRA DE BIENES NO REGISTRABLES A CONSUMIDORES FINALES", False, False, False, False, "FA", "", "CNR", True, 1, 49, False, False, False, False, False)
        INSERT(trs, 61, "RECIBO FACTURA A REGIMEN DE FACTURA DE CREDITO", False, False, False, False, "FA", "A", "RF", True, 1, 50, False, False, False, False, True)
        INSERT(trs, 62, "COMPROBANTES M DEL ANEXO I  APARTADO A  INC F   R G  N  1415", False, False, False, False, "FA", "M", "FA M", True, 1, 56, False, False, False, False, True)
        INSERT(trs, 70, "DESPACHO DE IMPORTACION", False, False, False, False, "FA", "", "DI", True, 1, 66, False, False, False, False, False)
        INSERT(trs, 71, "RECIBOS FACTURA DE CREDITO", False, False, False, False, "FA", "", "RFC", True, 1, 71, False, False, False, False, False)
        INSERT(trs, 90, "NOTA DE CREDITO OTROS COMP QUE NO CUMPLEN CON LA R G  1415 Y SUS MODIF", False, False, False, False, "FA", "", "NC", True, -1, 90, False, False, False, False, False)
        INSERT(trs, 91, "OTROS COMP QUE NO CUMPLEN CON LA R G 1415 Y SUS MODIF", True, True, True, True, "FA", "", "OT", True, 1, 99, False, False, False, False, True)
        INSERT(trs, 92, "TIQUE NOTA DE CREDITO", True, True, True, True, "NC", "", "TNC", True, -1, 110, True, False, False, False, False)
        ' TIPO_AFIP values here go above 255 but stay within the smallint range that
        ' SELECT_VENTAS_TIPO and SELECT_TIPO use.
        INSERT(trs, 97, "LIQUIDACION SECUNDARIA DE GRANOS", False, False, False, False, "FA", "", "LSG", True, 1, 331, False, False, False, False, False)
        INSERT(trs, 98, "CERTIFICADO DE DEPOSITO DE GRANOS EN PLANTA", False, False, False, False, "FA", "", "CDGP", True, 1, 332, False, False, False, False, False)
        ' The descriptions and legends here include accented characters, which the NVARCHAR
        ' columns store unchanged. The legend repeats the full description, which is within the
        ' 80-character limit.
        INSERT(trs, 99, "FACTURA DE CRÉDITO ELECTRÓNICA MiPyME (FCE) A", True, False, False, False, "FACTURA DE CRÉDITO ELECTRÓNICA MiPyME (FCE) A", "A", "FA CR A", True, 1, 201, False, True, True, True, True)
        INSERT(trs, 100, "NOTA DE DÉBITO ELECTRÓNICA MiPyME (FCE) A", True, False, False, False, "NOTA DE DÉBITO ELECTRÓNICA MiPyME (FCE) A", "A", "ND CR A", True, 1, 202, False, True, True, True, True)
        INSERT(trs, 101, "NOTA DE CRÉDITO ELECTRÓNICA MiPyME (FCE) A", True, False, False, False, "NOTA DE CRÉDITO ELECTRÓNICA MiPyME (FCE) A", "A", "NC CR A", True, -1, 203, False, True, True, True, True)
        INSERT(trs, 102, "FACTURA DE CRÉDITO ELECTRÓNICA MiPyME (FCE) B", False, True, False, False, "FACTURA DE CRÉDITO ELECTRÓNICA MiPyME (FCE) B", "B", "FA CR B", True, 1, 206, False, True, True, True, False)
        INSERT(trs, 103, "NOTA DE DÉBITO ELECTRÓNICA MiPyME (FCE) B", False, True, False, False, "NOTA DE DÉBITO ELECTRÓNICA MiPyME (FCE) B", "B", "ND CR B", True, 1, 207, False, True, True, True, False)
        INSERT(trs, 104, "NOTA DE CRÉDITO ELECTRÓNICA MiPyME (FCE) B", False, True, False, False, "NOTA DE CRÉDITO ELECTRÓNICA MiPyME (FCE) B", "B", "NC CR B", True, -1, 208, False, True, True, True, False)
        INSERT(trs, 105, "FACTURA DE CRÉDITO ELECTRÓNICA MiPyME (FCE) C", False, False, True, True, "FACTURA DE CRÉDITO ELECTRÓNICA MiPyME (FCE) C", "C", "FA CR C", True, 1, 211, False, True, True, True, False)
        INSERT(trs, 106, "NOTA DE DÉBITO ELECTRÓNICA MiPyME (FCE) C", False, False, True, True, "NOTA DE DÉBITO ELECTRÓNICA MiPyME (FCE) C", "C", "ND CR C", True, 1, 212, False, True, True, True, False)
        INSERT(trs, 107, "NOTA DE CRÉDITO ELECTRÓNICA MiPyME (FCE) C", False, False, True, True, "NOTA DE CRÉDITO ELECTRÓNICA MiPyME (FCE) C", "C", "NC CR C", True, -1, 213, False, True, True, True, False)
        INSERT(trs, 108, "LIQUIDACIÓN DE COMPRA DIRECTA A - SECTOR PECUARIO", True, False, False, False, "LIQUIDACIÓN DE COMPRA DIRECTA A - SECTOR PECUARIO", "A", "FA A", True, 1, 186, False, True, True, True, True)
        INSERT(trs, 109, "LIQUIDACIÓN DE COMPRA DIRECTA B - SECTOR PECUARIO", False, True, False, False, "LIQUIDACIÓN DE COMPRA DIRECTA B - SECTOR PECUARIO", "B", "FA B", True, 1, 188, False, True, True, True, False)
        INSERT(trs, 110, "LIQUIDACIÓN DE COMPRA DIRECTA C - SECTOR PECUARIO", False, False, True, True, "LIQUIDACIÓN DE COMPRA DIRECTA C - SECTOR PECUARIO", "C", "FA C", True, 1, 189, False, True, True, True, False)
        INSERT(trs, 111, "LIQUIDACIÓN DE VENTA DIRECTA A - SECTOR PECUARIO", True, False, False, False, "LIQUIDACIÓN DE VENTA DIRECTA A - SECTOR PECUARIO", "A", "FA A", True, 1, 190, False, True, True, True, True)
        INSERT(trs, 112, "LIQUIDACIÓN DE VENTA DIRECTA B - SECTOR PECUARIO", False, True, False, False, "LIQUIDACIÓN DE VENTA DIRECTA B - SECTOR PECUARIO", "B", "FA B", True, 1, 191, False, True, True, True, False)
        INSERT(trs, 113, "CUENTA DE VENTA Y LIQUIDO PRODUCTO A - SECTOR PECUARIO", True, False, False, False, "CUENTA DE VENTA Y LIQUIDO PRODUCTO A - SECTOR PECUARIO", "A", "FA A", True, 1, 180, False, True, True, True, True)
        INSERT(trs, 114, "CUENTA DE VENTA Y LIQUIDO PRODUCTO B - SECTOR PECUARIO", False, True, False, False, "CUENTA DE VENTA Y LIQUIDO PRODUCTO B - SECTOR PECUARIO", "B", "FA B", True, 1, 182, False, True, True, True, False)
        INSERT(trs, 115, "LIQUIDACION DE COMPRA A - SECTOR PECUARIO", True, False, False, False, "LIQUIDACION DE COMPRA A - SECTOR PECUARIO", "A", "FA A", True, 1, 183, False, True, True, True, True)
        INSERT(trs, 116, "LIQUIDACION DE COMPRA B - SECTOR PECUARIO", False, True, False, False, "LIQUIDACION DE COMPRA B - SECTOR PECUARIO", "B", "FA B", True, 1, 185, False, True, True, True, False)
        ' The leading space is part of the stored description and legend. Nothing in this code
        ' trims it, so exact-match comparisons against these columns must include it.
        INSERT(trs, 117, " LIQUIDACIÓN DE COMPRA PRIMARIA PARA EL SECTOR TABACALERO A", True, False, False, False, " LIQUIDACIÓN DE COMPRA PRIMARIA PARA EL SECTOR TABACALERO A", "A", "FA A", True, 1, 150, False, True, True, True, True)
        INSERT(trs, 118, " LIQUIDACIÓN DE COMPRA PRIMARIA PARA EL SECTOR TABACALERO B", False, True, False, False, " LIQUIDACIÓN DE COMPRA PRIMARIA PARA EL SECTOR TABACALERO B", "B", "FA B", True, 1, 151, False, True, True, True, False)
        ' The last catalog row sets ADMITE_CONTROLADOR_FISCAL and ADMITE_CONTROL_CONTADOR to True
        ' and the electronic and preprinted options to False.
        INSERT(trs, 119, "TIQUE C", False, False, True, True, "TIQUE C", "C", "TIQUE C", True, 1, 109, True, False, False, True, False)
    End Sub


End Class
