' Keeps rows of LI_RETENCIONES_SUFRIDAS_IVA, each keyed by REGISTRO_CUIT and a REGISTRO number
' that counts up separately for each CUIT. Writes go through a caller's SqlTransaction, while
' EXISTE and the SELECT_ lookups open their own connection from CADENA_CONEXION_SQLSERVER. INSERT
' hands back the REGISTRO it generated, and UPDATE, DELETE and the lookups take that number
' together with the REGISTRO_CUIT value that is not declared here.
Imports System.Data.SqlClient

Public Class oLI_RETENCIONES_SUFRIDAS_IVA
    ''' <summary>
    ''' Listing query with all columns plus PERIODO. STR turns the number into right-aligned text,
    ''' LTRIM strips the spaces, and RIGHT pads the month, so MES 7 reads '07'. The year is not
    ''' padded, and there is no join, so every row appears.
    ''' </summary>
    Public Shared ReadOnly Property SQL() As String
        Get
            Return "SELECT LI_RETENCIONES_SUFRIDAS_IVA.*, RIGHT('00' + LTRIM(STR(LI_RETENCIONES_SUFRIDAS_IVA.MES)), 2) + '/' + LTRIM(STR(LI_RETENCIONES_SUFRIDAS_IVA.ANIO)) AS PERIODO FROM LI_RETENCIONES_SUFRIDAS_IVA"
        End Get
    End Property

    ''' <summary>
    ''' The table and its non-unique index are created on the caller's transaction and disappear
    ''' together on rollback. Distinct REGISTRO values per CUIT come only from INSERT's numbering.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        Dim sql As String = "CREATE TABLE LI_RETENCIONES_SUFRIDAS_IVA (REGISTRO_CUIT INTEGER NOT NULL, " & _
                                    "REGISTRO INTEGER NOT NULL, " & _
                                    "ANIO SMALLINT, " & _
                                    "MES SMALLINT, " & _
                                    "FECHA DATETIME, " & _
                                    "NUMERO_DOCUMENTO NVARCHAR(11), " & _
                                    "CODIGO_REGIMEN SMALLINT, " & _
                                    "NUMERO_CERTIFICADO NVARCHAR(16), " & _
                                    "IMPORTE MONEY, " & _
                                    "F_ALTA DATETIME, " & _
                                    "F_MODI DATETIME, " & _
                                    "USUARIO NVARCHAR(30))"

        Using cmd = New SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        Using cmd = New SqlCommand("CREATE INDEX LI_RETENCIONES_SURFIDAS_IVA_REGISTRO_CUIT_REGISTRO ON LI_RETENCIONES_SUFRIDAS_IVA (REGISTRO_CUIT, REGISTRO)", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' codigo_regimen arrives as Integer but is stored in a SMALLINT column, so it must stay within
    ''' -32768 to 32767 or the insert fails. The new row gets F_ALTA from the client clock and no
    ''' F_MODI.
    ''' </summary>
    Public Shared Function INSERT(ByVal trs As SqlTransaction, _
                                  ByVal anio As Int16, ByVal mes As Int16, ByVal fecha As DateTime, ByVal numero_documento As String, ByVal codigo_regimen As Integer, ByVal numero_certificado As String, ByVal importe As Decimal) As Integer

        Dim registro As Integer

        ' The update and range locks keep other transactions from reading or inserting this CUIT's
        ' rows until commit or rollback. This serialises the max-plus-one numbering.
        Using cmd = New SqlCommand("SELECT MAX(REGISTRO) FROM LI_RETENCIONES_SUFRIDAS_IVA WITH (UPDLOCK, HOLDLOCK) WHERE REGISTRO_CUIT = @REGISTRO_CUIT", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)

            Dim reader As SqlDataReader = cmd.ExecuteReader
            ' An empty CUIT gives a single NULL row, hence REGISTRO 1. Otherwise the result is the
            ' current maximum plus one, so rows 1 and 4 lead to 5, and a freed number is reused
            ' only when it was the highest.
            If reader.Read Then
                If Not IsDBNull(reader(0)) Then
                    registro = CInt(reader(0)) + 1
                Else
                    registro = 1
                End If
            Else
                registro = 1
            End If
            ' Closing here frees the connection for the INSERT that follows on the same
            ' transaction.
            reader.Close()
        End Using

        Using cmd = New SqlCommand("INSERT INTO LI_RETENCIONES_SUFRIDAS_IVA (REGISTRO_CUIT, REGISTRO, ANIO, MES, FECHA, NUMERO_DOCUMENTO, CODIGO_REGIMEN, NUMERO_CERTIFICADO, IMPORTE, F_ALTA, USUARIO) " & _
                                   "VALUES (@REGISTRO_CUIT, @REGISTRO, @ANIO, @MES, @FECHA, @NUMERO_DOCUMENTO, @CODIGO_REGIMEN, @NUMERO_CERTIFICADO, @IMPORTE, @F_ALTA, @USUARIO)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@FECHA", fecha)
            cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
            cmd.Parameters.AddWithValue("@CODIGO_REGIMEN", codigo_regimen)
            cmd.Parameters.AddWithValue("@NUMERO_CERTIFICADO", numero_certificado)
            cmd.Parameters.AddWithValue("@IMPORTE", importe)
            cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)

            cmd.ExecuteNonQuery()
        End Using

        Return registro
    End Function

    ''' <summary>
    ''' Overwrites the data columns of one row and sets F_MODI and USUARIO, keeping F_ALTA. The key
    ''' is assigned its own WHERE values, so it cannot move. A missing row is silently not updated.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlTransaction, _
                             ByVal registro As Integer, _
                             ByVal anio As Int16, ByVal mes As Int16, ByVal fecha As DateTime, ByVal numero_documento As String, ByVal codigo_regimen As Integer, ByVal numero_certificado As String, ByVal importe As Decimal)

        Dim sql = "UPDATE LI_RETENCIONES_SUFRIDAS_IVA SET REGISTRO_CUIT = @REGISTRO_CUIT, " & _
                                         "REGISTRO = @REGISTRO, " & _
                                         "ANIO = @ANIO, MES = @MES, " & _
                                         "FECHA = @FECHA, " & _
                                         "NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO, " & _
                                         "CODIGO_REGIMEN = @CODIGO_REGIMEN, " & _
                                         "NUMERO_CERTIFICADO = @NUMERO_CERTIFICADO, " & _
                                         "IMPORTE = @IMPORTE, F_MODI = @F_MODI, USUARIO = @USUARIO " & _
                                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO"

        Using cmd = New SqlCommand(sql, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@FECHA", fecha)
            cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
            cmd.Parameters.AddWithValue("@CODIGO_REGIMEN", codigo_regimen)
            cmd.Parameters.AddWithValue("@NUMERO_CERTIFICADO", numero_certificado)
            cmd.Parameters.AddWithValue("@IMPORTE", importe)
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)

            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Deletes by CUIT and registro in the caller's transaction, with the integers concatenated
    ''' into the SQL text.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal registro As Integer)
        Using cmd = New SqlCommand("DELETE FROM LI_RETENCIONES_SUFRIDAS_IVA WHERE REGISTRO_CUIT =" & REGISTRO_CUIT & " AND REGISTRO = " & registro, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Returns True when at least one row of the current CUIT has the given year, month, document
    ''' and certificate. This runs on a fresh connection, independent of any caller transaction.
    ''' </summary>
    Public Shared Function EXISTE(ByVal numero_documento As String, ByVal anio As Int16, ByVal mes As Int16, ByVal numero_certificado As String) As Boolean

        Dim registros As Integer

        Using cnn = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Dim sql = "SELECT COUNT(*) FROM LI_RETENCIONES_SUFRIDAS_IVA WHERE " & _
                        "REGISTRO_CUIT =" & REGISTRO_CUIT & " AND " & _
                        "ANIO = " & anio & " AND " & _
                        "MES = " & mes & " AND " & _
                        "NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO AND " & _
                        "NUMERO_CERTIFICADO = @NUMERO_CERTIFICADO"
            Using cmd = New SqlCommand(sql, cnn)
                ' An empty string replaces Nothing so that each parameter always has a value.
                ' Without it, AddWithValue would leave a parameter unsupplied and the query would
                ' fail.
                cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", If(numero_documento, String.Empty))
                cmd.Parameters.AddWithValue("@NUMERO_CERTIFICADO", If(numero_certificado, String.Empty))
                registros = cmd.ExecuteScalar
            End Using
        End Using

        If registros > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns the stored year for the key, or 0 when no row matches because ExecuteScalar gives
    ''' Nothing.
    ''' </summary>
    Public Shared Function SELECT_ANIO(ByVal registro As Integer) As Int16
        Dim anio As Int16

        Using cnn = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Dim sql = "SELECT ANIO FROM LI_RETENCIONES_SUFRIDAS_IVA WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND REGISTRO = " & registro
            Using cmd = New SqlCommand(sql, cnn)
                anio = cmd.ExecuteScalar
            End Using
        End Using

        Return anio
    End Function

    ''' <summary>
    ''' Returns the stored month for the key, with 0 for a missing row as in SELECT_ANIO.
    ''' </summary>
    Public Shared Function SELECT_MES(ByVal registro As Integer) As Int16
        Dim mes As Int16

        Using cnn = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Dim sql = "SELECT MES FROM LI_RETENCIONES_SUFRIDAS_IVA WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND REGISTRO = " & registro
            Using cmd = New SqlCommand(sql, cnn)
                mes = cmd.ExecuteScalar
            End Using
        End Using

        Return mes
    End Function
    ''' <summary>
    ''' Formats one row as two-digit month, slash, four-digit year, so MES 11 and ANIO 45 give
    ''' '11/0045'. The key must match a row, or reading the columns throws.
    ''' </summary>
    Public Shared Function SELECT_PERIODO(ByVal registro As Integer) As String
        Dim ret As String

        Using cnn = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Dim sql = "SELECT ANIO, MES FROM LI_RETENCIONES_SUFRIDAS_IVA WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND REGISTRO = " & registro
            Using cmd = New SqlCommand(sql, cnn)
                Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader
                reader.Read()
                ret = Format(reader("MES"), "00") & "/" & Format(reader("ANIO"), "0000")
                reader.Close()
            End Using
        End Using

        Return ret
    End Function
End Class
