' Applies numbered database schema steps, one class per step, and each class runs entirely on the
' SqlTransaction its caller passes to Actualizar. In most classes, Actualizar calls one or more
' private per-table methods. Each of those reads the table's stored version through
' GalteMex.oCP_TABLAS.SELECT_VERSION and runs its SQL only when that version is below the class's
' numero_version. It then writes the new version back, so running the step again skips work
' already recorded. Actualizar records the overall version through
' GalteMex.oVERSION.UPDATE_VERSION only after every table method has returned, so an exception in
' a table step stops the overall version from advancing.
Imports System.Data.SqlClient

''' <summary>
''' Every class below repeats this shape: Private Shared numero_version and fecha_version belong to
''' each class separately, so methods with the same name in different classes read their own class's
''' values.
''' </summary>
Public Class oVERSION88

#Region "DECLARACIONES"

    ''' <summary>
    ''' The threshold compared with each table's stored version and the value written back
    ''' afterwards. A table recorded at 87 passes the check (87 &lt; 88) and is upgraded. A table at
    ''' 88 or above is skipped.
    ''' </summary>
    Private Shared numero_version As Integer = 88
    ''' <summary>
    ''' Passed with numero_version to every registry write, so the stored version and date stay
    ''' paired.
    ''' </summary>
    Private Shared fecha_version As DateTime = #11/9/2021#
    Private Shared comentarios As String = "Formato libro de sueldos Horzontal."

