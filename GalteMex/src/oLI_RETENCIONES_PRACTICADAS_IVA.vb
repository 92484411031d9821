' Keeps records in LI_RETENCIONES_PRACTICADAS_IVA describing a source document (code, date,
' number, amount), the regime and operation codes, the calculation base, the issue date and stored
' withheld amount, a condition code, an exclusion percentage, a bulletin date and the holder's
' document. The records are partitioned by the shared REGISTRO_CUIT value: INSERT locks the
' partition, takes the next REGISTRO and returns it, and UPDATE, DELETE and the SELECT_ lookups
' all address a row by REGISTRO_CUIT plus that number. Writes use the caller's transaction, so the
' numbering lock and the new row are released or discarded together when it ends. Lookups open
' their own connection from CADENA_CONEXION_SQLSERVER.
Imports System.Data.SqlClient

Public Class oLI_RETENCIONES_PRACTICADAS_IVA
    Public Shared ReadOnly Property SQL() As String
        Get
            ' Selects only the table's columns plus PERIODO, since the withheld amount is stored
            ' here. MES 3 yields '03' through LTRIM, STR, the '00' prefix and RIGHT 2, followed by
            ' '/' and the unpadded year; the statement has no filter.
            Return "SELECT LI_RETENCIONES_PRACTICADAS_IVA.*, RIGHT('00' + LTRIM(STR(LI_RETENCIONES_PRACTICADAS_IVA.MES)), 2) + '/' + LTRIM(STR(LI_RETENCIONES_PRACTICADAS_IVA.ANIO)) AS PERIODO FROM LI_RETENCIONES_PRACTICADAS_IVA"
        End Get
    End Property
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        Dim sSQL As String

        ' The key pair is the only NOT NULL data. Byte parameters feed the TINYINT columns, whose
        ' 0 to 255 range matches Byte, and F_MODI is NULL until the first UPDATE.
        sSQL = _
        "CREATE TABLE LI_RETENCIONES_PRACTICADAS_IVA (" & _
        "REGISTRO_CUIT                      INTEGER NOT NULL," & _
        "REGISTRO                           INTEGER NOT NULL," & _
        "ANIO                               SMALLINT," & _
        "MES                                SMALLINT," & _
        "CODIGO_COMPROBANTE                SMALLINT," & _
        "FECHA_EMISION_COMPROBANTE         DATETIME," & _
        "NUMERO_COMPROBANTE               NVARCHAR(16)," & _
        "IMPORTE_COMPROBANTE        MONEY," & _
        "CODIGO_REGIMEN                    SMALLINT," & _
        "CODIGO_OPERACION                  TINYINT," & _
        "BASE_CALCULO                       MONEY," & _
        "FECHA_EMISION_RETENCION          DATETIME," & _
        "CODIGO_CONDICION              SMALLINT," & _
        "RETENCION_SUSPENDIDOS            TINYINT," & _
        "IMPORTE_RETENCION                MONEY," & _
        "PORCENTAJE_EXCLUSION               REAL," & _
        "FECHA_BOLETIN                    DATETIME," & _
        "TIPO_DOCUMENTO                 SMALLINT," & _
        "NUMERO_DOCUMENTO              NVARCHAR(11)," & _
        "NUMERO_CERTIFICADO_ORIGINAL  NVARCHAR(10)," & _
        "F_ALTA                              DATETIME," & _
        "F_MODI                              DATETIME," & _
        "USUARIO                            NVARCHAR(30)," & _
        "CONSTRAINT PK_LI_RETENCIONES_PRACTICADAS_IVA PRIMARY KEY CLUSTERED (REGISTRO_CUIT, REGISTRO))"

        Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' Builds an index on the same columns as the clustered key. It runs in trs after the table
        ' exists, so a rollback removes both, and a failed CREATE TABLE throws before this line is
        ' reached.
        Using cmd As New SqlCommand("CREATE INDEX IX_LI_RETENCIONES_PRACTICADAS_IVA ON LI_RETENCIONES_PRACTICADAS_IVA (REGISTRO_CUIT, REGISTRO)", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary>
    ''' Every date argument is a non-nullable Date, so no date column can be stored as NULL from
    ''' here; a default Date lies outside the DATETIME range and makes the command fail.
    ''' </summary>
    Public Shared Function INSERT(ByVal trs As SqlTransaction, ByVal anio As Short, ByVal mes As Short, ByVal codigo_comprobante As Short, ByVal fecha_emision_comprobante As Date, ByVal numero_comprobante As String, ByVal importe_comprobante As Decimal, ByVal codigo_regimen As Short, ByVal codigo_operacion As Byte, ByVal base_calculo As Decimal, ByVal fecha_emision_retencion As Date, ByVal codigo_condicion As Short, ByVal retencion_suspendidos As Byte, ByVal importe_retencion As Decimal, ByVal porcentaje_exclusion As Decimal, ByVal fecha_boletin As Date, ByVal tipo_documento As Short, ByVal numero_documento As String, ByVal numero_certificado_original As String) As Integer
        Dim registro As Integer
        Dim sSQL As String

        ' UPDLOCK with HOLDLOCK holds a range lock on this partition until trs ends, so a
        ' concurrent INSERT blocks here rather than computing the same REGISTRO and hitting the
        ' primary key.
        Using cmd As New SqlCommand("SELECT MAX(REGISTRO) FROM LI_RETENCIONES_PRACTICADAS_IVA WITH (UPDLOCK, HOLDLOCK) WHERE REGISTRO_CUIT = @REGISTRO_CUIT", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            Dim dr As SqlDataReader
            dr = cmd.ExecuteReader()
            If dr.Read Then
                ' MAX on an empty partition returns one NULL row and numbering starts at 1;
                ' otherwise it continues from the highest, e.g. 12 gives 13. Deleted numbers below
                ' the maximum are not reused.
                If Not IsDBNull(dr.Item(0)) Then
                    registro = CInt(dr.Item(0)) + 1
                Else
                    registro = 1
                End If
            Else
                registro = 1
            End If
            ' Closing the reader frees the connection for the INSERT, which could not run while
            ' the reader was open unless multiple active result sets is enabled.
            dr.Close()
        End Using

        sSQL = _
        "INSERT INTO LI_RETENCIONES_PRACTICADAS_IVA" & _
        " (REGISTRO_CUIT," & _
        " REGISTRO," & _
        " ANIO," & _
        " MES," & _
        " CODIGO_COMPROBANTE," & _
        " FECHA_EMISION_COMPROBANTE," & _
        " NUMERO_COMPROBANTE," & _
        " IMPORTE_COMPROBANTE," & _
        " CODIGO_REGIMEN," & _
        " CODIGO_OPERACION," & _
        " BASE_CALCULO," & _
        " FECHA_EMISION_RETENCION," & _
        " CODIGO_CONDICION," & _
        " RETENCION_SUSPENDIDOS," & _
        " IMPORTE_RETENCION," & _
        " PORCENTAJE_EXCLUSION," & _
        " FECHA_BOLETIN," & _
        " TIPO_DOCUMENTO," & _
        " NUMERO_DOCUMENTO," & _
        " NUMERO_CERTIFICADO_ORIGINAL," & _
        " F_ALTA," & _
        " USUARIO)" & _
        " VALUES (" & _
        "@REGISTRO_CUIT," & _
        "@REGISTRO," & _
        "@ANIO," & _
        "@MES," & _
        "@CODIGO_COMPROBANTE," & _
        "@FECHA_EMISION_COMPROBANTE," & _
        "@NUMERO_COMPROBANTE," & _
        "@IMPORTE_COMPROBANTE," & _
        "@CODIGO_REGIMEN," & _
        "@CODIGO_OPERACION," & _
        "@BASE_CALCULO," & _
        "@FECHA_EMISION_RETENCION," & _
        "@CODIGO_CONDICION," & _
        "@RETENCION_SUSPENDIDOS," & _
        "@IMPORTE_RETENCION," & _
        "@PORCENTAJE_EXCLUSION," & _
        "@FECHA_BOLETIN," & _
        "@TIPO_DOCUMENTO," & _
        "@NUMERO_DOCUMENTO," & _
        "@NUMERO_CERTIFICADO_ORIGINAL," & _
        "@F_ALTA," & _
        "@USUARIO)"

        Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@CODIGO_COMPROBANTE", codigo_comprobante)
            cmd.Parameters.AddWithValue("@FECHA_EMISION_COMPROBANTE", fecha_emision_comprobante)
            cmd.Parameters.AddWithValue("@NUMERO_COMPROBANTE", numero_comprobante)
            cmd.Parameters.AddWithValue("@IMPORTE_COMPROBANTE", importe_comprobante)
            cmd.Parameters.AddWithValue("@CODIGO_REGIMEN", codigo_regimen)
            cmd.Parameters.AddWithValue("@CODIGO_OPERACION", codigo_operacion)
            cmd.Parameters.AddWithValue("@BASE_CALCULO", base_calculo)
            cmd.Parameters.AddWithValue("@FECHA_EMISION_RETENCION", fecha_emision_retencion)
            cmd.Parameters.AddWithValue("@CODIGO_CONDICION", codigo_condicion)
            cmd.Parameters.AddWithValue("@RETENCION_SUSPENDIDOS", retencion_suspendidos)
            cmd.Parameters.AddWithValue("@IMPORTE_RETENCION", importe_retencion)
            cmd.Parameters.AddWithValue("@PORCENTAJE_EXCLUSION", porcentaje_exclusion)
            cmd.Parameters.AddWithValue("@FECHA_BOLETIN", fecha_boletin)
            cmd.Parameters.AddWithValue("@TIPO_DOCUMENTO", tipo_documento)
            cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
            cmd.Parameters.AddWithValue("@NUMERO_CERTIFICADO_ORIGINAL", numero_certificado_original)
            ' F_ALTA takes the local clock and USUARIO the shared value in scope; F_MODI is left
            ' NULL.
            cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
        ' The caller needs this number to address the row later, because REGISTRO_CUIT alone does
        ' not identify it.
        Return registro
    End Function
    ''' <summary>
    ''' Returns the registro it was given, not a row count, so the caller cannot tell from the
    ''' result whether any row matched.
    ''' </summary>
    Public Shared Function UPDATE(ByVal trs As SqlTransaction, ByVal registro As Integer, ByVal anio As Short, ByVal mes As Short, ByVal codigo_comprobante As Short, ByVal fecha_emision_comprobante As Date, ByVal numero_comprobante As String, ByVal importe_comprobante As Decimal, ByVal codigo_regimen As Short, ByVal codigo_operacion As Byte, ByVal base_calculo As Decimal, ByVal fecha_emision_retencion As Date, ByVal codigo_condicion As Short, ByVal retencion_suspendidos As Byte, ByVal importe_retencion As Decimal, ByVal porcentaje_exclusion As Decimal, ByVal fecha_boletin As Date, ByVal tipo_documento As Short, ByVal numero_documento As String, ByVal numero_certificado_original As String) As Integer
        Dim sSQL As String

        ' Unlike the IIBB update, the SET list leaves REGISTRO_CUIT, REGISTRO, F_ALTA and USUARIO
        ' as they were, and only F_MODI records the change. A registro with no row updates nothing
        ' and raises no error.
        sSQL = _
         "UPDATE LI_RETENCIONES_PRACTICADAS_IVA SET" & _
         " ANIO = @ANIO," & _
         " MES = @MES," & _
         " CODIGO_COMPROBANTE = @CODIGO_COMPROBANTE," & _
         " FECHA_EMISION_COMPROBANTE = @FECHA_EMISION_COMPROBANTE," & _
         " NUMERO_COMPROBANTE = @NUMERO_COMPROBANTE," & _
         " IMPORTE_COMPROBANTE = @IMPORTE_COMPROBANTE," & _
         " CODIGO_REGIMEN = @CODIGO_REGIMEN," & _
         " CODIGO_OPERACION = @CODIGO_OPERACION," & _
         " BASE_CALCULO = @BASE_CALCULO," & _
         " FECHA_EMISION_RETENCION = @FECHA_EMISION_RETENCION," & _
         " CODIGO_CONDICION = @CODIGO_CONDICION," & _
         " RETENCION_SUSPENDIDOS = @RETENCION_SUSPENDIDOS," & _
         " IMPORTE_RETENCION = @IMPORTE_RETENCION," & _
         " PORCENTAJE_EXCLUSION = @PORCENTAJE_EXCLUSION," & _
         " FECHA_BOLETIN = @FECHA_BOLETIN," & _
         " TIPO_DOCUMENTO = @TIPO_DOCUMENTO," & _
         " NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO," & _
         " NUMERO_CERTIFICADO_ORIGINAL = @NUMERO_CERTIFICADO_ORIGINAL," & _
         " F_MODI = @F_MODI" & _
         " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO"

        Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@CODIGO_COMPROBANTE", codigo_comprobante)
            cmd.Parameters.AddWithValue("@FECHA_EMISION_COMPROBANTE", fecha_emision_comprobante)
            cmd.Parameters.AddWithValue("@NUMERO_COMPROBANTE", numero_comprobante)
            cmd.Parameters.AddWithValue("@IMPORTE_COMPROBANTE", importe_comprobante)
            cmd.Parameters.AddWithValue("@CODIGO_REGIMEN", codigo_regimen)
            cmd.Parameters.AddWithValue("@CODIGO_OPERACION", codigo_operacion)
            cmd.Parameters.AddWithValue("@BASE_CALCULO", base_calculo)
            cmd.Parameters.AddWithValue("@FECHA_EMISION_RETENCION", fecha_emision_retencion)
            cmd.Parameters.AddWithValue("@CODIGO_CONDICION", codigo_condicion)
            cmd.Parameters.AddWithValue("@RETENCION_SUSPENDIDOS", retencion_suspendidos)
            cmd.Parameters.AddWithValue("@IMPORTE_RETENCION", importe_retencion)
            cmd.Parameters.AddWithValue("@PORCENTAJE_EXCLUSION", porcentaje_exclusion)
            cmd.Parameters.AddWithValue("@FECHA_BOLETIN", fecha_boletin)
            cmd.Parameters.AddWithValue("@TIPO_DOCUMENTO", tipo_documento)
            cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
            cmd.Parameters.AddWithValue("@NUMERO_CERTIFICADO_ORIGINAL", numero_certificado_original)
            ' F_MODI takes the local clock at the moment of the update.
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
        Return registro
    End Function
    Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal registro As Integer)
        ' The key is written into the statement by concatenation rather than by parameters; a
        ' registro that matches no row deletes nothing.
        Using cmd As New SqlCommand("DELETE FROM LI_RETENCIONES_PRACTICADAS_IVA WHERE REGISTRO_CUIT =" & REGISTRO_CUIT & " AND REGISTRO = " & registro, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary>
    ''' Runs on a new connection outside any caller transaction. ExecuteScalar's Object is converted
    ''' implicitly: no row yields Nothing, which becomes 0, and a NULL ANIO arrives as DBNull and
    ''' makes the conversion throw.
    ''' </summary>
    Public Shared Function SELECT_ANIO(ByVal registro As Integer) As Short
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT ANIO FROM LI_RETENCIONES_PRACTICADAS_IVA WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND REGISTRO = " & registro, cn)
                Return cmd.ExecuteScalar
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Same lookup and conversion behaviour as SELECT_ANIO, for MES.
    ''' </summary>
    Public Shared Function SELECT_MES(ByVal registro As Integer) As Short
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT MES FROM LI_RETENCIONES_PRACTICADAS_IVA WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND REGISTRO = " & registro, cn)
                Return cmd.ExecuteScalar
            End Using
        End Using
    End Function
    Public Shared Function SELECT_PERIODO(ByVal registro As Integer) As String
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT ANIO, MES FROM LI_RETENCIONES_PRACTICADAS_IVA WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND REGISTRO = " & registro, cn)
                Dim dr As SqlDataReader
                dr = cmd.ExecuteReader
                ' The result of Read is ignored, so a registro with no row makes the Item access
                ' throw.
                dr.Read()
                ' MES 3 is formatted as '03' and the year is padded to four digits, which differs
                ' from the unpadded year in the SQL property's PERIODO.
                Dim periodo As String = Format(dr.Item("MES"), "00") & "/" & Format(dr.Item("ANIO"), "0000")
                dr.Close()
                Return periodo
            End Using
        End Using
    End Function
End Class
