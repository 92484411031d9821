' Creates LI_VENTAS_FACTURAS_ITEMS, attaches its five foreign keys, and copies the item rows of a
' typed DataSetLI_VENTAS_FACTURAS into it. All three methods run on the caller's SqlTransaction.
' CREATE_RELATIONS needs both the table from CREATE and the five referenced tables to exist
' already. It can be rerun, because it drops any of its constraints that already exist before
' adding them again. INSERT writes every row of the dataset's VENTAS_FACTURAS_ITEMS table under
' one REGISTRO.
Imports System.Data.SqlClient

Public Class oLI_VENTAS_FACTURAS_ITEMS

    ''' <summary>
    ''' RENGLON becomes NOT NULL as a primary key column, like REGISTRO_CUIT and REGISTRO, so each
    ''' item needs a line number unique within its REGISTRO. The columns used by the foreign keys
    ''' later (CODIGO, REGISTRO_ACTIVIDAD, TIPO_DEBITO_FISCAL_IVA and TIPO_PORCENTAJE_IVA) stay
    ''' nullable.
    ''' </summary>
    Public Shared Sub CREATE(trs As SqlTransaction)

        Dim cSql As String
        cSql = "CREATE TABLE LI_VENTAS_FACTURAS_ITEMS " _
                    & "(REGISTRO_CUIT INTEGER NOT NULL, " _
                    & "REGISTRO INTEGER NOT NULL, " _
                    & "RENGLON SMALLINT, " _
                    & "CODIGO NVARCHAR(12), " _
                    & "DESCRIPCION NVARCHAR(255), " _
                    & "TIPO_PORCENTAJE_IVA TINYINT, " _
                    & "PORCENTAJE_IVA REAL, " _
                    & "IMPORTE_GRAVADO MONEY, " _
                    & "IMPORTE_EXENTO MONEY, " _
                    & "IMPORTE_NO_GRAVADO MONEY, " _
                    & "IMPORTE_IVA MONEY, " _
                    & "IMPORTE_TOTAL MONEY, " _
                    & "REGISTRO_ACTIVIDAD INT, " _
                    & "TIPO_DEBITO_FISCAL_IVA TINYINT, " _
                    & "TIPO_TRATAMIENTO_FISCAL_CM TINYINT, " _
                    & "CONSTRAINT PK_LI_VENTAS_FACTURAS_ITEMS PRIMARY KEY CLUSTERED (REGISTRO_CUIT, REGISTRO, RENGLON))"
        Using cmSQL = New SqlCommand(cSql, trs.Connection, trs)
            cmSQL.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Drops each constraint first when FOREIGN_KEY_EXISTE returns True, because ADD CONSTRAINT
    ''' with a name already in use would fail, and then adds all five back. Each referenced column
    ''' set must be a primary key or unique constraint in its table, otherwise the ADD throws back
    ''' into the caller's transaction.
    ''' </summary>
    Public Shared Sub CREATE_RELATIONS(trs As SqlTransaction)

        Dim cSql As String

        ' The five drop blocks do not depend on each other, so their order does not matter; only
        ' their names must match the constraints added below.
        If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_VENTAS_FACTURAS_ITEMS_LI_TABLA_CONCEPTOS") Then
            cSql = "ALTER TABLE LI_VENTAS_FACTURAS_ITEMS " _
                                & "DROP CONSTRAINT FK_LI_VENTAS_FACTURAS_ITEMS_LI_TABLA_CONCEPTOS"
            Using cmSQL = New SqlCommand(cSql, trs.Connection, trs)
                cmSQL.ExecuteNonQuery()
            End Using
        End If

        If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_VENTAS_FACTURAS_ITEMS_LI_VENTAS_FACTURAS") Then
            cSql = "ALTER TABLE LI_VENTAS_FACTURAS_ITEMS " _
                                & "DROP CONSTRAINT FK_LI_VENTAS_FACTURAS_ITEMS_LI_VENTAS_FACTURAS"
            Using cmSQL = New SqlCommand(cSql, trs.Connection, trs)
                cmSQL.ExecuteNonQuery()
            End Using
        End If

        If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_VENTAS_FACTURAS_ITEMS_LI_TIPOS_DEBITO_FISCAL_IVA") Then
            cSql = "ALTER TABLE LI_VENTAS_FACTURAS_ITEMS " _
                                & "DROP CONSTRAINT FK_LI_VENTAS_FACTURAS_ITEMS_LI_TIPOS_DEBITO_FISCAL_IVA"
            Using cmSQL = New SqlCommand(cSql, trs.Connection, trs)
                cmSQL.ExecuteNonQuery()
            End Using
        End If

        If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_VENTAS_FACTURAS_ITEMS_LI_TABLA_ACTIVIDADES") Then
            cSql = "ALTER TABLE LI_VENTAS_FACTURAS_ITEMS " _
                                & "DROP CONSTRAINT FK_LI_VENTAS_FACTURAS_ITEMS_LI_TABLA_ACTIVIDADES"
            Using cmSQL = New SqlCommand(cSql, trs.Connection, trs)
                cmSQL.ExecuteNonQuery()
            End Using
        End If

        If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_VENTAS_FACTURAS_ITEMS_LI_TIPOS_PORCENTAJE_IVA") Then
            cSql = "ALTER TABLE LI_VENTAS_FACTURAS_ITEMS " _
                                & "DROP CONSTRAINT FK_LI_VENTAS_FACTURAS_ITEMS_LI_TIPOS_PORCENTAJE_IVA"
            Using cmSQL = New SqlCommand(cSql, trs.Connection, trs)
                cmSQL.ExecuteNonQuery()
            End Using
        End If

        'Relación con factura
        cSql = "ALTER TABLE LI_VENTAS_FACTURAS_ITEMS WITH NOCHECK " _
                                & "ADD CONSTRAINT FK_LI_VENTAS_FACTURAS_ITEMS_LI_VENTAS_FACTURAS " _
                                & "FOREIGN KEY(REGISTRO_CUIT, REGISTRO) " _
                                & "REFERENCES LI_VENTAS_FACTURAS(REGISTRO_CUIT, REGISTRO)"
        ' WITH NOCHECK adds the key without validating the rows already in the table, so existing
        ' items whose parent row is missing do not block it.
        Using cmSQL = New SqlCommand(cSql, trs.Connection, trs)
            cmSQL.ExecuteNonQuery()
        End Using
        ' NOCHECK CONSTRAINT then disables the key for later inserts and updates as well. The key
        ' is recorded in the schema but not enforced, so items can be saved before or without a
        ' matching LI_VENTAS_FACTURAS row, and SQL Server marks the constraint as not trusted.
        cSql = "ALTER TABLE [dbo].[LI_VENTAS_FACTURAS_ITEMS] NOCHECK CONSTRAINT [FK_LI_VENTAS_FACTURAS_ITEMS_LI_VENTAS_FACTURAS]"
        Using cmSQL = New SqlCommand(cSql, trs.Connection, trs)
            cmSQL.ExecuteNonQuery()
        End Using

        'Relación con concepto
        cSql = "ALTER TABLE LI_VENTAS_FACTURAS_ITEMS WITH NOCHECK " _
                                & "ADD CONSTRAINT FK_LI_VENTAS_FACTURAS_ITEMS_LI_TABLA_CONCEPTOS " _
                                & "FOREIGN KEY(REGISTRO_CUIT, CODIGO) " _
                                & "REFERENCES LI_TABLA_CONCEPTOS(REGISTRO_CUIT, CODIGO)"
        ' CODIGO is matched in LI_TABLA_CONCEPTOS together with the same REGISTRO_CUIT. Even when
        ' enforced, a row with a NULL CODIGO would skip the check, since a composite foreign key
        ' with any NULL column is not checked.
        Using cmSQL = New SqlCommand(cSql, trs.Connection, trs)
            cmSQL.ExecuteNonQuery()
        End Using
        ' This key is disabled like the previous one, so an item code that is missing from
        ' LI_TABLA_CONCEPTOS is accepted.
        cSql = "ALTER TABLE LI_VENTAS_FACTURAS_ITEMS NOCHECK CONSTRAINT FK_LI_VENTAS_FACTURAS_ITEMS_LI_TABLA_CONCEPTOS"
        Using cmSQL = New SqlCommand(cSql, trs.Connection, trs)
            cmSQL.ExecuteNonQuery()
        End Using

        'Relación con tipo de débito fiscal de iva
        cSql = "ALTER TABLE LI_VENTAS_FACTURAS_ITEMS WITH NOCHECK " _
                            & "ADD CONSTRAINT FK_LI_VENTAS_FACTURAS_ITEMS_LI_TIPOS_DEBITO_FISCAL_IVA " _
                            & "FOREIGN KEY(TIPO_DEBITO_FISCAL_IVA) " _
                            & "REFERENCES LI_TIPOS_DEBITO_FISCAL_IVA(TIPO)"
        ' TIPO_DEBITO_FISCAL_IVA points to a lookup table keyed by TIPO alone, without
        ' REGISTRO_CUIT.
        Using cmSQL = New SqlCommand(cSql, trs.Connection, trs)
            cmSQL.ExecuteNonQuery()
        End Using
        cSql = "ALTER TABLE LI_VENTAS_FACTURAS_ITEMS NOCHECK CONSTRAINT FK_LI_VENTAS_FACTURAS_ITEMS_LI_TIPOS_DEBITO_FISCAL_IVA"
        Using cmSQL = New SqlCommand(cSql, trs.Connection, trs)
            cmSQL.ExecuteNonQuery()
        End Using

        'Relación con actividades
        cSql = "ALTER TABLE LI_VENTAS_FACTURAS_ITEMS WITH NOCHECK " _
                            & "ADD CONSTRAINT FK_LI_VENTAS_FACTURAS_ITEMS_LI_TABLA_ACTIVIDADES " _
                            & "FOREIGN KEY(REGISTRO_CUIT, REGISTRO_ACTIVIDAD) " _
                            & "REFERENCES LI_TABLA_ACTIVIDADES(REGISTRO_CUIT, REGISTRO)"
        ' REGISTRO_ACTIVIDAD is matched against the REGISTRO column of LI_TABLA_ACTIVIDADES
        ' together with REGISTRO_CUIT, so the key pairs an item only with an activity under the
        ' same CUIT.
        Using cmSQL = New SqlCommand(cSql, trs.Connection, trs)
            cmSQL.ExecuteNonQuery()
        End Using
        cSql = "ALTER TABLE LI_VENTAS_FACTURAS_ITEMS NOCHECK CONSTRAINT FK_LI_VENTAS_FACTURAS_ITEMS_LI_TABLA_ACTIVIDADES"
        Using cmSQL = New SqlCommand(cSql, trs.Connection, trs)
            cmSQL.ExecuteNonQuery()
        End Using

        'Relación con tipo de porcentaje_iva
        cSql = "ALTER TABLE LI_VENTAS_FACTURAS_ITEMS WITH NOCHECK " _
                                & "ADD CONSTRAINT FK_LI_VENTAS_FACTURAS_ITEMS_LI_TIPOS_PORCENTAJE_IVA " _
                                & "FOREIGN KEY(TIPO_PORCENTAJE_IVA) " _
                                & "REFERENCES LI_TIPOS_PORCENTAJE_IVA(TIPO)"
        ' This is the last ADD and NOCHECK pair. If any ADD throws, the constraints added or
        ' dropped before it stay pending in the transaction until the caller commits or rolls
        ' back.
        Using cmSQL = New SqlCommand(cSql, trs.Connection, trs)
            cmSQL.ExecuteNonQuery()
        End Using
        cSql = "ALTER TABLE LI_VENTAS_FACTURAS_ITEMS NOCHECK CONSTRAINT FK_LI_VENTAS_FACTURAS_ITEMS_LI_TIPOS_PORCENTAJE_IVA"
        Using cmSQL = New SqlCommand(cSql, trs.Connection, trs)
            cmSQL.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Inserts every row of ds.VENTAS_FACTURAS_ITEMS with one INSERT each, all in the caller's
    ''' transaction; an empty table writes nothing. The key prefix comes from the registro argument
    ''' and the current REGISTRO_CUIT, not from the rows. Example: rows with RENGLON 1, 2 and 3 and
    ''' registro 57 become keys (CUIT, 57, 1) through (CUIT, 57, 3). Two rows sharing a RENGLON
    ''' throw a primary key violation, and the earlier inserts stay pending in the transaction.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction, registro As Integer,
                             ds As DataSetLI_VENTAS_FACTURAS)

        ' A new SqlCommand is built and disposed for each row, and rows are written in their order
        ' in the DataTable.
        For Each r In ds.VENTAS_FACTURAS_ITEMS
            Using cmSQL As New SqlCommand("INSERT INTO LI_VENTAS_FACTURAS_ITEMS " _
                                            & "(REGISTRO_CUIT, " _
                                            & "REGISTRO, " _
                                            & "RENGLON, " _
                                            & "CODIGO, " _
                                            & "DESCRIPCION, " _
                                            & "TIPO_PORCENTAJE_IVA, " _
                                            & "PORCENTAJE_IVA, " _
                                            & "IMPORTE_GRAVADO, " _
                                            & "IMPORTE_EXENTO, " _
                                            & "IMPORTE_NO_GRAVADO, " _
                                            & "IMPORTE_IVA, " _
                                            & "IMPORTE_TOTAL, " _
                                            & "REGISTRO_ACTIVIDAD, " _
                                            & "TIPO_DEBITO_FISCAL_IVA, " _
                                            & "TIPO_TRATAMIENTO_FISCAL_CM) " _
                                            & "VALUES (" _
                                            & "@REGISTRO_CUIT, " _
                                            & "@REGISTRO, " _
                                            & "@RENGLON, " _
                                            & "@CODIGO, " _
                                            & "@DESCRIPCION, " _
                                            & "@TIPO_PORCENTAJE_IVA, " _
                                            & "@PORCENTAJE_IVA, " _
                                            & "@IMPORTE_GRAVADO, " _
                                            & "@IMPORTE_EXENTO, " _
                                            & "@IMPORTE_NO_GRAVADO, " _
                                            & "@IMPORTE_IVA, " _
                                            & "@IMPORTE_TOTAL, " _
                                            & "@REGISTRO_ACTIVIDAD, " _
                                            & "@TIPO_DEBITO_FISCAL_IVA, " _
                                            & "@TIPO_TRATAMIENTO_FISCAL_CM)", trs.Connection, trs)
                cmSQL.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmSQL.Parameters.AddWithValue("@REGISTRO", registro)
                cmSQL.Parameters.AddWithValue("@RENGLON", r.RENGLON)
                cmSQL.Parameters.AddWithValue("@CODIGO", r.CODIGO)
                cmSQL.Parameters.AddWithValue("@DESCRIPCION", r.DESCRIPCION)
                cmSQL.Parameters.AddWithValue("@TIPO_PORCENTAJE_IVA", r.TIPO_PORCENTAJE_IVA)
                cmSQL.Parameters.AddWithValue("@PORCENTAJE_IVA", r.PORCENTAJE_IVA)
                cmSQL.Parameters.AddWithValue("@IMPORTE_GRAVADO", r.IMPORTE_GRAVADO)
                cmSQL.Parameters.AddWithValue("@IMPORTE_EXENTO", r.IMPORTE_EXENTO)
                cmSQL.Parameters.AddWithValue("@IMPORTE_NO_GRAVADO", r.IMPORTE_NO_GRAVADO)
                cmSQL.Parameters.AddWithValue("@IMPORTE_IVA", r.IMPORTE_IVA)
                cmSQL.Parameters.AddWithValue("@IMPORTE_TOTAL", r.IMPORTE_TOTAL)
                ' REGISTRO_ACTIVIDAD and the other referencing columns are stored as given.
                ' Because CREATE_RELATIONS disables its foreign keys, values with no matching row
                ' in the referenced tables are still accepted.
                cmSQL.Parameters.AddWithValue("@REGISTRO_ACTIVIDAD", r.REGISTRO_ACTIVIDAD)
                cmSQL.Parameters.AddWithValue("@TIPO_DEBITO_FISCAL_IVA", r.TIPO_DEBITO_FISCAL_IVA)
                cmSQL.Parameters.AddWithValue("@TIPO_TRATAMIENTO_FISCAL_CM", r.TIPO_TRATAMIENTO_FISCAL_CM)
                cmSQL.ExecuteNonQuery()
            End Using
        Next

    End Sub

End Class
