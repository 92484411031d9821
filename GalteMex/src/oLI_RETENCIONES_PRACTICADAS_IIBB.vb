' Keeps records in LI_RETENCIONES_PRACTICADAS_IIBB, each with a year and month, a date, a name, a
' document number, an address, a certificate number, a net amount and a percentage. The withheld
' amount is not stored; the SQL property computes it from net amount and percentage along with a
' period label. Every write and lookup filters on the shared REGISTRO_CUIT value, and INSERT
' numbers REGISTRO consecutively inside that partition and returns the number the other methods
' take. Writes run on the caller's transaction, while the SELECT_ lookups open their own
' connection from CADENA_CONEXION_SQLSERVER.
Imports System.Data.SqlClient

Public Class oLI_RETENCIONES_PRACTICADAS_IIBB
    Public Shared ReadOnly Property SQL() As String
        Get
            ' IMPORTE_RETENCION is derived, e.g. IMPORTE_NETO 1000 with PORCENTAJE 2.5 gives 25.
            ' PERIODO pads only the month: MES 3 becomes '3' after LTRIM(STR()), '003' after
            ' prefixing '00', '03' after RIGHT 2, then '/' and the unpadded year. The statement
            ' ends at FROM and has no filter.
            Return "SELECT *, IMPORTE_NETO * PORCENTAJE / 100 AS IMPORTE_RETENCION, RIGHT('00' + LTRIM(STR(LI_RETENCIONES_PRACTICADAS_IIBB.MES)), 2) + '/' + LTRIM(STR(LI_RETENCIONES_PRACTICADAS_IIBB.ANIO)) AS PERIODO FROM LI_RETENCIONES_PRACTICADAS_IIBB"
        End Get
    End Property
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        Dim sSQL As String

        ' REGISTRO_CUIT and REGISTRO form the clustered key; every other column accepts NULL, and
        ' F_MODI stays NULL until UPDATE runs on the row.
        sSQL = _
        "CREATE TABLE LI_RETENCIONES_PRACTICADAS_IIBB (" & _
        "REGISTRO_CUIT                      INTEGER NOT NULL," & _
        "REGISTRO                           INTEGER NOT NULL," & _
        "ANIO                               SMALLINT," & _
        "MES                                SMALLINT," & _
        "FECHA                              DATETIME," & _
        "NOMBRE                             NVARCHAR(40)," & _
        "NUMERO_DOCUMENTO                   NVARCHAR(11)," & _
        "DOMICILIO                          NVARCHAR(50)," & _
        "NUMERO_CERTIFICADO                 NVARCHAR(16)," & _
        "IMPORTE_NETO                       MONEY," & _
        "PORCENTAJE                         REAL," & _
        "F_ALTA                             DATETIME," & _
        "F_MODI                             DATETIME," & _
        "USUARIO                            NVARCHAR(30)," & _
        "CONSTRAINT PK_LI_RETENCIONES_PRACTICADAS_IIBB PRIMARY KEY CLUSTERED (REGISTRO_CUIT, REGISTRO))"

        Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Function INSERT(ByVal trs As SqlTransaction, ByVal anio As Short, ByVal mes As Short, ByVal fecha As Date, ByVal nombre As String, ByVal numero_documento As String, ByVal domicilio As String, ByVal numero_certificado As String, ByVal importe_neto As Decimal, ByVal porcentaje As Decimal) As Integer
        Dim registro As Integer
        Dim sSQL As String

        ' UPDLOCK with HOLDLOCK keeps a range lock on this REGISTRO_CUIT's rows until trs ends, so
        ' an INSERT in another transaction waits here instead of reading the same maximum and
        ' colliding on the key.
        Using cmd As New SqlCommand("SELECT MAX(REGISTRO) FROM LI_RETENCIONES_PRACTICADAS_IIBB WITH (UPDLOCK, HOLDLOCK) WHERE REGISTRO_CUIT = @REGISTRO_CUIT", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            Dim dr As SqlDataReader
            dr = cmd.ExecuteReader()
            If dr.Read Then
                ' MAX over no rows still returns one NULL row, so an empty partition starts at 1;
                ' otherwise it is the highest number plus one, e.g. 7 gives 8. Numbers freed by
                ' DELETE below the maximum are not reused.
                If Not IsDBNull(dr.Item(0)) Then
                    registro = CInt(dr.Item(0)) + 1
                Else
                    registro = 1
                End If
            Else
                registro = 1
            End If
            ' The reader has to be closed before the INSERT, since a connection without multiple
            ' active result sets cannot run another command while a reader is open on it.
            dr.Close()
        End Using

        sSQL = _
        "INSERT INTO LI_RETENCIONES_PRACTICADAS_IIBB" & _
        " (REGISTRO_CUIT," & _
        " REGISTRO," & _
        " ANIO," & _
        " MES," & _
        " FECHA," & _
        " NOMBRE," & _
        " NUMERO_DOCUMENTO," & _
        " DOMICILIO," & _
        " NUMERO_CERTIFICADO," & _
        " IMPORTE_NETO," & _
        " PORCENTAJE," & _
        " F_ALTA," & _
        " USUARIO)" & _
        " VALUES (" & _
        "@REGISTRO_CUIT," & _
        "@REGISTRO," & _
        "@ANIO," & _
        "@MES," & _
        "@FECHA," & _
        "@NOMBRE," & _
        "@NUMERO_DOCUMENTO," & _
        "@DOMICILIO," & _
        "@NUMERO_CERTIFICADO," & _
        "@IMPORTE_NETO," & _
        "@PORCENTAJE," & _
        "@F_ALTA," & _
        "@USUARIO)"

        Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@FECHA", fecha)
            cmd.Parameters.AddWithValue("@NOMBRE", nombre)
            cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
            cmd.Parameters.AddWithValue("@DOMICILIO", domicilio)
            cmd.Parameters.AddWithValue("@NUMERO_CERTIFICADO", numero_certificado)
            cmd.Parameters.AddWithValue("@IMPORTE_NETO", importe_neto)
            cmd.Parameters.AddWithValue("@PORCENTAJE", porcentaje)
            ' F_ALTA comes from the local clock and F_MODI is left NULL; USUARIO is taken from the
            ' shared value in scope, not from a parameter.
            cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
        ' Together with REGISTRO_CUIT, this number is the key UPDATE, DELETE and the SELECT_
        ' methods use.
        Return registro
    End Function
    Public Shared Sub UPDATE(ByVal trs As SqlTransaction, ByVal registro As Integer, ByVal anio As Short, ByVal mes As Short, ByVal fecha As Date, ByVal nombre As String, ByVal numero_documento As String, ByVal domicilio As String, ByVal numero_certificado As String, ByVal importe_neto As Decimal, ByVal porcentaje As Decimal)
        Dim sSQL As String

        ' REGISTRO_CUIT and REGISTRO are written back with the same values the WHERE matches, so
        ' the key does not change; F_ALTA is kept, F_MODI is stamped and USUARIO is replaced by
        ' the current value. A registro with no row updates nothing and raises no error.
        sSQL = _
         "UPDATE LI_RETENCIONES_PRACTICADAS_IIBB SET" & _
         " REGISTRO_CUIT = @REGISTRO_CUIT," & _
         " REGISTRO = @REGISTRO," & _
         " ANIO = @ANIO," & _
         " MES = @MES," & _
         " FECHA = @FECHA," & _
         " NOMBRE = @NOMBRE," & _
         " NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO," & _
         " DOMICILIO = @DOMICILIO," & _
         " NUMERO_CERTIFICADO = @NUMERO_CERTIFICADO," & _
         " IMPORTE_NETO = @IMPORTE_NETO," & _
         " PORCENTAJE = @PORCENTAJE," & _
         " F_MODI = @F_MODI," & _
         " USUARIO = @USUARIO" & _
         " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO"

        Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@FECHA", fecha)
            cmd.Parameters.AddWithValue("@NOMBRE", nombre)
            cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
            cmd.Parameters.AddWithValue("@DOMICILIO", domicilio)
            cmd.Parameters.AddWithValue("@NUMERO_CERTIFICADO", numero_certificado)
            cmd.Parameters.AddWithValue("@IMPORTE_NETO", importe_neto)
            cmd.Parameters.AddWithValue("@PORCENTAJE", porcentaje)
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal registro As Integer)
        ' Key values are concatenated into the statement text instead of being passed as
        ' parameters; a registro with no row deletes nothing.
        Using cmd As New SqlCommand("DELETE FROM LI_RETENCIONES_PRACTICADAS_IIBB WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND REGISTRO = " & registro, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary>
    ''' Runs on a new connection outside any caller transaction. The Object from ExecuteScalar is
    ''' converted implicitly: no matching row gives Nothing, which becomes 0, while a NULL ANIO
    ''' comes back as DBNull and the conversion throws.
    ''' </summary>
    Public Shared Function SELECT_ANIO(ByVal registro As Integer) As Short
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT ANIO FROM LI_RETENCIONES_PRACTICADAS_IIBB WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND REGISTRO = " & registro, cn)
                Return cmd.ExecuteScalar
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Same lookup and conversion rules as SELECT_ANIO, applied to MES.
    ''' </summary>
    Public Shared Function SELECT_MES(ByVal registro As Integer) As Short
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT MES FROM LI_RETENCIONES_PRACTICADAS_IIBB WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND REGISTRO = " & registro, cn)
                Return cmd.ExecuteScalar
            End Using
        End Using
    End Function
    Public Shared Function SELECT_PERIODO(ByVal registro As Integer) As String
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT ANIO, MES FROM LI_RETENCIONES_PRACTICADAS_IIBB WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND REGISTRO = " & registro, cn)
                Dim dr As SqlDataReader
                dr = cmd.ExecuteReader
                ' The result of Read is not checked, so with no matching row the Item access below
                ' throws.
                dr.Read()
                ' The period is formatted on the client, e.g. MES 3 gives '03'; unlike the SQL
                ' property, the year is padded to four digits here.
                Dim periodo As String = Format(dr.Item("MES"), "00") & "/" & Format(dr.Item("ANIO"), "0000")
                dr.Close()
                Return periodo
            End Using
        End Using
    End Function
End Class
