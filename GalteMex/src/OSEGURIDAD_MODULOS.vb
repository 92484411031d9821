' Maintains SEGURIDAD_MODULOS, a catalog of program screens keyed by system, menu and module, each
' with five Boolean flags for entry, add, modify, delete and print. The schema and write methods
' take the caller's SqlTransaction and run every statement on its connection, so commit or
' rollback stays with the caller. The existence check and the flag readers instead open their own
' connection from CADENA_CONEXION_SQLSERVER and run outside any transaction. INSERT also hands
' each new row to oSEGURIDAD_PERMISOS.INSERT, and DELETE also removes matching SEGURIDAD_PERMISOS
' rows. INICIALIZA empties the catalog and rebuilds it from a fixed list through INSERT, so the
' table built by CREATE must exist first.
Imports System.Data.SqlClient

''' <summary>
''' Every member is Shared and the class holds no fields, so calls share no state beyond the
''' database and each one receives everything it needs as arguments.
''' </summary>
Public Class oSEGURIDAD_MODULOS

    ''' <summary>
    ''' Runs a single CREATE TABLE on trs. If the table already exists, SQL Server raises an error,
    ''' which ExecuteNonQuery surfaces as a SqlException to the caller.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)

        ' Primary key columns are made NOT NULL by SQL Server even where no nullability is
        ' written, so SISTEMA, MENU and MODULO can never hold NULL. REGISTRO_ABONADO leads the
        ' key, so one (SISTEMA, MENU, MODULO) triple may appear once per REGISTRO_ABONADO value.
        ' Text limits are 50, 50 and 100 characters, which the literals in INICIALIZA must
        ' respect.
        Dim sSQL As String = "
      CREATE TABLE SEGURIDAD_MODULOS (
      SISTEMA NVARCHAR(50), 
      MENU NVARCHAR(50), 
      MODULO NVARCHAR(100), 
      INGRESO BIT, 
      AGREGAR BIT, 
      MODIFICAR BIT, 
      BORRAR BIT, 
      IMPRIMIR BIT, 
      REGISTRO_ABONADO INT NOT NULL DEFAULT 0,
      CONSTRAINT PK_SEGURIDAD_MODULOS PRIMARY KEY CLUSTERED (REGISTRO_ABONADO, SISTEMA, MENU, MODULO))
      "

        ' The command must carry trs as well as its connection, because SqlClient refuses to
        ' execute a command on a connection that has a pending local transaction unless the
        ' command is enlisted in it.
        Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Only drops constraints and adds none. Each drop is guarded by an existence check, so running
    ''' it again after the constraints are gone issues no ALTER at all, whereas dropping a missing
    ''' constraint would raise an error.
    ''' </summary>
    Public Shared Sub CREATE_RELATIONS(ByVal trs As SqlClient.SqlTransaction)

        Dim sSQL As String

        ' The existence check is handed trs, so it runs on the same connection and transaction as
        ' the drop that follows.
        If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_SEGURIDAD_MODULOS_TABLA_ABONADOS") Then

            sSQL = "ALTER TABLE SEGURIDAD_MODULOS DROP CONSTRAINT FK_SEGURIDAD_MODULOS_TABLA_ABONADOS"

            Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using

        End If

        ' This second drop alters SEGURIDAD_GRUPOS, not this class's table, so the method changes
        ' the schema of two tables.
        If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_SEGURIDAD_GRUPOS_TABLA_ABONADOS") Then

            sSQL = "ALTER TABLE SEGURIDAD_GRUPOS DROP CONSTRAINT FK_SEGURIDAD_GRUPOS_TABLA_ABONADOS"

            Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using

        End If

    End Sub

    ''' <summary>
    ''' Writes in two steps on the same trs. The module row goes first; if it fails, for example on
    ''' a duplicate key or text longer than the column, the SqlException propagates and the
    ''' permission call is never reached. Because both steps share trs, one commit or rollback by
    ''' the caller covers both.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction,
                             ByVal sistema As String,
                             ByVal menu As String,
                             ByVal modulo As String,
                             ByVal ingreso As Boolean,
                             ByVal agregar As Boolean,
                             ByVal modificar As Boolean,
                             ByVal borrar As Boolean,
                             ByVal imprimir As Boolean)

        ' REGISTRO_ABONADO is not listed, so its DEFAULT 0 fills it. Every row written here
        ' therefore has key (0, sistema, menu, modulo), and inserting the same triple twice
        ' violates PK_SEGURIDAD_MODULOS.
        Dim sSQL As String = "INSERT INTO SEGURIDAD_MODULOS (SISTEMA, MENU, MODULO, INGRESO, AGREGAR, MODIFICAR, BORRAR, IMPRIMIR) VALUES (@SISTEMA, @MENU, @MODULO, @INGRESO, @AGREGAR, @MODIFICAR, @BORRAR, @IMPRIMIR)"

        Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)

            ' AddWithValue infers the SQL type from the .NET value: String becomes NVarChar and
            ' Boolean becomes Bit, so True is stored as 1 and False as 0.
            cmd.Parameters.AddWithValue("@SISTEMA", sistema)
            cmd.Parameters.AddWithValue("@MENU", menu)
            cmd.Parameters.AddWithValue("@MODULO", modulo)
            cmd.Parameters.AddWithValue("@INGRESO", ingreso)
            cmd.Parameters.AddWithValue("@AGREGAR", agregar)
            cmd.Parameters.AddWithValue("@MODIFICAR", modificar)
            cmd.Parameters.AddWithValue("@BORRAR", borrar)
            cmd.Parameters.AddWithValue("@IMPRIMIR", imprimir)

            cmd.ExecuteNonQuery()

        End Using

        ' The literal "SUPERVISORES" goes first, followed by the same three key values and the
        ' five flags in the same order, so that entry starts with exactly the flags just stored
        ' for the module.
        Call oSEGURIDAD_PERMISOS.INSERT(trs, "SUPERVISORES", sistema, menu, modulo, ingreso, agregar, modificar, borrar, imprimir)

    End Sub

    ''' <summary>
    ''' Rewrites all five flags at once, so a caller who wants to change one flag must pass the
    ''' current values of the other four. The WHERE has no REGISTRO_ABONADO term, so every row with
    ''' the triple changes whatever that column holds. A triple with no row updates nothing and
    ''' raises no error, because the affected count returned by ExecuteNonQuery is ignored. Unlike
    ''' INSERT and DELETE, no permission rows are touched.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlClient.SqlTransaction,
                             ByVal sistema As String,
                             ByVal menu As String,
                             ByVal modulo As String,
                             ByVal ingreso As Boolean,
                             ByVal agregar As Boolean,
                             ByVal modificar As Boolean,
                             ByVal borrar As Boolean,
                             ByVal imprimir As Boolean)

        Dim sSQL As String = "UPDATE SEGURIDAD_MODULOS SET " & _
                                        "INGRESO = @INGRESO, " & _
                                        "AGREGAR = @AGREGAR, " & _
                                        "MODIFICAR = @MODIFICAR, " & _
                                        "BORRAR = @BORRAR, " & _
                                        "IMPRIMIR = @IMPRIMIR " & _
                                  "WHERE SISTEMA = @SISTEMA " & _
                                    "AND MENU = @MENU " & _
                                    "AND MODULO = @MODULO"

        ' Parameter names match the placeholders exactly. The three key values feed only the WHERE
        ' clause and the five flags feed only the SET list.
        Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)

            cmd.Parameters.AddWithValue("@SISTEMA", sistema)
            cmd.Parameters.AddWithValue("@MENU", menu)
            cmd.Parameters.AddWithValue("@MODULO", modulo)
            cmd.Parameters.AddWithValue("@INGRESO", ingreso)
            cmd.Parameters.AddWithValue("@AGREGAR", agregar)
            cmd.Parameters.AddWithValue("@MODIFICAR", modificar)
            cmd.Parameters.AddWithValue("@BORRAR", borrar)
            cmd.Parameters.AddWithValue("@IMPRIMIR", imprimir)

            cmd.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' Returns True when at least one row has the triple, across all REGISTRO_ABONADO values. It
    ''' runs on its own connection, so it is not part of any transaction a caller holds open.
    ''' </summary>
    Public Shared Function EXISTE(ByVal sistema As String,
                                  ByVal menu As String,
                                  ByVal modulo As String) As Boolean

        ' Nested Using blocks close the command and connection even though Return leaves from
        ' inside them, so each call opens a connection and releases it before returning.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cn)
                cmd.Parameters.AddWithValue("@SISTEMA", sistema)
                cmd.Parameters.AddWithValue("@MENU", menu)
                cmd.Parameters.AddWithValue("@MODULO", modulo)
                ' COUNT(*) always yields exactly one row, so ExecuteScalar returns an integer here
                ' and never Nothing. For example, two matching rows give 2, and 2 > 0 returns
                ' True.
                Return CInt(cmd.ExecuteScalar) > 0
            End Using

        End Using

    End Function

    ''' <summary>
    ''' Reads the INGRESO flag on a connection of its own. With no matching row ExecuteScalar
    ''' returns Nothing and CBool(Nothing) is False, so an unknown module reads as not allowed. A
    ''' NULL column comes back as DBNull and CBool throws InvalidCastException; rows written by
    ''' INSERT always carry a Boolean value. If several REGISTRO_ABONADO values share the triple,
    ''' the query has no ORDER BY, so which row's flag is returned is not fixed.
    ''' </summary>
    Public Shared Function SELECT_INGRESO(ByVal sistema As String,
                                          ByVal menu As String,
                                          ByVal modulo As String) As Boolean

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT INGRESO FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cn)
                cmd.Parameters.AddWithValue("@SISTEMA", sistema)
                cmd.Parameters.AddWithValue("@MENU", menu)
                cmd.Parameters.AddWithValue("@MODULO", modulo)
                Return CBool(cmd.ExecuteScalar)
            End Using

        End Using

    End Function

    ''' <summary>
    ''' Same lookup as SELECT_INGRESO against the AGREGAR column. A missing row returns False and a
    ''' NULL value throws.
    ''' </summary>
    Public Shared Function SELECT_AGREGAR(ByVal sistema As String,
                                          ByVal menu As String,
                                          ByVal modulo As String) As Boolean

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT AGREGAR FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cn)
                cmd.Parameters.AddWithValue("@SISTEMA", sistema)
                cmd.Parameters.AddWithValue("@MENU", menu)
                cmd.Parameters.AddWithValue("@MODULO", modulo)
                Return CBool(cmd.ExecuteScalar)
            End Using

        End Using

    End Function

    ''' <summary>
    ''' Reads MODIFICAR in the same way. For the row INICIALIZA stores for LIQUIDACION IVA /
    ''' ARCHIVOS / PARAMETROS this returns True, although SELECT_AGREGAR returns False for it.
    ''' </summary>
    Public Shared Function SELECT_MODIFICAR(ByVal sistema As String,
                                            ByVal menu As String,
                                            ByVal modulo As String) As Boolean

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT MODIFICAR FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cn)
                cmd.Parameters.AddWithValue("@SISTEMA", sistema)
                cmd.Parameters.AddWithValue("@MENU", menu)
                cmd.Parameters.AddWithValue("@MODULO", modulo)
                Return CBool(cmd.ExecuteScalar)
            End Using

        End Using

    End Function

    ''' <summary>
    ''' Reads BORRAR in the same way. Report rows under LISTADOS are all seeded with False here, so
    ''' this returns False for every one of them.
    ''' </summary>
    Public Shared Function SELECT_BORRAR(ByVal sistema As String,
                                          ByVal menu As String,
                                          ByVal modulo As String) As Boolean

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT BORRAR FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cn)
                cmd.Parameters.AddWithValue("@SISTEMA", sistema)
                cmd.Parameters.AddWithValue("@MENU", menu)
                cmd.Parameters.AddWithValue("@MODULO", modulo)
                Return CBool(cmd.ExecuteScalar)
            End Using

        End Using

    End Function

    ''' <summary>
    ''' Reads IMPRIMIR in the same way. This is the only flag set for most LISTADOS rows, so for
    ''' them it can return True while SELECT_INGRESO returns False.
    ''' </summary>
    Public Shared Function SELECT_IMPRIMIR(ByVal sistema As String,
                                           ByVal menu As String,
                                           ByVal modulo As String) As Boolean

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT IMPRIMIR FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cn)
                cmd.Parameters.AddWithValue("@SISTEMA", sistema)
                cmd.Parameters.AddWithValue("@MENU", menu)
                cmd.Parameters.AddWithValue("@MODULO", modulo)
                Return CBool(cmd.ExecuteScalar)
            End Using

        End Using

    End Function

    ''' <summary>
    ''' Removes a module row and then its permission rows. Both statements run on trs.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction,
                             ByVal sistema As String,
                             ByVal menu As String,
                             ByVal modulo As String)

        ' First removes the module row. If(x, "") turns a Nothing argument into an empty string so
        ' every parameter gets a string value. Deleting zero rows is not an error, so the
        ' permission delete below still runs when the module was absent.
        Using cmd As New SqlClient.SqlCommand("DELETE FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@SISTEMA", If(sistema, ""))
            cmd.Parameters.AddWithValue("@MENU", If(menu, ""))
            cmd.Parameters.AddWithValue("@MODULO", If(modulo, ""))
            cmd.ExecuteNonQuery()
        End Using

        ' The statement inside this block is enlisted in trs, so it commits or rolls back together
        ' with the module delete above.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            ' Removes every SEGURIDAD_PERMISOS row whose SISTEMA, MENU and MODULO match, with no
            ' further filter. If this statement fails after the first one succeeded, the module
            ' row stays deleted inside trs until the caller rolls back. T-SQL accepts DELETE
            ' without FROM.
            Using cmd As New SqlClient.SqlCommand("DELETE SEGURIDAD_PERMISOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", trs.Connection, trs)
                cmd.Parameters.AddWithValue("@SISTEMA", If(sistema, ""))
                cmd.Parameters.AddWithValue("@MENU", If(menu, ""))
                cmd.Parameters.AddWithValue("@MODULO", If(modulo, ""))
                cmd.ExecuteNonQuery()
            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Resets the catalog. It deletes every row, including rows under any REGISTRO_ABONADO, then
    ''' re-inserts the fixed list through INSERT, so each entry also reaches
    ''' oSEGURIDAD_PERMISOS.INSERT. The delete must come first, because every INSERT writes
    ''' REGISTRO_ABONADO 0 and a surviving row with the same triple would break the primary key. Any
    ''' exception stops the list part way; the rows already written remain in trs until the caller
    ''' commits or rolls back.
    ''' </summary>
    Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)

        Using cmd As New SqlClient.SqlCommand("DELETE FROM SEGURIDAD_MODULOS", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' Flag arguments follow the order INGRESO, AGREGAR, MODIFICAR, BORRAR, IMPRIMIR. Here
        ' True, True, True, True, False stores 1, 1, 1, 1, 0: the screen can be entered, added to,
        ' modified and deleted from, but not printed.
        Call oSEGURIDAD_MODULOS.INSERT(trs, "CONTADORES PUBLICOS", "ARCHIVOS", "PARAMETROS", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "CONTADORES PUBLICOS", "AYUDA", "DESCARGAR ACTUALIZACION", True, False, False, False, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "CONTADORES PUBLICOS", "AYUDA", "INFORMACION DEL SISTEMA", True, False, False, False, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "CONTADORES PUBLICOS", "SEGURIDAD", "ADMINISTRACION", True, False, False, False, False)

        ' Each (system, menu, module) triple in this list must be unique, because all of them
        ' share REGISTRO_ABONADO 0. The same module name may repeat under another menu or system,
        ' as PARAMETROS does.
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "ARCHIVOS", "CONCEPTOS DE GASTO", True, True, True, True, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "ARCHIVOS", "CONTRIBUYENTES", True, True, True, True, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "ARCHIVOS", "BASE DE DATOS", True, True, True, True, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "ARCHIVOS", "CUITS", True, True, True, True, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "ARCHIVOS", "CUENTAS DE TESORERIA", True, True, True, True, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "ARCHIVOS", "CONCEPTOS", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "ARCHIVOS", "ITEMS DE VENTA", True, True, True, True, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "ARCHIVOS", "FAMILIA DE ITEMS", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "ARCHIVOS", "ACTIVIDADES", True, True, True, True, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "ARCHIVOS", "LISTAS DE FACTURACION", True, True, True, True, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "ARCHIVOS", "LISTAS DE PRECIOS", True, True, True, True, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "ARCHIVOS", "MEDIOS DE PAGO DE VENTA", True, True, True, True, False)
        ' A worked case: True, False, True, False, True stores INGRESO 1, AGREGAR 0, MODIFICAR 1,
        ' BORRAR 0, IMPRIMIR 1. SELECT_MODIFICAR and SELECT_IMPRIMIR then return True while
        ' SELECT_AGREGAR and SELECT_BORRAR return False.
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "ARCHIVOS", "PARAMETROS", True, False, True, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "ARCHIVOS", "PERFILES DE VENTAS", True, True, True, True, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "ARCHIVOS", "REGIMENES DE PERCEPCION DE IVA", True, True, True, True, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "ARCHIVOS", "REGIMENES DE RETENCION DE IVA", True, True, True, True, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "ARCHIVOS", "TRANSPORTISTAS", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "ARCHIVOS", "VENDEDORES", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "ARCHIVOS", "PERCEPCIONES Y OTROS TRIBUTOS DE VENTA", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "ARCHIVOS", "JURISDICCIONES SIFERE", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "ARCHIVOS", "IMPUTACIONES CONTABLES", True, True, True, True, False)

        ' Tool entries set only INGRESO, so every other reader returns False for them.
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "HERRAMIENTAS", "CONSULTAS AL WEB SERVICE", True, False, False, False, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "HERRAMIENTAS", "RECUPERACION DE CAE", True, False, False, False, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "HERRAMIENTAS", "IMPORTAR VENTAS RG 3685", True, False, False, False, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "HERRAMIENTAS", "IMPORTAR PADRON DE CONDICION TRIBUTARIA", True, False, False, False, False)

        ' These declaration reports store INGRESO and IMPRIMIR only, so both SELECT_INGRESO and
        ' SELECT_IMPRIMIR return True.
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "DDJJ - CITI VENTAS", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "DDJJ - CITI COMPRAS", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "DDJJ - INGRESOS BRUTOS", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "DDJJ - IVA F2002", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "DDJJ - SIFERE", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "DDJJ - AGENTES INGRESOS BRUTOS", True, False, False, False, True)
        ' From here the listings store INGRESO 0 and IMPRIMIR 1, so SELECT_INGRESO returns False
        ' for them while SELECT_IMPRIMIR returns True.
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "HERRAMIENTA DE NUMERACION DE HOJAS", False, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "LISTADO DE CUENTAS DE TESORERIA", False, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "LISTADO DE CHEQUES DE TERCEROS", False, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "LISTADO DE CHEQUES PROPIOS", False, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "MAYORES DE TESORERIA", False, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "DIARIO DE TESORERIA", False, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "LISTADO DE CONCEPTOS DE GASTO", False, False, False, False, True)
        ' FACTURAS DE COMPRA also appears under MOVIMIENTOS below. This causes no key clash,
        ' because MENU is part of the key.
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "FACTURAS DE COMPRA", False, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "FACTURAS DE COMPRA POR CONCEPTO", False, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "LIBRO IVA COMPRAS", False, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "LISTADO DE ORDENES DE PAGO", False, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "RESUMEN DE CUENTA DE PROVEEDORES", False, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "RESUMEN DE DEUDA DE PROVEEDORES", False, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "REMITOS DE COMPRA SIN FACTURA", False, False, False, False, True)

        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "REGISTRACION ELECTRONICA DE COMPRAS RG 1361", False, False, False, False, True)

        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "LISTADO DE PERSONAS", False, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "LISTADO DE ITEMS DE VENTA", False, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "LISTADO DE FAMILIA DE ITEMS", False, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "ALMACENAMIENTO DE DUPLICADOS ELECTRONICOS Y REGISTRACION DE VENTAS RG 1361", False, False, False, False, True)

        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "LISTADO DE FACTURAS DE VENTA", False, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "LISTADO DE FACTURAS POR ITEMS DE VENTA", False, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "LIBRO DE VENTAS (SOLO MONOTRIBUTO)", False, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "LIBRO IVA VENTAS", False, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "RECIBOS", False, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "RESUMEN DE CUENTA DE CLIENTES", False, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "RESUMEN DE DEUDA DE CLIENTES", False, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "LISTADO DE RECIBOS X", False, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "CONTROL DE RECIBOS X POR FACTURA", False, False, False, False, True)

        ' These three listings switch back to INGRESO 1 while still allowing only print among the
        ' other flags.
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "REMITOS DE VENTA SIN FACTURA", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "FACTURAS DE VENTA SIN REMITIR", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "REMITOS DE VENTA", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "LISTADO DE STOCK MAYORIZADO", False, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "LISTADO DE STOCK ACTUALIZADO", False, False, False, False, True)


        ' Movement screens allow entry, add, modify and delete. Only FACTURAS DE VENTA here also
        ' allows print.
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "MOVIMIENTOS", "PERIODOS", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "MOVIMIENTOS", "FACTURAS DE VENTA", True, True, True, True, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "MOVIMIENTOS", "FACTURAS DE COMPRA", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "MOVIMIENTOS", "RETENCIONES SUFRIDAS DE IVA", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "MOVIMIENTOS", "RETENCIONES SUFRIDAS DE IIBB", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "MOVIMIENTOS", "RETENCIONES PRACTICADAS DE IVA", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "MOVIMIENTOS", "RETENCIONES PRACTICADAS DE IIBB", True, True, True, True, False)
        ' Under this system, SEGURIDAD / ADMINISTRACION gets add, modify and delete, while the
        ' same menu and module under CONTADORES PUBLICOS and SUELDOS Y JORNALES store INGRESO
        ' only.
        Call oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "SEGURIDAD", "ADMINISTRACION", True, True, True, True, False)

        ' PARAMETROS in this system stores INGRESO only. The same module under LIQUIDACION IVA
        ' stores 1, 0, 1, 0, 1 and under CONTADORES PUBLICOS stores 1, 1, 1, 1, 0.
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "ARCHIVOS", "PARAMETROS", True, False, False, False, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "ARCHIVOS", "AREAS", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "ARCHIVOS", "CONVENIOS", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "ARCHIVOS", "CONCEPTOS", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "ARCHIVOS", "FORMULAS", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "ARCHIVOS", "CATEGORIAS", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "ARCHIVOS", "SITUACIONES DE REVISTA", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "ARCHIVOS", "TIPOS DE LIQUIDACION", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "ARCHIVOS", "GRUPOS DE LIQUIDACION", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "ARCHIVOS", "LISTAS DE ACREDITACION", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "ARCHIVOS", "GANANCIAS - TRAMOS DE IMPOSICION", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "ARCHIVOS", "GANANCIAS - DEDUCCIONES PERSONALES", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "ARCHIVOS", "GANANCIAS - DEDUCCIONES GENERALES TOPES", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "ARCHIVOS", "GANANCIAS - TOPES ANUALES", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "ARCHIVOS", "IMPUTACIONES CONTABLES", True, True, True, True, False)

        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "SEGURIDAD", "ADMINISTRACION", True, False, False, False, False)

        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "PERSONAL", "LEGAJOS", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "PERSONAL", "CONCEPTOS FIJOS", True, True, True, True, False)

        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "MOVIMIENTOS", "PERIODOS", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO", True, True, True, True, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO", True, True, True, True, True)
        ' RECIBOS appears again under LISTADOS with INGRESO and IMPRIMIR only. The two rows are
        ' separate keys, so each keeps its own flags.
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "MOVIMIENTOS", "RECIBOS", True, True, True, True, True)

        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "MOVIMIENTOS", "GANANCIAS - F.1357", True, True, True, True, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "MOVIMIENTOS", "GANANCIAS - F.1357 - LIQUIDACION ANUAL", True, True, True, True, True)

        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "HERRAMIENTAS", "MODIFICACION DE NUMERO DE LEGAJO", True, False, False, False, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "HERRAMIENTAS", "MOVER LIQUIDACION", True, False, False, False, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "HERRAMIENTAS", "BUSCAR Y REEMPLAZAR FORMULAS", True, False, False, False, False)

        ' Payroll listings all store INGRESO 1 and IMPRIMIR 1 with the three editing flags at 0,
        ' unlike the LIQUIDACION IVA listings that leave INGRESO at 0.
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "PERSONAL - LEGAJOS", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "PERSONAL - FAMILIARES", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "AREAS", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "CATEGORIAS", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "CONCEPTOS", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "CONVENIOS", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "LISTAS DE ACREDITACION", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "GRUPOS DE LIQUIDACION", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "PERSONAL - LIQUIDACIONES", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "PERSONAL - LISTADOS POR CONCEPTO", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "PERSONAL - RECIBO SUMARIZADO", True, False, False, False, True)

        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "RECIBOS", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "PLANILLA DE LIQUIDACION DE HABERES", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "TOTALES GENERALES", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "PADRON DE LIQUIDACION", True, False, False, False, True)

        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "LIBRO DE SUELDOS", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "EXPORTAR A MICROSOFT EXCEL", True, False, False, False, True)

        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "REGIMEN LIBRO DE SUELDOS DIGITAL", True, False, False, False, True)

        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "DDJJ - SICORE", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "DDJJ - SICOSS", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "DDJJ - UOCRA", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "DDJJ - CECE", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "DDJJ - FAECYS", True, False, False, False, True)

        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "MENSUAL - LISTADO POR CONCEPTO", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "MENSUAL - LIBRO DE SUELDOS", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "MENSUAL - TOTALES GENERALES", True, False, False, False, True)

        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "PERIODOS - LIBRO DE SUELDOS", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "PERIODOS - LISTADO POR CONCEPTO", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "PERIODOS - TOTALES GENERALES", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "PERIODOS - EXPORTAR A MICROSOFT EXCEL", True, False, False, False, True)

        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "COMPARACION DE LIQUIDACIONES", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "", True, True, True, True, False)

        ' The Ñ is kept because the columns are NVARCHAR and AddWithValue sends strings as
        ' NVarChar. Lookups must pass the same spelling to match this row.
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "DISEÑO REPORTE DE USUARIO", True, False, False, False, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "IMPRIMIR REPORTE DE USUARIO", True, False, False, False, False)

        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "LEGAJO - LIQUIDACIONES POR LEGAJO", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "LEGAJO - LISTADO POR CONCEPTO", True, False, False, False, True)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "LEGAJO - RECIBO SUMARIZADO", True, False, False, False, True)

        ' This last block ends the list. A new entry added anywhere above must keep its triple
        ' unique and within the 50, 50 and 100 character limits set in CREATE, or its INSERT
        ' throws and stops the rebuild.
        Call oSEGURIDAD_MODULOS.INSERT(trs, "CONTABILIDAD GENERAL", "ARCHIVOS", "PLAN DE CUENTAS", True, True, True, True, False)
        Call oSEGURIDAD_MODULOS.INSERT(trs, "CONTABILIDAD GENERAL", "ARCHIVOS", "PLANTILLAS", True, True, True, True, False)

        Call oSEGURIDAD_MODULOS.INSERT(trs, "CONTABILIDAD GENERAL", "MOVIMIENTOS", "REGISTROS DE PLANTILLA", True, True, True, True, False)

    End Sub

End Class
