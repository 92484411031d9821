' Keeps a per-employee list of general deductions in a SQL Server table: who receives the payment,
' their CUIT, address, amount and concept. CREATE builds the table and its index inside the
' caller's transaction. INSERT, UPDATE, DELETE and EXISTE each open their own connection from
' CADENA_CONEXION_SQLSERVER and run one command. All of them scope rows to the shared
' REGISTRO_CUIT value. Rows are identified by year, month, employee, CUIT and concept, so the same
' payee can appear under different concepts or months.
Imports System.Data.SqlClient

Public Class oSJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES

    ''' <summary>
    ''' The table and index commands share the caller's transaction, so they are committed or rolled
    ''' back together with it. The table has no key, so duplicate rows can be inserted.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)

        Dim _sql As String = "CREATE TABLE SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES " & _
                             "(" & _
                             "REGISTRO_CUIT INT, " & _
                             "LEGAJO BIGINT NOT NULL, " & _
                             "ANIO SMALLINT, " & _
                             "MES SMALLINT, " & _
                             "FECHA DATETIME, " & _
                             "NOMBRE NVARCHAR(50), " & _
                             "CUIT NVARCHAR(11), " & _
                             "DOMICILIO NVARCHAR(50), " & _
                             "MONTO MONEY, " & _
                             "CONCEPTO NVARCHAR(30), " & _
                             "COMENTARIOS NVARCHAR(50)" & _
                             ")"

        Using cmd_create_table = New SqlCommand(_sql, trs.Connection, trs)
            cmd_create_table.ExecuteNonQuery()
        End Using

        ' Unlike the family-deductions index, this one stops at ANIO. Lookups by month use the
        ' index for the leading columns and filter MES afterwards.
        Using cmd_create_index = New SqlCommand("CREATE INDEX IX_SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES ON SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES (REGISTRO_CUIT, LEGAJO, ANIO)", trs.Connection, trs)
            cmd_create_index.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Adds one deduction row stamped with the current REGISTRO_CUIT. It does not check for an
    ''' existing row with the same key, so EXISTE is the check to call beforehand if duplicates are
    ''' unwanted.
    ''' </summary>
    Public Shared Sub INSERT(ByVal anio As Short, _
                             ByVal mes As Short, _
                             ByVal legajo As Int64, _
                             ByVal fecha As Date, _
                             ByVal nombre As String, _
                             ByVal cuit As String, _
                             ByVal domicilio As String, _
                             ByVal monto As Decimal, _
                             ByVal concepto As String, _
                             ByVal comentarios As String)

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Using cmd As New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES " & _
                                                  "(REGISTRO_CUIT, " & _
                                                  "LEGAJO, " & _
                                                  "ANIO, " & _
                                                  "MES, " & _
                                                  "FECHA, " & _
                                                  "NOMBRE, " & _
                                                  "CUIT, " & _
                                                  "DOMICILIO, " & _
                                                  "MONTO, " & _
                                                  "CONCEPTO, " & _
                                                  "COMENTARIOS) " & _
                                                  "VALUES " & _
                                                  "(@REGISTRO_CUIT, " & _
                                                  "@LEGAJO, " & _
                                                  "@ANIO, " & _
                                                  "@MES, " & _
                                                  "@FECHA, " & _
                                                  "@NOMBRE, " & _
                                                  "@CUIT, " & _
                                                  "@DOMICILIO, " & _
                                                  "@MONTO, " & _
                                                  "@CONCEPTO, " & _
                                                  "@COMENTARIOS" & _
                                                  ")", cn)

                ' The parameters are added in a different order from the column list, which is
                ' fine because SqlClient binds named parameters by name, not by position.
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@FECHA", fecha)
                cmd.Parameters.AddWithValue("@NOMBRE", nombre)
                cmd.Parameters.AddWithValue("@CUIT", cuit)
                cmd.Parameters.AddWithValue("@DOMICILIO", domicilio)
                cmd.Parameters.AddWithValue("@MONTO", monto)
                cmd.Parameters.AddWithValue("@CONCEPTO", concepto)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)

                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Changes the date, name, address, amount and comments of every row matching REGISTRO_CUIT,
    ''' ANIO, LEGAJO, MES, CUIT and CONCEPTO. cuit and concepto are part of that key and are not
    ''' changed, so changing either one takes a DELETE followed by an INSERT.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal anio As Short, _
                             ByVal mes As Short, _
                             ByVal legajo As Int64, _
                             ByVal fecha As Date, _
                             ByVal nombre As String, _
                             ByVal cuit As String, _
                             ByVal domicilio As String, _
                             ByVal monto As Decimal, _
                             ByVal concepto As String, _
                             ByVal comentarios As String)

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            ' If several rows share the key, all of them are overwritten. If none match, nothing
            ' changes and no error is raised, because the affected-row count is ignored.
            Dim sql As String = "UPDATE SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES " & _
                                                   "SET " & _
                                                   "FECHA = @FECHA, " & _
                                                   "NOMBRE = @NOMBRE, " & _
                                                   "DOMICILIO = @DOMICILIO, " & _
                                                   "MONTO = @MONTO, " & _
                                                   "COMENTARIOS = @COMENTARIOS " & _
                                                   "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                                                   "ANIO = @ANIO AND " & _
                                                   "LEGAJO = @LEGAJO AND " & _
                                                   "MES = @MES AND " & _
                                                   "CUIT = @CUIT AND " & _
                                                   "CONCEPTO = @CONCEPTO"

            Using cmd As New SqlClient.SqlCommand(sql, cn)

                cmd.Parameters.AddWithValue("@FECHA", fecha)
                cmd.Parameters.AddWithValue("@NOMBRE", nombre)
                cmd.Parameters.AddWithValue("@DOMICILIO", domicilio)
                cmd.Parameters.AddWithValue("@MONTO", monto)
                ' A Nothing concepto or cuit is sent as an empty string, in the same way DELETE
                ' does, so the key parameters always carry a value.
                cmd.Parameters.AddWithValue("@CONCEPTO", If(concepto, ""))
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@CUIT", If(cuit, ""))

                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Removes every row matching the same six-column key UPDATE uses, so any duplicates are
    ''' deleted together.
    ''' </summary>
    Public Shared Sub DELETE(ByVal anio As Short, _
                                ByVal mes As Short, _
                                ByVal legajo As Int64, _
                                ByVal cuit As String, _
                                ByVal concepto As String
                                )

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Dim sql As String = "DELETE FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE " & _
                                                   "REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                                                   "ANIO = @ANIO AND " & _
                                                   "MES = @MES AND " & _
                                                   "LEGAJO = @LEGAJO AND " & _
                                                   "CUIT = @CUIT AND " & _
                                                   "CONCEPTO = @CONCEPTO"

            Using cmd As New SqlClient.SqlCommand(sql, cn)

                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                ' cuit and concepto are replaced with an empty string when they are Nothing, so
                ' the parameters always have a value.
                cmd.Parameters.AddWithValue("@CUIT", If(cuit, ""))
                cmd.Parameters.AddWithValue("@CONCEPTO", If(concepto, ""))

                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Reports whether at least one row matches the key. mes is a String that SQL Server converts
    ''' when comparing it with the SMALLINT MES column. Unlike UPDATE and DELETE, cuit and concepto
    ''' are passed as given, without replacing Nothing.
    ''' </summary>
    Public Shared Function EXISTE(ByVal anio As Short, _
                                  ByVal mes As String, _
                                  ByVal legajo As Int64, _
                                  ByVal cuit As String, _
                                  ByVal concepto As String) As Boolean

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            ' REGISTRO_CUIT is written into the SQL text as a literal, while the other values are
            ' bound as parameters.
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE " & _
                                                  "REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & _
                                                  "ANIO = @ANIO AND " & _
                                                  "MES = @MES AND " & _
                                                  "LEGAJO = @LEGAJO AND " & _
                                                  "CUIT = @CUIT AND " & _
                                                  "CONCEPTO = @CONCEPTO", cn)

                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@CUIT", cuit)
                cmd.Parameters.AddWithValue("@CONCEPTO", concepto)

                ' The COUNT(*) result is widened with CLng, and any count above zero returns True.
                ' For example, one matching row gives 1 and returns True, while no match gives 0
                ' and returns False.
                EXISTE = (CLng(cmd.ExecuteScalar) > 0)

            End Using

        End Using

    End Function

End Class
