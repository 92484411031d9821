''' <summary>
''' Keeps one parameter row per REGISTRO_CUIT in CG_TABLA_PARAMETROS, holding two codes plus who
''' changed them last and when. INSERT creates the row with only its key, leaving both codes NULL,
''' and each UPDATE routine fills one code. An update has nothing to change until that row exists,
''' so EXISTE and then INSERT must come first. Writes use the caller's transaction, while EXISTE and
''' the two readers open their own connection. Every statement is keyed by the shared REGISTRO_CUIT
''' value, never by an argument.
''' </summary>
Public Class oCG_TABLA_PARAMETROS

#Region "Rutinas"
    Public Shared Sub CREATE(trs As System.Data.SqlClient.SqlTransaction)

        Dim SQL As String
        SQL = "CREATE TABLE CG_TABLA_PARAMETROS (" & vbCrLf & _
              "           REGISTRO_CUIT INT NOT NULL, " & vbCrLf & _
              "           CODIGO_RECPAM NVARCHAR(14), " & vbCrLf & _
              "           CODIGO_RESULTADO NVARCHAR(14), " & vbCrLf & _
              "           F_ALTA DATETIME, " & vbCrLf & _
              "           F_MODI DATETIME, " & vbCrLf & _
              "           USUARIO NVARCHAR(30), " & vbCrLf & _
              "           CONSTRAINT PK_CG_TABLA_PARAMETROS PRIMARY KEY CLUSTERED (REGISTRO_CUIT))"
        Using CMD As New SqlClient.SqlCommand(SQL, trs.Connection, trs)
            CMD.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' F_ALTA, F_MODI and USUARIO stay NULL here; only the update routines stamp F_MODI and
    ''' USUARIO. A second call for the same REGISTRO_CUIT breaks the primary key.
    ''' </summary>
    Public Shared Sub INSERT(trs As System.Data.SqlClient.SqlTransaction)

        Using cmd As New System.Data.SqlClient.SqlCommand("INSERT INTO CG_TABLA_PARAMETROS " & _
                                                          "(REGISTRO_CUIT) " & _
                                                          "VALUES (@REGISTRO_CUIT)", trs.Connection, trs)

            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' F_MODI takes the client machine's clock through Date.Now. USUARIO is whatever the shared
    ''' value holds at the moment of the call.
    ''' </summary>
    Public Shared Sub UPDATE_CODIGO_RECPAM(trs As System.Data.SqlClient.SqlTransaction, codigo_recpam As String)
        Using cmd As New System.Data.SqlClient.SqlCommand("UPDATE CG_TABLA_PARAMETROS SET " & _
                                                          "CODIGO_RECPAM = @CODIGO_RECPAM, F_MODI = @F_MODI, " & _
                                                          "USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT", trs.Connection, trs)

            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@CODIGO_RECPAM", codigo_recpam)
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Only CODIGO_RESULTADO changes, so a CODIGO_RECPAM set earlier is kept. Both update routines
    ''' overwrite F_MODI and USUARIO, so those columns show only the latest change of either code.
    ''' </summary>
    Public Shared Sub UPDATE_CODIGO_RESULTADO(trs As System.Data.SqlClient.SqlTransaction, codigo_resultado As String)
        Using cmd As New System.Data.SqlClient.SqlCommand("UPDATE CG_TABLA_PARAMETROS SET " & _
                                                          "CODIGO_RESULTADO = @CODIGO_RESULTADO, F_MODI = @F_MODI, " & _
                                                          "USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT", trs.Connection, trs)

            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@CODIGO_RESULTADO", codigo_resultado)
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Shared Function EXISTE() As Boolean
        Using oCONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oCONEXION.Open()
            Using oCMD As New System.Data.SqlClient.SqlCommand("SELECT COUNT(*) FROM CG_TABLA_PARAMETROS WHERE REGISTRO_CUIT = @REGISTRO_CUIT", oCONEXION)
                oCMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' REGISTRO_CUIT is the whole primary key, so the count is either 0 or 1.
                If CInt(oCMD.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' ISNULL turns a NULL code into an empty string, and a missing row reads as one too.
    ''' </summary>
    Shared Function SELECT_CODIGO_RECPAM() As String

        Using oCONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oCONEXION.Open()
            Using oCMD As New System.Data.SqlClient.SqlCommand("SELECT ISNULL(CODIGO_RECPAM, '') FROM CG_TABLA_PARAMETROS WHERE REGISTRO_CUIT = @REGISTRO_CUIT", oCONEXION)
                oCMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' The If(..., "") is what covers the missing row. ExecuteScalar gives Nothing
                ' there, and calling ToString on Nothing directly would throw.
                Return If(oCMD.ExecuteScalar, "").ToString()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' A NULL code reads as an empty string through DBNull.ToString, and a missing row as one too.
    ''' </summary>
    Shared Function SELECT_CODIGO_RESULTADO() As String

        Using oCONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oCONEXION.Open()
            Using oCMD As New System.Data.SqlClient.SqlCommand("SELECT CODIGO_RESULTADO FROM CG_TABLA_PARAMETROS WHERE REGISTRO_CUIT = @REGISTRO_CUIT", oCONEXION)
                oCMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                Dim mDR As System.Data.SqlClient.SqlDataReader = oCMD.ExecuteReader
                mDR.Read()
                ' Read returns False when there is no row, and checking HasRows keeps mDR(0) from
                ' being read then. Indexing a reader that has no current row would throw.
                Dim mRes As String = If(mDR.HasRows, mDR(0).ToString(), "")
                mDR.Close()
                Return mRes
            End Using
        End Using
    End Function
#End Region
End Class
