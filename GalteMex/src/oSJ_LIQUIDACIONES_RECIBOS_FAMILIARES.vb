' Stores the family members attached to the receipts of each liquidation, keyed loosely by
' REGISTRO_CUIT, year, month, liquidation and LEGAJO. CREATE builds a table that has no primary
' key, only a non-unique index on those columns, so repeated INSERT calls with the same data add
' duplicate rows instead of failing. INSERT runs only on the caller's transaction. It converts
' Nothing strings and an unset birth date to SQL NULL, and it passes the enum arguments straight
' to the provider, which infers each parameter's type from the enum's underlying integer type.
Imports System.Data.SqlClient

Public Class oSJ_LIQUIDACIONES_RECIBOS_FAMILIARES

    ''' <summary>
    ''' Unlike the other liquidation tables, LEGAJO here is nullable and there is no key, so any
    ''' number of rows may share the same liquidation and LEGAJO.
    ''' </summary>
    Public Shared Sub CREATE(trs As SqlTransaction)
        Dim sql As String = "CREATE TABLE SJ_LIQUIDACIONES_RECIBOS_FAMILIARES " &
                                "(REGISTRO_CUIT INT NOT NULL, " &
                                "ANIO SMALLINT NOT NULL, " &
                                "MES SMALLINT NOT NULL, " &
                                "LIQUIDACION SMALLINT NOT NULL, " &
                                "LEGAJO BIGINT NULL, " &
                                "NOMBRE NVARCHAR(40), " &
                                "APELLIDO_CASADO NVARCHAR(40), " &
                                "TIPO_DOCUMENTO TINYINT, " &
                                "NUMERO_DOCUMENTO NVARCHAR(8), " &
                                "FECHA_NACIMIENTO DATETIME, " &
                                "TIPO_SEXO TINYINT, " &
                                "NACIONALIDAD NVARCHAR(40), " &
                                "TIPO_PARENTESCO TINYINT, " &
                                "OCUPACION NVARCHAR(40), " &
                                "TIPO_NIVEL_ESCOLAR TINYINT, " &
                                "ANIO_LECTIVO NVARCHAR(4), " &
                                "TIPO_SALUD NVARCHAR(30), " &
                                "ADHERENTE_OS BIT, " &
                                "ADHERENTE_SF BIT, " &
                                "TIPO_CONSTANCIA_ESCOLAR SMALLINT)"

        Using cmd As New SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' The index is built inside the same transaction as the table, so if that transaction
        ' rolls back, both the table and the index are gone.
        Using cmd2 As New SqlCommand("CREATE INDEX IX_SJ_LIQUIDACIONES_RECIBOS_FAMILIARES " &
                                    "ON SJ_LIQUIDACIONES_RECIBOS_FAMILIARES (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO)", trs.Connection, trs)
            cmd2.ExecuteNonQuery()
        End Using
    End Sub


    ''' <summary>
    ''' Writes exactly one row per call and does no existence check. To replace the family data of a
    ''' LEGAJO, callers have to remove the existing rows themselves.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction, anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64,
                            nombre As String, apellido_casado As String, tipo_documento As String, numero_documento As Int64,
                            fecha_nacimiento As Date, tipo_sexo As mSJ_TIPOS.SJ_TiposSexoENUN, nacionalidad As String, tipo_parentesco As mSJ_TIPOS.TiposSJParentescoENUM,
                            tipo_nivel_escolar As mSJ_TIPOS.TiposSJNivelEscolarENUM, anio_lectivo As String, tipo_constancia_escolar As Int16, tipo_salud As mSJ_TIPOS.SJ_TiposSaludENUM,
                            adherente_os As Boolean, adherente_sf As Boolean)


        Dim sql As String = "INSERT INTO SJ_LIQUIDACIONES_RECIBOS_FAMILIARES (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, " &
                                "NOMBRE, APELLIDO_CASADO, TIPO_DOCUMENTO, NUMERO_DOCUMENTO, FECHA_NACIMIENTO, TIPO_SEXO, NACIONALIDAD, TIPO_PARENTESCO, TIPO_NIVEL_ESCOLAR, " &
                                "ANIO_LECTIVO, TIPO_CONSTANCIA_ESCOLAR, TIPO_SALUD, ADHERENTE_OS, ADHERENTE_SF) " &
                                "VALUES (@REGISTRO_CUIT, @ANIO, @MES, @LIQUIDACION, @LEGAJO, @NOMBRE, @APELLIDO_CASADO, @TIPO_DOCUMENTO, @NUMERO_DOCUMENTO, " &
                                "@FECHA_NACIMIENTO, @TIPO_SEXO, @NACIONALIDAD, @TIPO_PARENTESCO, @TIPO_NIVEL_ESCOLAR, @ANIO_LECTIVO, @TIPO_CONSTANCIA_ESCOLAR, " &
                                "@TIPO_SALUD, @ADHERENTE_OS, @ADHERENTE_SF)"

        Using cmd As New SqlCommand(sql, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            ' AddWithValue cannot carry a Nothing reference as a SQL NULL, so each optional string
            ' falls back to DBNull.Value. CObj gives both branches of If the type Object.
            cmd.Parameters.AddWithValue("@NOMBRE", If(nombre, CObj(DBNull.Value)))
            cmd.Parameters.AddWithValue("@APELLIDO_CASADO", If(apellido_casado, CObj(DBNull.Value)))
            cmd.Parameters.AddWithValue("@TIPO_DOCUMENTO", If(tipo_documento, CObj(DBNull.Value)))
            cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
            ' A Date set to Nothing equals 1/1/0001, which lies below the DATETIME range (starting
            ' in 1753). Such a date is stored as NULL rather than sent to the server.
            If fecha_nacimiento <> Nothing Then
                cmd.Parameters.AddWithValue("@FECHA_NACIMIENTO", fecha_nacimiento)
            Else
                cmd.Parameters.AddWithValue("@FECHA_NACIMIENTO", DBNull.Value)
            End If
            ' The enum values are passed unconverted, and the provider stores their underlying
            ' numeric value in the TINYINT or NVARCHAR column.
            cmd.Parameters.AddWithValue("@TIPO_SEXO", tipo_sexo)
            cmd.Parameters.AddWithValue("@NACIONALIDAD", If(nacionalidad, CObj(DBNull.Value)))
            cmd.Parameters.AddWithValue("@TIPO_PARENTESCO", tipo_parentesco)
            cmd.Parameters.AddWithValue("@TIPO_NIVEL_ESCOLAR", tipo_nivel_escolar)
            cmd.Parameters.AddWithValue("@ANIO_LECTIVO", If(anio_lectivo, CObj(DBNull.Value)))
            cmd.Parameters.AddWithValue("@TIPO_CONSTANCIA_ESCOLAR", tipo_constancia_escolar)
            cmd.Parameters.AddWithValue("@TIPO_SALUD", tipo_salud)
            cmd.Parameters.AddWithValue("@ADHERENTE_OS", adherente_os)
            cmd.Parameters.AddWithValue("@ADHERENTE_SF", adherente_sf)
            cmd.ExecuteNonQuery()
        End Using


    End Sub

End Class
