Imports System.Data.SqlClient

''' <summary>
''' Partitions of an area (SJ_TABLA_LEGAJOS.CODIGO_AREA and CODIGO_PARTICION), keyed by
''' REGISTRO_CUIT, CODIGO (the area) and CODIGO_PARTICION. Every query is scoped by the
''' module-level REGISTRO_CUIT.
''' </summary>
Public Class oSJ_TABLA_AREAS_PARTICIONES
    'Descripcion: Objeto para acceder a la tabla SJ_TABLA_AREAS_PARTICIONES

    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        ' Runs on the caller's transaction and fails if the table already exists. The key joins
        ' the area code and the partition code, so partition 1 of area 3 and partition 1 of area 4
        ' are separate rows. As a primary key column, REGISTRO_CUIT becomes NOT NULL despite how
        ' it is declared. The statement declares no reference to SJ_TABLA_AREAS.
        Dim sql As String
        sql = "CREATE TABLE SJ_TABLA_AREAS_PARTICIONES " + _
              "(REGISTRO_CUIT INT, " + _
              "CODIGO SMALLINT NOT NULL, " + _
              "CODIGO_PARTICION SMALLINT NOT NULL, " + _
              "DESCRIPCION NVARCHAR(40) NOT NULL, " + _
              "F_ALTA DATETIME, " + _
              "F_MODI DATETIME, " + _
              "USUARIO NVARCHAR(30), " + _
              "CONSTRAINT PK_SJ_TABLA_AREAS_PARTICIONES PRIMARY KEY CLUSTERED (REGISTRO_CUIT, CODIGO, CODIGO_PARTICION))"
        ' trs goes in with its connection because SqlClient rejects a command that lacks the
        ' transaction on a connection with one pending.
        Using cmm As New SqlCommand(sql, trs.Connection, trs)
            cmm.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Opens its own connection, so the delete commits on its own.
    ''' </summary>
    Public Shared Sub DELETE(codigo_area As Short, codigo_particion As Short)
        ' Both codes must match, so only a single partition is removed. Other partitions of the
        ' same area and the area row itself stay. A pair with no row deletes nothing and raises no
        ' error.
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmm As New SqlCommand("DELETE FROM SJ_TABLA_AREAS_PARTICIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO AND CODIGO_PARTICION = @CODIGO_PARTICION", cnn)
                cmm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmm.Parameters.AddWithValue("@CODIGO", codigo_area)
                cmm.Parameters.AddWithValue("@CODIGO_PARTICION", codigo_particion)
                cmm.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Runs on the caller's transaction, and nothing here checks that codigo_area exists in
    ''' SJ_TABLA_AREAS. A repeated area and partition pair for this REGISTRO_CUIT fails on the
    ''' primary key. F_MODI stays NULL until the first UPDATE.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction, codigo_area As Short, codigo_particion As Short, ByVal descripcion As String)
        Using cmm As New SqlCommand("INSERT INTO SJ_TABLA_AREAS_PARTICIONES " +
                                    "(REGISTRO_CUIT, CODIGO, CODIGO_PARTICION, DESCRIPCION, F_ALTA, USUARIO) VALUES " +
                                    "(@REGISTRO_CUIT, @CODIGO, @CODIGO_PARTICION, @DESCRIPCION, @F_ALTA, @USUARIO)", trs.Connection, trs)

            cmm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmm.Parameters.AddWithValue("@CODIGO", codigo_area)
            cmm.Parameters.AddWithValue("@CODIGO_PARTICION", codigo_particion)
            cmm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            ' F_ALTA keeps both date and time, while UPDATE's F_MODI keeps only the date.
            cmm.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cmm.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmm.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' The three key columns only pick the row and are never changed. An unknown pair updates
    ''' nothing and raises no error.
    ''' </summary>
    Public Shared Sub UPDATE(trs As SqlTransaction, codigo_area As Short, codigo_particion As Short, ByVal descripcion As String)
        Using cmm As New SqlCommand("UPDATE SJ_TABLA_AREAS_PARTICIONES SET DESCRIPCION = @DESCRIPCION, F_MODI = @F_MODI, USUARIO = @USUARIO " +
                                    "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO AND CODIGO_PARTICION = @CODIGO_PARTICION", trs.Connection, trs)
            ' SqlClient binds parameters by name, so their order here need not follow the order in
            ' the SQL text.
            cmm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            ' Date.Today drops the time, so a change made at 15:30 is stored as 00:00 of that day.
            cmm.Parameters.AddWithValue("@F_MODI", Date.Today)
            cmm.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmm.Parameters.AddWithValue("@CODIGO", codigo_area)
            cmm.Parameters.AddWithValue("@CODIGO_PARTICION", codigo_particion)
            cmm.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Runs on its own connection with no transaction. Another session can insert the same pair
    ''' before a later INSERT, which the primary key then rejects.
    ''' </summary>
    Public Shared Function EXISTE(codigo_area As Short, codigo_particion As Short) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmm As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_AREAS_PARTICIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO AND CODIGO_PARTICION = @CODIGO_PARTICION", cnn)
                cmm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmm.Parameters.AddWithValue("@CODIGO", codigo_area)
                cmm.Parameters.AddWithValue("@CODIGO_PARTICION", codigo_particion)
                ' COUNT(*) always returns one row. With the three-column key, the count is only 0
                ' or 1.
                Return CLng(cmm.ExecuteScalar) > 0
            End Using
        End Using
    End Function

    ''' <summary>
    ''' When no row matches, ExecuteScalar returns Nothing and CStr keeps it as Nothing.
    ''' </summary>
    Public Shared Function SELECT_DESCRIPCION(codigo_area As Short, codigo_particion As Short) As String
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmm As New SqlCommand("SELECT DESCRIPCION FROM SJ_TABLA_AREAS_PARTICIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO AND CODIGO_PARTICION = @CODIGO_PARTICION", cnn)
                cmm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmm.Parameters.AddWithValue("@CODIGO", codigo_area)
                cmm.Parameters.AddWithValue("@CODIGO_PARTICION", codigo_particion)
                ' DESCRIPCION is NOT NULL, so a matching row never hands DBNull to CStr.
                Return CStr(cmm.ExecuteScalar)
            End Using
        End Using
    End Function
End Class
