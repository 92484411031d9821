' Reads and maintains the family-member rows kept per employee in SJ_TABLA_LEGAJOS_FAMILIARES,
' keyed by REGISTRO_CUIT and LEGAJO. CREATE builds the table and its index inside a caller's
' transaction, and SQL gives a shared read query. INSERT, UPDATE and DELETE each open their own
' connection from CADENA_CONEXION_SQLSERVER. After its write, each of those three recounts the
' employee's family rows flagged ADHERENTE_OS and ADHERENTE_SF and stores the totals on the
' matching SJ_TABLA_LEGAJOS row, so those counters track this table. REGISTRO_CUIT and USUARIO are
' not parameters but values in scope from outside the class, read at every call.
Imports System.Data.SqlClient
Imports GalteMex.mSJ_TIPOS
Imports GalteMex.Module1

''' <summary>
''' Shared members only and no instance state, so every call stands alone and the REGISTRO_CUIT
''' current at call time decides which company's rows are read or written.
''' </summary>
Public Class oSJ_TABLA_LEGAJOS_FAMILIARES

    ''' <summary>
    ''' Base SELECT of family rows with lookup and employee columns attached. It ends after the last
    ''' join with no WHERE or ORDER BY. The LEFT JOINs keep a family row even when its constancia
    ''' type or its employee has no match; DESCRIPCION_CONSTANCIA, LEGAJO_EMPLEADO and
    ''' NOMBRE_EMPLEADO then come back NULL.
    ''' </summary>
    Public Shared ReadOnly Property SQL As String
        Get
            ' The employee columns are aliased because SJ_TABLA_LEGAJOS_FAMILIARES.* already
            ' yields LEGAJO and NOMBRE. The employee join uses both REGISTRO_CUIT and LEGAJO, so a
            ' LEGAJO belonging to another REGISTRO_CUIT is never matched.
            Return "SELECT SJ_TABLA_LEGAJOS_FAMILIARES.*, SJ_TIPOS_CONSTANCIA_ESCOLAR.DESCRIPCION AS DESCRIPCION_CONSTANCIA" &
                ", SJ_TABLA_LEGAJOS.LEGAJO AS LEGAJO_EMPLEADO" &
                ", SJ_TABLA_LEGAJOS.NOMBRE AS NOMBRE_EMPLEADO" &
                " " &
                "FROM SJ_TABLA_LEGAJOS_FAMILIARES" &
                " " &
                "LEFT JOIN SJ_TIPOS_PARENTESCO ON SJ_TIPOS_PARENTESCO.TIPO = SJ_TABLA_LEGAJOS_FAMILIARES.TIPO_PARENTESCO" &
                " " &
                "LEFT JOIN SJ_TIPOS_CONSTANCIA_ESCOLAR ON SJ_TIPOS_CONSTANCIA_ESCOLAR.TIPO = SJ_TABLA_LEGAJOS_FAMILIARES.TIPO_CONSTANCIA_ESCOLAR" &
                " " &
                "LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_FAMILIARES.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_FAMILIARES.LEGAJO"
        End Get
    End Property

    ''' <summary>
    ''' Creates the table and then its index on the caller's transaction and connection, so the
    ''' caller commits or rolls back both together. The connection must already be open.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)

        Dim sql As String

        ' No primary key is declared, so two rows with the same employee and NUMERO_DOCUMENTO can
        ' coexist. UPDATE and DELETE then act on every matching row. NUMERO_DOCUMENTO is text of
        ' at most 8 characters and serves as the member's match key.
        sql = "CREATE TABLE SJ_TABLA_LEGAJOS_FAMILIARES" &
            " " &
            "(" &
                "REGISTRO_CUIT INTEGER, " &
                "LEGAJO BIGINT, " &
                "NOMBRE NVARCHAR(40), " &
                "APELLIDO_CASADO NVARCHAR(40), " &
                "TIPO_DOCUMENTO TINYINT, " &
                "NUMERO_DOCUMENTO NVARCHAR(8), " &
                "FECHA_NACIMIENTO DATETIME, " &
                "TIPO_SEXO TINYINT, " &
                "NACIONALIDAD NVARCHAR(40), " &
                "TIPO_PARENTESCO TINYINT, " &
                "TIPO_NIVEL_ESCOLAR TINYINT, " &
                "ANIO_LECTIVO SMALLINT, " &
                "TIPO_CONSTANCIA_ESCOLAR SMALLINT, " &
                "TIPO_SALUD TINYINT, " &
                "ADHERENTE_OS BIT, " &
                "ADHERENTE_SF BIT, " &
                "GRUPO_FAMILIAR TINYINT, " &
                "ACTIVO BIT, " &
                "F_ALTA DATETIME, " &
                "F_MODI DATETIME, " &
                "USUARIO NVARCHAR(40)" &
            ")"

        ' The table statement must run first, because the index statement below refers to the
        ' table.
        Using cmd As New SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' The index covers (REGISTRO_CUIT, LEGAJO), the pair every per-employee count and every
        ' UPDATE and DELETE filter starts with.
        Using cmd As New SqlCommand("CREATE INDEX IX_SJ_TABLA_LEGAJOS_FAMILIARES_LEGAJO ON SJ_TABLA_LEGAJOS_FAMILIARES (REGISTRO_CUIT, LEGAJO)", trs.Connection, trs)
            cmd.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' Adds one family member under the given employee, then refreshes that employee's two adherent
    ''' counters. No transaction is used, so each statement commits as it runs, and a failure in a
    ''' later recount leaves the inserted row in place.
    ''' </summary>
    Public Shared Sub INSERT(ByVal legajo As Long, ByVal nombre As String, ByVal apellido_casado As String,
                             ByVal tipo_documento As SJ_TiposDocumentoENUN, ByVal numero_documento As String,
                             ByVal fecha_nacimiento As Date, tipo_sexo As SJ_TiposSexoENUN, ByVal nacionalidad As String,
                             ByVal tipo_parentesco As TiposSJParentescoENUM, ByVal tipo_nivel_escolar As TiposSJNivelEscolarENUM,
                             ByVal anio_lectivo As Short, ByVal tipo_constancia_escolar As SJ_TiposConstanciaEscolar,
                             ByVal tipo_salud As SJ_TiposSaludENUM, ByVal adherente_os As Boolean, ByVal adherente_sf As Boolean,
                             ByVal grupo_familiar As Short, ByVal activo As Boolean)
        ' Totals recomputed from the table below, one per flag, later written to ADHERENTES_OS and
        ' ADHERENTES_SF.
        Dim adherentes_os As Integer
        Dim adherentes_sf As Integer

        ' One connection serves the insert and all four recount statements, and the Using closes
        ' it on exit or on an exception.
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd As New SqlCommand("INSERT INTO SJ_TABLA_LEGAJOS_FAMILIARES" &
                                        " " &
                                        "(" &
                                            "REGISTRO_CUIT, " &
                                            "LEGAJO, " &
                                            "NOMBRE, " &
                                            "APELLIDO_CASADO, " &
                                            "TIPO_DOCUMENTO, " &
                                            "NUMERO_DOCUMENTO, " &
                                            "FECHA_NACIMIENTO, " &
                                            "TIPO_SEXO, " &
                                            "NACIONALIDAD, " &
                                            "TIPO_PARENTESCO, " &
                                            "TIPO_NIVEL_ESCOLAR, " &
                                            "ANIO_LECTIVO, " &
                                            "TIPO_CONSTANCIA_ESCOLAR, " &
                                            "TIPO_SALUD, " &
                                            "ADHERENTE_OS, " &
                                            "ADHERENTE_SF, " &
                                            "GRUPO_FAMILIAR, " &
                                            "ACTIVO, " &
                                            "F_ALTA, " &
                                            "USUARIO" &
                                        ")" &
                                        " " &
                                        "VALUES" &
                                        " " &
                                        "(" &
                                            "@REGISTRO_CUIT, " &
                                            "@LEGAJO, " &
                                            "@NOMBRE, " &
                                            "@APELLIDO_CASADO, " &
                                            "@TIPO_DOCUMENTO, " &
                                            "@NUMERO_DOCUMENTO, " &
                                            "@FECHA_NACIMIENTO, " &
                                            "@TIPO_SEXO, " &
                                            "@NACIONALIDAD, " &
                                            "@TIPO_PARENTESCO, " &
                                            "@TIPO_NIVEL_ESCOLAR, " &
                                            "@ANIO_LECTIVO, " &
                                            "@TIPO_CONSTANCIA_ESCOLAR, " &
                                            "@TIPO_SALUD, " &
                                            "@ADHERENTE_OS, " &
                                            "@ADHERENTE_SF, " &
                                            "@GRUPO_FAMILIAR, " &
                                            "@ACTIVO, " &
                                            "@F_ALTA, " &
                                            "@USUARIO" &
                                        ")" &
                                        "", cnn)

                ' REGISTRO_CUIT is not an argument, so the row is filed under whichever company
                ' scope is current when INSERT is called.
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@NOMBRE", nombre)
                cmd.Parameters.AddWithValue("@apellido_casado", apellido_casado)
                cmd.Parameters.AddWithValue("@tipo_documento", tipo_documento)
                cmd.Parameters.AddWithValue("@numero_documento", numero_documento)

                ' A Date left at its default value (Nothing, 1/1/0001 00:00) means no birth date
                ' and is stored as NULL. Any other date is written as given.
                If fecha_nacimiento <> Nothing Then
                    cmd.Parameters.AddWithValue("@FECHA_NACIMIENTO", fecha_nacimiento)
                Else
                    cmd.Parameters.AddWithValue("@FECHA_NACIMIENTO", DBNull.Value)
                End If

                cmd.Parameters.AddWithValue("@TIPO_SEXO", tipo_sexo)
                cmd.Parameters.AddWithValue("@NACIONALIDAD", nacionalidad)
                cmd.Parameters.AddWithValue("@TIPO_PARENTESCO", tipo_parentesco)
                cmd.Parameters.AddWithValue("@TIPO_NIVEL_ESCOLAR", tipo_nivel_escolar)
                ' Parameters are bound by name, so these AddWithValue calls need not follow the
                ' column order of the INSERT text.
                cmd.Parameters.AddWithValue("@tipo_constancia_escolar", tipo_constancia_escolar)

                ' Short.MinValue is the marker for "no school year". That value becomes NULL,
                ' while a real year such as 2024 is stored unchanged.
                If anio_lectivo <> Short.MinValue Then
                    cmd.Parameters.AddWithValue("@anio_lectivo", anio_lectivo)
                Else
                    cmd.Parameters.AddWithValue("@anio_lectivo", DBNull.Value)
                End If

                cmd.Parameters.AddWithValue("@TIPO_SALUD", tipo_salud)
                cmd.Parameters.AddWithValue("@adherente_os", adherente_os)
                cmd.Parameters.AddWithValue("@adherente_sf", adherente_sf)
                cmd.Parameters.AddWithValue("@GRUPO_FAMILIAR", grupo_familiar)
                cmd.Parameters.AddWithValue("@ACTIVO", activo)
                ' F_ALTA takes the client machine's current local time. F_MODI is not in the
                ' column list, so it stays NULL until UPDATE sets it.
                cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                ' The insert must complete before the counts below, otherwise the new member's
                ' flags would be missing from the totals.
                cmd.ExecuteNonQuery()

            End Using

            ' The total is recounted rather than adjusted, so it is right whatever value the
            ' employee row held before. Example: family rows with ADHERENTE_OS values 1, 0 and 1
            ' give a count of 2.
            adherentes_os = 0
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ADHERENTE_OS = 1", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                ' COUNT(*) always returns one non-NULL value, 0 when nothing matches, so the CInt
                ' conversion always has a number to convert.
                adherentes_os = CInt(cmd.ExecuteScalar())
            End Using

            ' Writes the total onto the employee row. If no SJ_TABLA_LEGAJOS row has this
            ' REGISTRO_CUIT and LEGAJO, nothing changes and no error is raised.
            Using cmd As New SqlCommand("UPDATE SJ_TABLA_LEGAJOS SET ADHERENTES_OS = @ADHERENTES_OS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ADHERENTES_OS", adherentes_os)
                cmd.ExecuteNonQuery()
            End Using

            ' Same recount-and-write for ADHERENTE_SF into ADHERENTES_SF. Its separate query keeps
            ' each counter tied only to its own flag.
            adherentes_sf = 0
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ADHERENTE_SF = 1", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                adherentes_sf = CInt(cmd.ExecuteScalar())
            End Using

            Using cmd As New SqlCommand("UPDATE SJ_TABLA_LEGAJOS SET ADHERENTES_SF = @ADHERENTES_SF WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ADHERENTES_SF", adherentes_sf)
                cmd.ExecuteNonQuery()
            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Rewrites every data column of the family rows that match REGISTRO_CUIT, LEGAJO and
    ''' NUMERO_DOCUMENTO, then recounts both adherent totals. NUMERO_DOCUMENTO appears only in the
    ''' WHERE clause, so this method cannot change a member's document number. When nothing matches,
    ''' no row changes but the counters are still recounted.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal legajo As Long, ByVal nombre As String, ByVal apellido_casado As String, ByVal tipo_documento As SJ_TiposDocumentoENUN, ByVal numero_documento As String,
                             ByVal fecha_nacimiento As Date, tipo_sexo As SJ_TiposSexoENUN, ByVal nacionalidad As String,
                             tipo_parentesco As TiposSJParentescoENUM, tipo_nivel_escolar As TiposSJNivelEscolarENUM,
                             ByVal anio_lectivo As Short, tipo_constancia_escolar As Byte, tipo_salud As SJ_TiposSaludENUM,
                             ByVal adherente_os As Boolean, ByVal adherente_sf As Boolean, ByVal grupo_familiar As Short, ByVal activo As Boolean)

        Dim adherentes_os As Integer
        Dim adherentes_sf As Integer

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            ' F_ALTA is left out of the SET list, so the creation stamp survives edits, while
            ' F_MODI and USUARIO are overwritten on every call.
            Using cmd As New SqlCommand("UPDATE SJ_TABLA_LEGAJOS_FAMILIARES" &
                                        " " &
                                        "SET NOMBRE = @NOMBRE, " &
                                        "APELLIDO_CASADO = @APELLIDO_CASADO, " &
                                        "TIPO_DOCUMENTO = @TIPO_DOCUMENTO, " &
                                        "FECHA_NACIMIENTO = @FECHA_NACIMIENTO, " &
                                        "TIPO_SEXO = @TIPO_SEXO, " &
                                        "NACIONALIDAD = @NACIONALIDAD, " &
                                        "TIPO_PARENTESCO = @TIPO_PARENTESCO, " &
                                        "TIPO_NIVEL_ESCOLAR = @TIPO_NIVEL_ESCOLAR, " &
                                        "ANIO_LECTIVO = @ANIO_LECTIVO, " &
                                        "TIPO_CONSTANCIA_ESCOLAR = @TIPO_CONSTANCIA_ESCOLAR, " &
                                        "TIPO_SALUD = @TIPO_SALUD, " &
                                        "ADHERENTE_OS = @ADHERENTE_OS, " &
                                        "ADHERENTE_SF = @ADHERENTE_SF, " &
                                        "GRUPO_FAMILIAR = @GRUPO_FAMILIAR, " &
                                        "ACTIVO = @ACTIVO, " &
                                        "F_MODI = @F_MODI, " &
                                        "USUARIO = @USUARIO" &
                                        " " &
                                        "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", cnn)

                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@nombre", nombre)
                ' This value only selects the row; it is never written.
                cmd.Parameters.AddWithValue("@numero_documento", numero_documento)
                cmd.Parameters.AddWithValue("@apellido_casado", apellido_casado)
                cmd.Parameters.AddWithValue("@tipo_documento", tipo_documento)

                ' Same NULL rules as INSERT: a default Date and a Short.MinValue year are both
                ' stored as NULL.
                If fecha_nacimiento <> Nothing Then
                    cmd.Parameters.AddWithValue("@FECHA_NACIMIENTO", fecha_nacimiento)
                Else
                    cmd.Parameters.AddWithValue("@FECHA_NACIMIENTO", DBNull.Value)
                End If

                cmd.Parameters.AddWithValue("@TIPO_SEXO", tipo_sexo)
                cmd.Parameters.AddWithValue("@nacionalidad", nacionalidad)
                cmd.Parameters.AddWithValue("@TIPO_PARENTESCO", tipo_parentesco)
                cmd.Parameters.AddWithValue("@TIPO_NIVEL_ESCOLAR", tipo_nivel_escolar)
                cmd.Parameters.AddWithValue("@tipo_constancia_escolar", tipo_constancia_escolar)

                If anio_lectivo <> Short.MinValue Then
                    cmd.Parameters.AddWithValue("@ANIO_LECTIVO", anio_lectivo)
                Else
                    cmd.Parameters.AddWithValue("@ANIO_LECTIVO", DBNull.Value)
                End If

                cmd.Parameters.AddWithValue("@TIPO_SALUD", tipo_salud)
                cmd.Parameters.AddWithValue("@adherente_os", adherente_os)
                cmd.Parameters.AddWithValue("@adherente_sf", adherente_sf)
                cmd.Parameters.AddWithValue("@grupo_familiar", grupo_familiar)
                cmd.Parameters.AddWithValue("@activo", activo)
                cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                ' The update must finish before the recount, so a flag changed from 1 to 0 drops
                ' out of the total. Example: clearing the only OS adherent gives ADHERENTES_OS =
                ' 0.
                cmd.ExecuteNonQuery()

            End Using

            ' The count spans all of the employee's family rows, not just the edited one.
            adherentes_os = 0
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ADHERENTE_OS = 1", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                adherentes_os = CInt(cmd.ExecuteScalar())
            End Using

            Using cmd As New SqlCommand("UPDATE SJ_TABLA_LEGAJOS SET ADHERENTES_OS = @ADHERENTES_OS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ADHERENTES_OS", adherentes_os)
                cmd.ExecuteNonQuery()
            End Using


            adherentes_sf = 0
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ADHERENTE_SF = 1", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                adherentes_sf = CInt(cmd.ExecuteScalar())
            End Using

            Using cmd As New SqlCommand("UPDATE SJ_TABLA_LEGAJOS SET ADHERENTES_SF = @ADHERENTES_SF WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ADHERENTES_SF", adherentes_sf)
                cmd.ExecuteNonQuery()
            End Using


        End Using

    End Sub

    ''' <summary>
    ''' Removes the employee's family rows with that document number, every one if duplicates exist,
    ''' then recounts both totals so a deleted adherent no longer counts. A number with no matching
    ''' row removes nothing, but the counters are still rewritten from the current rows.
    ''' </summary>
    Public Shared Sub DELETE(ByVal legajo As Long, ByVal numero_documento As String)

        Dim adherentes_os As Integer
        Dim adherentes_sf As Integer

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_FAMILIARES" &
                                        " " &
                                        "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
                cmd.ExecuteNonQuery()

            End Using

            ' Example: deleting one of two OS adherents leaves one flagged row, so ADHERENTES_OS
            ' becomes 1.
            adherentes_os = 0
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ADHERENTE_OS = 1", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                adherentes_os = CInt(cmd.ExecuteScalar())
            End Using

            Using cmd As New SqlCommand("UPDATE SJ_TABLA_LEGAJOS SET ADHERENTES_OS = @ADHERENTES_OS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ADHERENTES_OS", adherentes_os)
                cmd.ExecuteNonQuery()
            End Using

            adherentes_sf = 0
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ADHERENTE_SF = 1", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                adherentes_sf = CInt(cmd.ExecuteScalar())
            End Using

            Using cmd As New SqlCommand("UPDATE SJ_TABLA_LEGAJOS SET ADHERENTES_SF = @ADHERENTES_SF WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ADHERENTES_SF", adherentes_sf)
                cmd.ExecuteNonQuery()
            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Tells whether any family row under the current REGISTRO_CUIT carries this document number,
    ''' for any employee rather than one LEGAJO. The Integer is turned into its plain decimal text
    ''' to compare with the NVARCHAR column. So 1234567 matches a stored "1234567" but not
    ''' "01234567".
    ''' </summary>
    Public Shared Function EXISTE(ByVal numero_documento As Integer) As Boolean
        Dim nRet As Boolean

        nRet = False

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento.ToString())
                ' COUNT(*) is never NULL: 0 gives False and any positive count gives True.
                nRet = CShort(cmd.ExecuteScalar) > 0
            End Using

        End Using

        EXISTE = nRet

    End Function

End Class
