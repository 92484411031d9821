' Keeps rows of LI_RETENCIONES_SUFRIDAS_IIBB, each keyed by REGISTRO_CUIT plus a REGISTRO number
' that counts up separately for each REGISTRO_CUIT. CREATE builds the table and its index. INSERT,
' UPDATE and DELETE run on a caller's SqlTransaction and always scope rows by the REGISTRO_CUIT
' value defined outside this class. EXISTE and the SELECT_ functions each open their own
' short-lived connection from CADENA_CONEXION_SQLSERVER. INSERT returns the REGISTRO it assigned,
' and that number is the key UPDATE, DELETE and the SELECT_ functions expect back.
Imports System.Data.SqlClient

Public Class oLI_RETENCIONES_SUFRIDAS_IIBB
    ''' <summary>
    ''' Base listing query with every table column plus two derived ones. PERIODO pads the month to
    ''' two digits and leaves the year as stored: STR returns a right-aligned number, LTRIM drops
    ''' its spaces, and RIGHT('00' + '3', 2) gives '03'. The INNER JOIN leaves out any row whose
    ''' CODIGO_JURISDICCION has no matching LI_TIPOS_PROVINCIA.CODIGO.
    ''' </summary>
    Public Shared ReadOnly Property SQL() As String
        Get
            Return "SELECT LI_RETENCIONES_SUFRIDAS_IIBB.*, RIGHT('00' + LTRIM(STR(LI_RETENCIONES_SUFRIDAS_IIBB.MES)), 2) + '/' + LTRIM(STR(LI_RETENCIONES_SUFRIDAS_IIBB.ANIO)) AS PERIODO, LI_TIPOS_PROVINCIA.NOMBRE AS NOMBRE_JURISDICCION FROM LI_RETENCIONES_SUFRIDAS_IIBB INNER JOIN LI_TIPOS_PROVINCIA ON LI_TIPOS_PROVINCIA.CODIGO = LI_RETENCIONES_SUFRIDAS_IIBB.CODIGO_JURISDICCION"
        End Get
    End Property

    ''' <summary>
    ''' Both DDL statements run on the caller's transaction, so a rollback removes both the table
    ''' and the index. The index on (REGISTRO_CUIT, REGISTRO) is not unique, so keeping that pair
    ''' unique depends on the numbering done in INSERT.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        Dim sql As String = "CREATE TABLE LI_RETENCIONES_SUFRIDAS_IIBB (REGISTRO_CUIT INTEGER NOT NULL, " & _
                                    "REGISTRO INTEGER NOT NULL, " & _
                                    "ANIO SMALLINT, " & _
                                    "MES SMALLINT, " & _
                                    "FECHA DATETIME, " & _
                                    "NOMBRE NVARCHAR(40), " & _
                                    "NUMERO_DOCUMENTO NVARCHAR(11), " & _
                                    "DOMICILIO NVARCHAR(50), " & _
                                    "NUMERO_CONSTANCIA NVARCHAR(16), " & _
                                    "NUMERO_SUCURSAL SMALLINT, " & _
                                    "CODIGO_JURISDICCION SMALLINT, " & _
                                    "IMPORTE_TOTAL MONEY, " & _
                                    "IMPORTE MONEY, " & _
                                    "F_ALTA DATETIME, " & _
                                    "F_MODI DATETIME, " & _
                                    "USUARIO NVARCHAR(30))"

        Using cmd = New SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        Using cmd = New SqlCommand("CREATE INDEX LI_RETENCIONES_SURFIDAS_IVA_REGISTRO_CUIT_REGISTRO ON LI_RETENCIONES_SUFRIDAS_IIBB (REGISTRO_CUIT, REGISTRO)", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Picks the next REGISTRO for the current REGISTRO_CUIT and inserts the row in the same
    ''' transaction, then returns that number. F_ALTA gets the client clock and F_MODI stays NULL
    ''' until UPDATE runs.
    ''' </summary>
    Public Shared Function INSERT(ByVal trs As SqlTransaction, _
                                  ByVal anio As Int16, ByVal mes As Int16, ByVal fecha As DateTime, ByVal nombre As String, ByVal numero_documento As String, ByVal domicilio As String, ByVal numero_constanica As String, ByVal numero_sucursal As Int16, ByVal codigo_jurisdiccion As Int16, ByVal importe_total As Decimal, ByVal importe As Decimal) As Integer

        Dim registro As Integer

        ' UPDLOCK with HOLDLOCK keeps a range lock on this CUIT's rows until the caller's
        ' transaction ends. Because of this, two concurrent inserts for the same CUIT cannot read
        ' the same maximum and produce the same REGISTRO.
        Using cmd = New SqlCommand("SELECT MAX(REGISTRO) FROM LI_RETENCIONES_SUFRIDAS_IIBB WITH (UPDLOCK, HOLDLOCK) WHERE REGISTRO_CUIT = @REGISTRO_CUIT", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)

            Dim reader As SqlDataReader = cmd.ExecuteReader
            ' MAX over no rows still returns one row holding NULL, so the NULL branch starts
            ' numbering at 1. With REGISTRO 1, 2 and 5 present, the next is 6. Gaps are not
            ' filled: deleting 2 leaves the gap, but deleting 5 makes the next insert get 3.
            If reader.Read Then
                If Not IsDBNull(reader(0)) Then
                    registro = CInt(reader(0)) + 1
                Else
                    registro = 1
                End If
            Else
                registro = 1
            End If
            ' The reader must be closed before the INSERT runs on the same connection, because
            ' SqlClient refuses a second command while a reader is open unless multiple active
            ' result sets are enabled.
            reader.Close()
        End Using

        Using cmd = New SqlCommand("INSERT INTO LI_RETENCIONES_SUFRIDAS_IIBB (REGISTRO_CUIT, REGISTRO, ANIO, MES, FECHA, NOMBRE, NUMERO_DOCUMENTO, DOMICILIO, NUMERO_CONSTANCIA, NUMERO_SUCURSAL, CODIGO_JURISDICCION, IMPORTE_TOTAL, IMPORTE, F_ALTA, USUARIO) " & _
                                   "VALUES (@REGISTRO_CUIT, @REGISTRO, @ANIO, @MES, @FECHA, @NOMBRE, @NUMERO_DOCUMENTO, @DOMICILIO, @NUMERO_CONSTANCIA, @NUMERO_SUCURSAL, @CODIGO_JURISDICCION, @IMPORTE_TOTAL, @IMPORTE, @F_ALTA, @USUARIO)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@FECHA", fecha)
            cmd.Parameters.AddWithValue("@NOMBRE", nombre)
            cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
            cmd.Parameters.AddWithValue("@DOMICILIO", domicilio)
            cmd.Parameters.AddWithValue("@NUMERO_CONSTANCIA", numero_constanica)
            cmd.Parameters.AddWithValue("@NUMERO_SUCURSAL", numero_sucursal)
            cmd.Parameters.AddWithValue("@CODIGO_JURISDICCION", codigo_jurisdiccion)
            cmd.Parameters.AddWithValue("@IMPORTE", importe)
            cmd.Parameters.AddWithValue("@IMPORTE_TOTAL", importe_total)
            cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
            ' USUARIO, like REGISTRO_CUIT, is not declared in this class and is stamped on every
            ' inserted row.
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)

            cmd.ExecuteNonQuery()
        End Using

        Return registro
    End Function

    ''' <summary>
    ''' Rewrites every data column of the row keyed by REGISTRO_CUIT and registro, stamps F_MODI
    ''' with the client clock and replaces USUARIO, leaving F_ALTA as it was. The key columns are
    ''' set to the same values used in the WHERE clause, so the key never changes here. A registro
    ''' with no row updates nothing and raises no error.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlTransaction, _
                             ByVal registro As Integer, _
                             ByVal anio As Int16, ByVal mes As Int16, ByVal fecha As DateTime, ByVal nombre As String, ByVal numero_documento As String, ByVal domicilio As String, ByVal numero_constanica As String, ByVal numero_sucursal As Int16, ByVal codigo_jurisdiccion As Int16, ByVal importe_total As Decimal, ByVal importe As Decimal)

        Dim sql = "UPDATE LI_RETENCIONES_SUFRIDAS_IIBB SET REGISTRO_CUIT = @REGISTRO_CUIT, " & _
                                         "REGISTRO = @REGISTRO, " & _
                                         "ANIO = @ANIO, MES = @MES, " & _
                                         "FECHA = @FECHA, NOMBRE = @NOMBRE, " & _
                                         "NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO, " & _
                                         "DOMICILIO = @DOMICILIO, " & _
                                         "CODIGO_JURISDICCION = @CODIGO_JURISDICCION, " & _
                                         "NUMERO_CONSTANCIA = @NUMERO_CONSTANCIA, " & _
                                         "NUMERO_SUCURSAL = @NUMERO_SUCURSAL, " & _
                                         "IMPORTE_TOTAL = @IMPORTE_TOTAL, " & _
                                         "IMPORTE = @IMPORTE, F_MODI = @F_MODI, USUARIO = @USUARIO " & _
                                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO"

        Using cmd = New SqlCommand(sql, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@FECHA", fecha)
            cmd.Parameters.AddWithValue("@NOMBRE", nombre)
            cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
            cmd.Parameters.AddWithValue("@DOMICILIO", domicilio)
            cmd.Parameters.AddWithValue("@NUMERO_CONSTANCIA", numero_constanica)
            cmd.Parameters.AddWithValue("@NUMERO_SUCURSAL", numero_sucursal)
            cmd.Parameters.AddWithValue("@CODIGO_JURISDICCION", codigo_jurisdiccion)
            cmd.Parameters.AddWithValue("@IMPORTE_TOTAL", importe_total)
            cmd.Parameters.AddWithValue("@IMPORTE", importe)
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)

            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Removes one row by the two-part key inside the caller's transaction, with both integers
    ''' written into the command text. A registro that matches no row leaves the table unchanged.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal registro As Integer)
        Using cmd = New SqlCommand("DELETE FROM LI_RETENCIONES_SUFRIDAS_IIBB WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND REGISTRO = " & registro, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Counts rows for the current CUIT with the same year, month, document number and constancy
    ''' number, and returns True for any count above zero. It runs on its own connection, not on a
    ''' caller's transaction.
    ''' </summary>
    Public Shared Function EXISTE(ByVal numero_documento As String, ByVal anio As Int16, ByVal mes As Int16, ByVal numero_sucursal As Int16, ByVal numero_constancia As String) As Boolean

        Dim registros As Integer

        Using cnn = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Dim sql = "SELECT COUNT(*) FROM LI_RETENCIONES_SUFRIDAS_IIBB WHERE " & _
                      "REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & _
                      "ANIO = " & anio & " AND " & _
                      "MES = " & mes & " AND " & _
                      "NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO AND " & _
                      "NUMERO_CONSTANCIA = @NUMERO_CONSTANCIA"
            Using cmd = New SqlCommand(sql, cnn)
                ' Nothing is turned into an empty string because AddWithValue with Nothing leaves
                ' the parameter without a value and the command fails. A Nothing argument
                ' therefore matches only rows that hold an empty string.
                cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", If(numero_documento, String.Empty))
                cmd.Parameters.AddWithValue("@NUMERO_CONSTANCIA", If(numero_constancia, String.Empty))
                ' COUNT(*) always yields exactly one row, so ExecuteScalar returns an integer here
                ' even when nothing matches.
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
    ''' Reads ANIO of one row by key. When no row matches, ExecuteScalar returns Nothing, which
    ''' converts to 0.
    ''' </summary>
    Public Shared Function SELECT_ANIO(ByVal registro As Integer) As Int16
        Dim anio As Int16

        Using cnn = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Dim sql = "SELECT ANIO FROM LI_RETENCIONES_SUFRIDAS_IIBB WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND REGISTRO = " & registro
            Using cmd = New SqlCommand(sql, cnn)
                anio = cmd.ExecuteScalar
            End Using
        End Using

        Return anio
    End Function

    ''' <summary>
    ''' Same lookup as SELECT_ANIO but for MES, and a missing row likewise gives 0.
    ''' </summary>
    Public Shared Function SELECT_MES(ByVal registro As Integer) As Int16
        Dim mes As Int16

        Using cnn = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Dim sql = "SELECT MES FROM LI_RETENCIONES_SUFRIDAS_IIBB WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND REGISTRO = " & registro
            Using cmd = New SqlCommand(sql, cnn)
                mes = cmd.ExecuteScalar
            End Using
        End Using

        Return mes
    End Function
    ''' <summary>
    ''' Builds 'MM/YYYY' from one row, padding both parts: MES 3 with ANIO 123 gives '03/0123',
    ''' whereas the PERIODO column of the SQL property shows '03/123'. The row must exist, since
    ''' reading the columns with no current row throws.
    ''' </summary>
    Public Shared Function SELECT_PERIODO(ByVal registro As Integer) As String
        Dim ret As String

        Using cnn = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Dim sql = "SELECT ANIO, MES FROM LI_RETENCIONES_SUFRIDAS_IIBB WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND REGISTRO = " & registro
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