#End Region

    ''' <summary>
    ''' The two table steps run before UPDATE_VERSION. If either one throws, the overall version is
    ''' never written.
    ''' </summary>
    Public Shared Sub Actualizar(ByVal trs As SqlTransaction)

        TABLA_CUITS(trs)

        SJ_TIPOS_FORMATO_LIBRO_SUELDOS(trs)


        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)

    End Sub

    Public Shared Sub TABLA_CUITS(ByVal trs As SqlTransaction)

        ' Gates on the TABLA_CUITS entry. Both statements below are skipped once that entry is at
        ' 88 or later.
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "TABLA_CUITS") < numero_version Then

            Dim sSQL As String

            ' The new TINYINT column is nullable and has no default, so SQL Server fills existing
            ' rows with NULL. The UPDATE below replaces that NULL. It runs as a separate command
            ' so it is compiled after the column exists.
            sSQL = "ALTER TABLE TABLA_CUITS ADD SJ_TIPO_FORMATO_LIBRO_SUELDOS TINYINT"

            Using cmd As New SqlCommand(sSQL, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            ' There is no WHERE clause, so every existing row gets format 1, including rows whose
            ' new column was just set to NULL.
            sSQL = "UPDATE TABLA_CUITS SET SJ_TIPO_FORMATO_LIBRO_SUELDOS = 1"

            Using cmd As New SqlCommand(sSQL, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using


            ' Changes the stored entry for TABLA_CUITS to 88. This happens only after both
            ' statements have succeeded inside the transaction.
            GalteMex.oCP_TABLAS.UPDATE(trs, "TABLA_CUITS", numero_version, fecha_version)

        End If

    End Sub

    ''' <summary>
    ''' Table creation and registration go through GalteMex calls. No SQL text is built here.
    ''' </summary>
    Public Shared Sub SJ_TIPOS_FORMATO_LIBRO_SUELDOS(ByVal trs As SqlTransaction)

        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_TIPOS_FORMATO_LIBRO_SUELDOS") < numero_version Then

            ' CREATE runs before the registry write, so the table exists before its entry is
            ' added.
            GalteMex.oSJ_TIPOS_FORMATO_LIBRO_SUELDOS.CREATE(trs)

            ' Uses INSERT rather than UPDATE because this step introduces the table that the entry
            ' describes.
            GalteMex.oCP_TABLAS.INSERT(trs, "SJ_TIPOS_FORMATO_LIBRO_SUELDOS", numero_version, fecha_version)

        End If

    End Sub

End Class

Public Class oVERSION1314

#Region "DECLARACIONES"

    Private Shared numero_version As Integer = 1314
    Private Shared fecha_version As DateTime = #9/11/2025#
    Private Shared comentarios As String = "Actualiza y corrige signo en notas de credito."

#End Region

    ''' <summary>
    ''' Runs one table step, then records version 1314 overall.
    ''' </summary>
    Public Shared Sub Actualizar(ByVal trs As SqlTransaction)

        LI_TABLA_PERSONAS(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)

    End Sub

    Private Shared Sub LI_TABLA_PERSONAS(ByVal trs As SqlTransaction)

        ' Both the check and the write at the end of this method use the LI_TIPOS_COMPROBANTE
        ' registry key, so a second run finds 1314 and skips the sign change.
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "LI_TIPOS_COMPROBANTE") < numero_version Then

            ' The entry and the sign value are handed to oLI_TIPOS_COMPROBANTE.UPDATE_SIGNO. The
            ' registry is updated only if this call returns without throwing.
            GalteMex.oLI_TIPOS_COMPROBANTE.UPDATE_SIGNO(94, -1)

            GalteMex.oCP_TABLAS.UPDATE(trs, "LI_TIPOS_COMPROBANTE", numero_version, fecha_version)

        End If

    End Sub

End Class

Public Class oVERSION1313

#Region "DECLARACIONES"

    Private Shared numero_version As Integer = 1313
    Private Shared fecha_version As DateTime = #9/7/2025#
    Private Shared comentarios As String = "Nuevo campo codigo concepto de compra en Personas."

#End Region

    ''' <summary>
    ''' Runs one table step, then records version 1313 overall.
    ''' </summary>
    Public Shared Sub Actualizar(ByVal trs As SqlTransaction)

        LI_TABLA_PERSONAS(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)

    End Sub

    Private Shared Sub LI_TABLA_PERSONAS(ByVal trs As SqlTransaction)

        ' The gate reads the TABLA_PERSONAS registry key, and the same key is written at the end
        ' of this method. That key decides whether the ALTER on LI_TABLA_PERSONAS runs again.
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "TABLA_PERSONAS") < numero_version Then

            Dim sSQL As String

            ' Adds a nullable NVARCHAR(12) column with no default and no backfill, so existing
            ' rows hold NULL.
            sSQL = "ALTER TABLE LI_TABLA_PERSONAS ADD CODIGO_CONCEPTO_COMPRA NVARCHAR(12)"

            Using cmd As New SqlCommand(sSQL, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using


            GalteMex.oCP_TABLAS.UPDATE(trs, "TABLA_PERSONAS", numero_version, fecha_version)

        End If

    End Sub

End Class

Public Class oVERSION1312

#Region "DECLARACIONES"

    Private Shared numero_version As Integer = 1312
    Private Shared fecha_version As DateTime = #2/22/2025#
    Private Shared comentarios As String = "ACTUALIZACIÓN CRITICA: Corrige posición de FECHA COMP. (fecha computable) para comp. de compras en modificaciones."

#End Region

    Public Shared Sub Actualizar(ByVal trs As SqlTransaction)

        ' Runs one table step, then records version 1312 overall.
        TABLA_USUARIOS(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)

    End Sub

    Private Shared Sub TABLA_USUARIOS(ByVal trs As SqlTransaction)

        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "TABLA_USUARIOS") < numero_version Then

            Dim sSQL As String

            ' Adds a nullable SMALLINT column. Existing rows read NULL until something writes a
            ' value.
            sSQL = "ALTER TABLE TABLA_USUARIOS ADD EJERCICIO SMALLINT"

            Using cmd As New SqlCommand(sSQL, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            GalteMex.oCP_TABLAS.UPDATE(trs, "TABLA_USUARIOS", numero_version, fecha_version)

        End If

    End Sub

End Class

Public Class oVERSION1311

#Region "DECLARACIONES"

    Private Shared numero_version As Integer = 1311
    Private Shared fecha_version As DateTime = #11/26/2024#
    Private Shared comentarios As String = "ACTUALIZACIÓN CRITICA: Corrige posición de FECHA COMP. (fecha computable) para comp. de compras en modificaciones."

#End Region

    Public Shared Sub Actualizar(ByVal trs As SqlTransaction)

        ' Runs one table step, then records version 1311 overall.
        TABLA_ABONADOS(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)

    End Sub

    Private Shared Sub TABLA_ABONADOS(ByVal trs As SqlTransaction)

        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "TABLA_ABONADOS") < numero_version Then

            Dim sSQL As String

            ' The two columns are added as separate commands. If the second one fails, the first
            ' has already run on the transaction, and the registry entry below is not written.
            sSQL = "ALTER TABLE TABLA_ABONADOS ADD EMAIL NVARCHAR(MAX)"

            Using cmd As New SqlCommand(sSQL, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            ' Nullable NVARCHAR(MAX) like the column above, so existing rows hold NULL in both.
            sSQL = "ALTER TABLE TABLA_ABONADOS ADD PASSWORD NVARCHAR(MAX)"

            Using cmd As New SqlCommand(sSQL, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            GalteMex.oCP_TABLAS.UPDATE(trs, "TABLA_ABONADOS", numero_version, fecha_version)

        End If

    End Sub

End Class

Public Class oVERSION1310

#Region "DECLARACIONES"

    Private Shared numero_version As Integer = 1310
    Private Shared fecha_version As DateTime = #7/6/2024#
    Private Shared comentarios As String = ""

#End Region

    Public Shared Sub Actualizar(ByVal trs As SqlTransaction)

        ' Runs one table step, then records version 1310 overall.
        SJ_TABLA_CONCEPTOS(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)

    End Sub

    Private Shared Sub SJ_TABLA_CONCEPTOS(ByVal trs As SqlTransaction)

        ' Every ALTER in this block makes a column BIT NOT NULL. SQL Server refuses that change if
        ' any existing row holds NULL in the column, and such a failure stops the step before the
        ' registry is updated.
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_TABLA_CONCEPTOS") < numero_version Then

            ' The check comes after the increment, so the body runs for i = 1 through 9. After the
            ' pass with i = 9, i becomes 10 and the loop ends. This covers SICOSS_TIPOREM1 to
            ' SICOSS_TIPOREM9.
            Dim i As Integer = 1

            Do

                ' CStr of an Integer yields digits with no spaces, so i = 3 builds the column name
                ' SICOSS_TIPOREM3.
                Dim sSQL As String = "ALTER TABLE SJ_TABLA_CONCEPTOS ALTER COLUMN" & _
                    " SICOSS_TIPOREM" & CStr(i).Trim & " BIT NOT NULL"

                Using cmd As New SqlCommand(sSQL, trs.Connection, trs)

                    cmd.ExecuteNonQuery()

                End Using

                i += 1

            Loop Until i = 10

            ' Columns outside the loop's numeric range are altered one by one from here on.
            Dim sSQL1 As String = "ALTER TABLE SJ_TABLA_CONCEPTOS ALTER COLUMN" & _
                " SICOSS_TIPOREMT BIT NOT NULL"

            Using cmd As New SqlCommand(sSQL1, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            Dim sSQL2 As String = "ALTER TABLE SJ_TABLA_CONCEPTOS ALTER COLUMN" & _
                " SICOSS_TIPOREM11 BIT NOT NULL"

            Using cmd As New SqlCommand(sSQL2, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            Dim sSQL3 As String = "ALTER TABLE SJ_TABLA_CONCEPTOS ALTER COLUMN" & _
               " SICOSS_HORAS_TRABAJADAS BIT NOT NULL"

            Using cmd As New SqlCommand(sSQL3, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            Dim sSQL4 As String = "ALTER TABLE SJ_TABLA_CONCEPTOS ALTER COLUMN" & _
               " SICOSS_DIAS_TRABAJADOS BIT NOT NULL"

            Using cmd As New SqlCommand(sSQL4, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            ' Written only after all thirteen ALTER commands in this method have succeeded.
            GalteMex.oCP_TABLAS.UPDATE(trs, "SJ_TABLA_CONCEPTOS", numero_version, fecha_version)

        End If

    End Sub
End Class
Public Class oVERSION1309

#Region "DECLARACIONES"

    Private Shared numero_version As Integer = 1309
    Private Shared fecha_version As DateTime = #6/16/2024#
    Private Shared comentarios As String = ""

#End Region

    ''' <summary>
    ''' Runs the SJ_TABLA_LEGAJOS step before the recibos step. Each one is checked and recorded
    ''' under its own registry key.
    ''' </summary>
    Public Shared Sub Actualizar(ByVal trs As SqlTransaction)

        SJ_TABLA_LEGAJOS(trs)
        SJ_LIQUIDACIONES_RECIBOS(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)

    End Sub

    Private Shared Sub SJ_TABLA_LEGAJOS(ByVal trs As SqlTransaction)

        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_TABLA_LEGAJOS") < numero_version Then

            ' Sets the type to SMALLINT without NOT NULL, so the column stays nullable. Existing
            ' values must fit the SMALLINT range of -32768 to 32767, or the conversion fails.
            Dim sSQL1 As String = "ALTER TABLE SJ_TABLA_LEGAJOS ALTER COLUMN" & _
                " TIPO_CONDICION SMALLINT"

            Using cmd As New SqlCommand(sSQL1, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            ' This and the following ALTERs make BIT columns NOT NULL. Each one fails if any row
            ' still holds NULL in that column.
            Dim sSQL2 As String = "ALTER TABLE SJ_TABLA_LEGAJOS ALTER COLUMN" & _
                " SICOSS_TRABAJADOR_CONVENCIONADO BIT NOT NULL"

            Using cmd As New SqlCommand(sSQL2, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            Dim sSQL3 As String = "ALTER TABLE SJ_TABLA_LEGAJOS ALTER COLUMN" & _
                " SICOSS_CORRESPONDE_REDUCCION BIT NOT NULL"

            Using cmd As New SqlCommand(sSQL3, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            Dim sSQL4 As String = "ALTER TABLE SJ_TABLA_LEGAJOS ALTER COLUMN" & _
                " SICOSS_SCVO BIT NOT NULL"

            Using cmd As New SqlCommand(sSQL4, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            Dim sSQL5 As String = "ALTER TABLE SJ_TABLA_LEGAJOS ALTER COLUMN" & _
                " SICOSS_OMITIR_931 BIT NOT NULL"

            Using cmd As New SqlCommand(sSQL5, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            ' Same NOT NULL change as above. The step still writes its registry entry only after
            ' this last ALTER.
            Dim sSQL6 As String = "ALTER TABLE SJ_TABLA_LEGAJOS ALTER COLUMN" & _
                " UOCRA BIT NOT NULL"

            Using cmd As New SqlCommand(sSQL6, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            Dim sSQL7 As String = "ALTER TABLE SJ_TABLA_LEGAJOS ALTER COLUMN" & _
                " UOCRA_ADMIN_PUBLICA BIT NOT NULL"

            Using cmd As New SqlCommand(sSQL7, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            GalteMex.oCP_TABLAS.UPDATE(trs, "SJ_TABLA_LEGAJOS", numero_version, fecha_version)

        End If

    End Sub

    Private Shared Sub SJ_LIQUIDACIONES_RECIBOS(ByVal trs As SqlTransaction)

        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_LIQUIDACIONES_RECIBOS") < numero_version Then

            ' The same TIPO_CONDICION type change as in SJ_TABLA_LEGAJOS, so the column has
            ' matching types in both tables.
            Dim sSQL As String = "ALTER TABLE SJ_LIQUIDACIONES_RECIBOS ALTER COLUMN" & _
                " TIPO_CONDICION SMALLINT"

            Using cmd As New SqlCommand(sSQL, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            GalteMex.oCP_TABLAS.UPDATE(trs, "SJ_LIQUIDACIONES_RECIBOS", numero_version, fecha_version)

        End If

    End Sub

End Class

Public Class oVERSION1308

#Region "DECLARACIONES"

    Private Shared numero_version As Integer = 1308
    Private Shared fecha_version As DateTime = #4/16/2024#
    Private Shared comentarios As String = ""

#End Region

    Public Shared Sub Actualizar(ByVal trs As SqlTransaction)

        ' Runs one table step, then records version 1308 overall.
        SJ_TABLA_TIPOS_LIQUIDACION(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)

    End Sub

    Private Shared Sub SJ_TABLA_TIPOS_LIQUIDACION(ByVal trs As SqlTransaction)

        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_TABLA_TIPOS_LIQUIDACION") < numero_version Then

            ' SQL Server will not drop a primary key that a foreign key references. The foreign
            ' key from SJ_LIQUIDACIONES is therefore removed first, but only if it exists, so the
            ' step works either way.
            If GalteMex.oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_SJ_LIQUIDACIONES_SJ_TABLA_TIPOS_LIQUIDACION") Then
                Dim sSQL As String = "ALTER TABLE SJ_LIQUIDACIONES" & _
                        " DROP CONSTRAINT FK_SJ_LIQUIDACIONES_SJ_TABLA_TIPOS_LIQUIDACION"

                Using cmd As New SqlCommand(sSQL, trs.Connection, trs)

                    cmd.ExecuteNonQuery()

                End Using
            End If

            ' The old key is dropped before DESCRIPCION is altered and made the new key, because
            ' the column being changed could be part of it.
            Dim sSQL1 As String = "ALTER TABLE SJ_TABLA_TIPOS_LIQUIDACION" & _
                " DROP CONSTRAINT PK_SJ_TABLA_TIPOS_LIQUIDACION"

            Using cmd As New SqlCommand(sSQL1, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            ' A primary key column must be NOT NULL, so this ALTER has to come before the ADD
            ' CONSTRAINT below. It fails if any row has a NULL DESCRIPCION.
            Dim sSQL2 As String = "ALTER TABLE SJ_TABLA_TIPOS_LIQUIDACION" & _
                " ALTER COLUMN DESCRIPCION NVARCHAR(50) NOT NULL"

            Using cmd As New SqlCommand(sSQL2, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            ' Requires every DESCRIPCION value to be unique. Two rows with the same description
            ' make this statement fail.
            Dim sSQL3 As String = "ALTER TABLE SJ_TABLA_TIPOS_LIQUIDACION" & _
                " ADD CONSTRAINT PK_SJ_TABLA_TIPOS_LIQUIDACION PRIMARY KEY (DESCRIPCION)"

            Using cmd As New SqlCommand(sSQL3, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            GalteMex.oCP_TABLAS.UPDATE(trs, "SJ_TABLA_TIPOS_LIQUIDACION", numero_version, fecha_version)

        End If

    End Sub

End Class

Public Class oVERSION1307

#Region "DECLARACIONES"

    Private Shared numero_version As Integer = 1307
    Private Shared fecha_version As DateTime = #4/16/2024#
    Private Shared comentarios As String = ""

#End Region

    Public Shared Sub Actualizar(ByVal trs As SqlTransaction)

        ' The table drop runs first, then the key change on SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS.
        SJ_GA_LIQUIDACIONES(trs)
        SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)

    End Sub

    Private Shared Sub SJ_GA_LIQUIDACIONES(ByVal trs As SqlTransaction)

        ' Compares with <> 0 rather than < numero_version, so the drop runs whenever the registry
        ' reports any nonzero version for the table.
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_GA_LIQUIDACIONES") <> 0 Then

            Dim sSQL As String = "DROP TABLE SJ_GA_LIQUIDACIONES"

            Using cmd As New SqlCommand(sSQL, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            ' Removes the registry entry after the table has been dropped, so the entry is never
            ' cleared while the table still exists.
            GalteMex.oCP_TABLAS.DELETE(trs, "SJ_GA_LIQUIDACIONES")

        End If

    End Sub

    Private Shared Sub SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS(ByVal trs As SqlTransaction)

        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS") < numero_version Then

            ' One batch holding four statements. ANIO and MES become NOT NULL before the key is
            ' rebuilt because primary key columns cannot be nullable. The new key on
            ' (REGISTRO_CUIT, ANIO, MES, LEGAJO) fails if two rows share all four values.
            Dim sSQL As String = "ALTER TABLE SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS" & _
                " ALTER COLUMN ANIO SMALLINT NOT NULL" & _
                " ALTER TABLE SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS" & _
                " ALTER COLUMN MES SMALLINT NOT NULL" & _
                " ALTER TABLE SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS" & _
                " DROP CONSTRAINT PK_SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS" & _
                " ALTER TABLE SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS" & _
                " ADD CONSTRAINT PK_SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS" & _
                " PRIMARY KEY (REGISTRO_CUIT, ANIO, MES, LEGAJO)"

            Using cmd As New SqlCommand(sSQL, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            GalteMex.oCP_TABLAS.UPDATE(trs, "SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS", numero_version, fecha_version)

        End If

    End Sub

End Class

Public Class oVERSION1306

#Region "DECLARACIONES"

    Private Shared numero_version As Integer = 1306
    Private Shared fecha_version As DateTime = #4/16/2024#
    Private Shared comentarios As String = ""

#End Region

    Public Shared Sub Actualizar(ByVal trs As SqlTransaction)

        ' Runs one step, then records version 1306 overall.
        LI_VENTAS_FACTURAS_ITEMS(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)

    End Sub

    Private Shared Sub LI_VENTAS_FACTURAS_ITEMS(ByVal trs As SqlTransaction)

        ' The check and the write at the end of this method both use the TABLA_CUIT registry key,
        ' which oVERSION1305 and oVERSION1244 also check against their own numbers.
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "TABLA_CUIT") < numero_version Then

            ' A cursor walks every enabled foreign key on user tables whose name starts with FK_,
            ' and runs ALTER TABLE ... NOCHECK CONSTRAINT on each one. After that, inserts and
            ' updates are no longer checked against those keys, although the keys remain defined.
            ' Each line ends with vbCrLf because the embedded -- comments run to the end of the
            ' line. Without the breaks, the first such comment would swallow the rest of the
            ' script.
            Dim sSQL As String = "DECLARE @sql NVARCHAR(MAX)" & vbCrLf & _
                "         DECLARE @constraintName NVARCHAR(128)" & vbCrLf & _
                "         DECLARE @tableName NVARCHAR(128)" & vbCrLf & _
                "         DECLARE cursorConstraints CURSOR FOR" & vbCrLf & _
                "             SELECT" & vbCrLf & _
                "                 fk.name AS constraint_name," & vbCrLf & _
                "                 OBJECT_NAME(fk.parent_object_id) AS table_name" & vbCrLf & _
                "             FROM sys.foreign_keys fk" & vbCrLf & _
                "             INNER JOIN sys.objects o ON fk.parent_object_id = o.object_id" & vbCrLf & _
                "             WHERE o.type = 'U' -- Tablas de usuario" & vbCrLf & _
                "             AND fk.name LIKE 'FK_%' -- Restricciones de clave foránea" & vbCrLf & _
                "             AND fk.is_disabled = 0 -- Solo restricciones habilitadas" & vbCrLf & _
                "" & vbCrLf & _
                "         OPEN cursorConstraints" & vbCrLf & _
                "" & vbCrLf & _
                "         FETCH NEXT FROM cursorConstraints INTO @constraintName, @tableName" & vbCrLf & _
                "" & vbCrLf & _
                "         WHILE @@FETCH_STATUS = 0" & vbCrLf & _
                "         BEGIN" & vbCrLf & _
                "             SET @sql = 'ALTER TABLE [' + @tableName + '] NOCHECK CONSTRAINT [' + @constraintName + ']'" & vbCrLf & _
                "             EXEC sp_executesql @sql" & vbCrLf & _
                "" & vbCrLf & _
                "             FETCH NEXT FROM cursorConstraints INTO @constraintName, @tableName" & vbCrLf & _
                "         END" & vbCrLf & _
                "         CLOSE cursorConstraints" & vbCrLf & _
                "         DEALLOCATE cursorConstraints"

            ' The whole script goes to the server as a single command. The cursor is closed and
            ' deallocated inside the script itself.
            Using cmd As New SqlCommand(sSQL, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            GalteMex.oCP_TABLAS.UPDATE(trs, "TABLA_CUIT", numero_version, fecha_version)

        End If

    End Sub

End Class

Public Class oVERSION1305

#Region "DECLARACIONES"

    Private Shared numero_version As Integer = 1305
    Private Shared fecha_version As DateTime = #3/27/2024#
    Private Shared comentarios As String = ""

#End Region

    ''' <summary>
    ''' Runs seven table steps in a fixed order, then records version 1305 overall. Each step is
    ''' checked and recorded under its own registry key, so a partly upgraded database only repeats
    ''' the ones still below 1305.
    ''' </summary>
    Public Shared Sub Actualizar(ByVal trs As SqlTransaction)

        TABLA_CUIT(trs)

        TABLA_ABONADOS(trs)

        SEGURIDAD_GRUPOS(trs)
        SEGURIDAD_MODULOS(trs)
        SEGURIDAD_PERMISOS(trs)
        SEGURIDAD_USUARIOS(trs)
        SEGURIDAD_USUARIOS_GRUPOS(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)

    End Sub

    Private Shared Sub TABLA_CUIT(ByVal trs As SqlTransaction)

        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "TABLA_CUIT") < numero_version Then

            ' Relation creation is delegated to oTABLA_CUIT.CREATE_RELATIONS on the same
            ' transaction. The registry write follows only if it returns.
            GalteMex.oTABLA_CUIT.CREATE_RELATIONS(trs)

            GalteMex.oCP_TABLAS.UPDATE(trs, "TABLA_CUIT", numero_version, fecha_version)

        End If

    End Sub

    Private Shared Sub TABLA_ABONADOS(ByVal trs As SqlTransaction)

        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "TABLA_ABONADOS") < numero_version Then

            ' There is no WHERE clause, so every row's REGISTRO becomes 0.
            Dim sSQL As String = "UPDATE TABLA_ABONADOS SET REGISTRO = 0"

            Using cmd As New SqlCommand(sSQL, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            GalteMex.oCP_TABLAS.UPDATE(trs, "TABLA_ABONADOS", numero_version, fecha_version)

        End If

    End Sub

    Private Shared Sub SEGURIDAD_GRUPOS(ByVal trs As SqlTransaction)

        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SEGURIDAD_GRUPOS") < numero_version Then

            ' Every row gets REGISTRO_ABONADO = 0, the same value written to
            ' TABLA_ABONADOS.REGISTRO above. The permission, user and user-group steps below do
            ' the same to their tables.
            Dim sSQL As String = "UPDATE SEGURIDAD_GRUPOS SET REGISTRO_ABONADO = 0"

            Using cmd As New SqlCommand(sSQL, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            GalteMex.oCP_TABLAS.UPDATE(trs, "SEGURIDAD_GRUPOS", numero_version, fecha_version)

        End If

    End Sub

    Private Shared Sub SEGURIDAD_MODULOS(ByVal trs As SqlTransaction)

        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SEGURIDAD_MODULOS") < numero_version Then

            ' No SQL runs for this table. Only its registry entry is raised to 1305.
            GalteMex.oCP_TABLAS.UPDATE(trs, "SEGURIDAD_MODULOS", numero_version, fecha_version)

        End If

    End Sub

    Private Shared Sub SEGURIDAD_PERMISOS(ByVal trs As SqlTransaction)

        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SEGURIDAD_PERMISOS") < numero_version Then

            Dim sSQL As String = "UPDATE SEGURIDAD_PERMISOS SET REGISTRO_ABONADO = 0"

            Using cmd As New SqlCommand(sSQL, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            GalteMex.oCP_TABLAS.UPDATE(trs, "SEGURIDAD_PERMISOS", numero_version, fecha_version)

        End If

    End Sub

    Private Shared Sub SEGURIDAD_USUARIOS(ByVal trs As SqlTransaction)

        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SEGURIDAD_USUARIOS") < numero_version Then

            Dim sSQL As String = "UPDATE SEGURIDAD_USUARIOS SET REGISTRO_ABONADO = 0"

            Using cmd As New SqlCommand(sSQL, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            GalteMex.oCP_TABLAS.UPDATE(trs, "SEGURIDAD_USUARIOS", numero_version, fecha_version)

        End If

    End Sub

    Private Shared Sub SEGURIDAD_USUARIOS_GRUPOS(ByVal trs As SqlTransaction)

        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SEGURIDAD_USUARIOS_GRUPOS") < numero_version Then

            Dim sSQL As String = "UPDATE SEGURIDAD_USUARIOS_GRUPOS SET REGISTRO_ABONADO = 0"

            Using cmd As New SqlCommand(sSQL, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            GalteMex.oCP_TABLAS.UPDATE(trs, "SEGURIDAD_USUARIOS_GRUPOS", numero_version, fecha_version)

        End If

    End Sub

End Class

Public Class oVERSION1246

#Region "DECLARACIONES"

    Private Shared numero_version As Integer = 1246
    Private Shared fecha_version As DateTime = #7/12/2023#
    Private Shared comentarios As String = ""

#End Region

    Public Shared Sub Actualizar(ByVal trs As SqlTransaction)

        ' Runs one table step, then records version 1246 overall.
        LI_PERIODOS(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)

    End Sub

    Private Shared Sub LI_PERIODOS(ByVal trs As SqlTransaction)

        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "LI_PERIODOS") < numero_version Then

            ' Adds the opposite flag of CALCULAR_IVA_COMPUTABLE, the column that oVERSION1245
            ' creates.
            Dim sSQL As String = "ALTER TABLE LI_PERIODOS ADD NO_CALCULAR_IVA_COMPUTABLE BIT"

            Using cmd As New SqlCommand(sSQL, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            ' The two UPDATEs invert the old flag: a row with 1 gets 0, and a row with 0 gets 1. A
            ' row whose old value is NULL matches neither WHERE and keeps NULL in the new column.
            sSQL = "UPDATE LI_PERIODOS SET NO_CALCULAR_IVA_COMPUTABLE = 0 WHERE CALCULAR_IVA_COMPUTABLE = 1"

            Using cmd As New SqlCommand(sSQL, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            sSQL = "UPDATE LI_PERIODOS SET NO_CALCULAR_IVA_COMPUTABLE = 1 WHERE CALCULAR_IVA_COMPUTABLE = 0"

            Using cmd As New SqlCommand(sSQL, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            ' The old column is dropped only after both UPDATEs have read it. Dropping it earlier
            ' would leave nothing to copy from.
            sSQL = "ALTER TABLE LI_PERIODOS DROP COLUMN CALCULAR_IVA_COMPUTABLE"

            Using cmd As New SqlCommand(sSQL, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            GalteMex.oCP_TABLAS.UPDATE(trs, "LI_PERIODOS", numero_version, fecha_version)

        End If

    End Sub

End Class

Public Class oVERSION1245

#Region "DECLARACIONES"

    Private Shared numero_version As Integer = 1245
    Private Shared fecha_version As DateTime = #6/14/2023#
    Private Shared comentarios As String = ""

#End Region

    Public Shared Sub Actualizar(ByVal trs As SqlTransaction)

        ' Runs one table step, then records version 1245 overall.
        LI_PERIODOS(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)

    End Sub

    Private Shared Sub LI_PERIODOS(ByVal trs As SqlTransaction)

        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "LI_PERIODOS") < numero_version Then

            ' Nullable BIT column. The UPDATE below runs as a separate command so it is compiled
            ' after the column exists.
            Dim sSQL As String = "ALTER TABLE LI_PERIODOS ADD CALCULAR_IVA_COMPUTABLE BIT"

            Using cmd As New SqlCommand(sSQL, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            ' There is no WHERE clause, so every existing period starts with the flag set to 1.
            sSQL = "UPDATE LI_PERIODOS SET CALCULAR_IVA_COMPUTABLE = 1"

            Using cmd As New SqlCommand(sSQL, trs.Connection, trs)

                cmd.ExecuteNonQuery()

            End Using

            GalteMex.oCP_TABLAS.UPDATE(trs, "LI_PERIODOS", numero_version, fecha_version)

        End If

    End Sub

End Class

Public Class oVERSION1244

#Region "DECLARACIONES"

    Private Shared numero_version As Integer = 1244
    Private Shared fecha_version As DateTime = #6/1/2023#
    Private Shared comentarios As String = ""

#End Region

    Public Shared Sub Actualizar(ByVal trs As SqlTransaction)

        ' Runs one table step, then records version 1244 overall.
        TABLA_CUIT(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)

    End Sub

    Private Shared Sub TABLA_CUIT(ByVal trs As SqlTransaction)

        ' Calls the same CREATE_RELATIONS as oVERSION1305, but checked against 1244, so a table
        ' already recorded at 1244 or higher skips it here.
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "TABLA_CUIT") < numero_version Then

            GalteMex.oTABLA_CUIT.CREATE_RELATIONS(trs)

            GalteMex.oCP_TABLAS.UPDATE(trs, "TABLA_CUIT", numero_version, fecha_version)

        End If

    End Sub

End Class
