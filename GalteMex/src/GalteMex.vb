' Provides database schema and administration helpers plus a per-CUIT local XML settings file for
' a program that runs on SQL Server. Methods that take a SqlTransaction run on the caller's
' connection and transaction, so several schema steps can be committed or rolled back together.
' The other database methods open their own connection from CADENA_CONEXION_SQLSERVER, or build
' one from server, instance and login arguments, and close it before returning. The XML settings
' class keeps one shared XmlDocument: Init must run before any property is used, and property
' setters only change memory until Grabar writes the file.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Xml

''' <summary>
''' Stores three module switches in a table meant to hold a single row.
''' </summary>
Public Class oCP_MODULOS_HABILITADOS
  ''' <summary>
  ''' Creates the table and seeds its one row with every module enabled, inside the caller's
  ''' transaction; both commands fail if the table already exists, and the transaction is then left
  ''' for the caller to roll back.
  ''' </summary>
  Public Shared Sub CREATE(trs As SqlTransaction)
    Dim sql As String
    sql = "CREATE TABLE CP_MODULOS_HABILITADOS (IVA BIT, SUELDOS BIT, CONTABILIDAD BIT)"
    Using c As New SqlCommand(sql, trs.Connection, trs)
      c.ExecuteNonQuery()
    End Using
    Using c As New SqlCommand("INSERT INTO CP_MODULOS_HABILITADOS (IVA, SUELDOS, CONTABILIDAD) VALUES (1, 1, 1)", trs.Connection, trs)
      c.ExecuteNonQuery()
    End Using
  End Sub
  ''' <summary>
  ''' Each getter and setter opens its own connection outside any transaction, so it sees CREATE's
  ''' row only after that transaction is committed.
  ''' </summary>
  Public Shared Property IVA() As Boolean
    Get
      Using c As New SqlConnection(CADENA_CONEXION_SQLSERVER)
        c.Open()
        Using cmd As New SqlCommand("SELECT IVA FROM CP_MODULOS_HABILITADOS", c)
          ' ExecuteScalar returns the first column of the first row, and VB converts that Object
          ' to Boolean on return; an empty table gives Nothing, which converts to False.
          Return (cmd.ExecuteScalar)
        End Using
      End Using
    End Get
    Set(value As Boolean)
      Using c As New SqlConnection(CADENA_CONEXION_SQLSERVER)
        c.Open()
        ' The UPDATE has no WHERE clause and changes every row; IIf turns True into "1" and False
        ' into "0" for the BIT column.
        Using cmd As New SqlCommand("UPDATE CP_MODULOS_HABILITADOS SET IVA = " & IIf(value, 1, 0).ToString, c)
          cmd.ExecuteNonQuery()
        End Using
      End Using
    End Set
  End Property
  Public Shared Property SUELDOS() As Boolean
    Get
      Using c As New SqlConnection(CADENA_CONEXION_SQLSERVER)
        c.Open()
        Using cmd As New SqlCommand("SELECT SUELDOS FROM CP_MODULOS_HABILITADOS", c)
          Return (cmd.ExecuteScalar)
        End Using
      End Using
    End Get
    Set(value As Boolean)
      Using c As New SqlConnection(CADENA_CONEXION_SQLSERVER)
        c.Open()
        Using cmd As New SqlCommand("UPDATE CP_MODULOS_HABILITADOS SET SUELDOS = " & IIf(value, 1, 0).ToString, c)
          cmd.ExecuteNonQuery()
        End Using
      End Using
    End Set
  End Property
  Public Shared Property CONTABILIDAD() As Boolean
    Get
      Using c As New SqlConnection(CADENA_CONEXION_SQLSERVER)
        c.Open()
        Using cmd As New SqlCommand("SELECT CONTABILIDAD FROM CP_MODULOS_HABILITADOS", c)
          Return (cmd.ExecuteScalar)
        End Using
      End Using
    End Get
    Set(value As Boolean)
      Using c As New SqlConnection(CADENA_CONEXION_SQLSERVER)
        c.Open()
        Using cmd As New SqlCommand("UPDATE CP_MODULOS_HABILITADOS SET CONTABILIDAD = " & IIf(value, 1, 0).ToString, c)
          cmd.ExecuteNonQuery()
        End Using
      End Using
    End Set
  End Property
End Class
''' <summary>
''' Records one row per logical table name with a version number and its dates, so schema upgrades
''' can compare a stored version with the current one.
''' </summary>
Public Class oCP_TABLAS
  Public Shared Sub CREATE(trs As SqlTransaction)
    Dim sql As String
    ' TABLA is the primary key, so a second INSERT for the same name fails; call EXISTE first and
    ' then pick INSERT or UPDATE.
    sql = "CREATE TABLE CP_TABLAS (TABLA NVARCHAR(128), VERSION INT, F_VERSION DATETIME, F_ALTA DATETIME, F_MODI DATETIME, CONSTRAINT PK_CP_TABLAS PRIMARY KEY (TABLA))"
    Using d As New SqlCommand(sql, trs.Connection, trs)
      d.ExecuteNonQuery()
    End Using
  End Sub
  ''' <summary>
  ''' When no row matches, ExecuteScalar returns Nothing, which converts to 0, so an unregistered
  ''' table reads as version 0.
  ''' </summary>
  Public Shared Function SELECT_VERSION(trs As SqlTransaction, tabla As String) As Integer
    Using d As New SqlCommand("SELECT VERSION FROM CP_TABLAS WHERE TABLA = @TABLA", trs.Connection, trs)
      d.Parameters.AddWithValue("@TABLA", tabla)
      Return (d.ExecuteScalar)
    End Using
  End Function
  Public Shared Function EXISTE(trs As SqlTransaction, tabla As String) As Boolean
    Using d As New SqlCommand("SELECT COUNT(*) FROM CP_TABLAS WHERE TABLA = @TABLA", trs.Connection, trs)
      d.Parameters.AddWithValue("@TABLA", tabla)
      If CInt(d.ExecuteScalar) > 0 Then
        Return True
      Else
        Return False
      End If
    End Using
  End Function

  ''' <summary>
  ''' F_ALTA takes the local clock time of the insert and F_MODI stays NULL until the first UPDATE.
  ''' </summary>
  Public Shared Sub INSERT(trs As SqlTransaction, tabla As String, numero_version As Integer, fecha_version As Date)
    Using d As New SqlCommand("INSERT INTO CP_TABLAS (TABLA, VERSION, F_VERSION, F_ALTA) " & _
                            "VALUES (@TABLA, @VERSION, @F_VERSION, @F_ALTA)", trs.Connection, trs)
      d.Parameters.AddWithValue("@TABLA", tabla)
      d.Parameters.AddWithValue("@VERSION", numero_version)
      d.Parameters.AddWithValue("@F_VERSION", fecha_version)
      d.Parameters.AddWithValue("@F_ALTA", Date.Now)
      d.ExecuteNonQuery()
    End Using
  End Sub

  Public Shared Sub DELETE(trs As SqlTransaction, tabla As String)
    Using d As New SqlCommand("DELETE CP_TABLAS WHERE TABLA = @TABLA", trs.Connection, trs)
      d.Parameters.AddWithValue("@TABLA", tabla)
      d.ExecuteNonQuery()
    End Using
  End Sub
  ''' <summary>
  ''' Overwrites the version and its date and stamps F_MODI with the current local time; F_ALTA
  ''' keeps its original value.
  ''' </summary>
  Public Shared Sub UPDATE(trs As SqlTransaction, tabla As String, numero_version As Integer, fecha_version As Date)
    Using d As New SqlCommand("UPDATE CP_TABLAS " & _
                            "SET VERSION = @VERSION, F_VERSION = @F_VERSION, F_MODI = @F_MODI " & _
                            "WHERE TABLA = @TABLA", trs.Connection, trs)
      d.Parameters.AddWithValue("@TABLA", tabla)
      d.Parameters.AddWithValue("@VERSION", numero_version)
      d.Parameters.AddWithValue("@F_VERSION", fecha_version)
      d.Parameters.AddWithValue("@F_MODI", Date.Now)
      d.ExecuteNonQuery()
    End Using
  End Sub

End Class
''' <summary>
''' Holds the logical name under which the CUIT table is registered in CP_TABLAS.
''' </summary>
Public Class oCP_TABLAS_INFO
  Public Const NOMBRE_TABLA_CUITS As String = "TABLA_CUITS"
End Class
''' <summary>
''' Keeps one XML settings file per CUIT in the program's current folder and exposes its elements as
''' typed shared properties.
''' </summary>
Public Class oConfiguracionLocalCUIT

  ' configuration xml
  Public Shared PATH_CONFIGURACION_XML As String
  Public Shared XmlConfiguracion As XmlDocument

  ''' <summary>
  ''' A new file starts from this template at VERSION 4 with every value empty, so the upgrade step
  ''' in Init always runs on a new file.
  ''' </summary>
  Private Shared plantilla As String = _
                       "<CONFIGURACION>" & _
                        "<VERSION>4</VERSION>" & _
                        "<SJ_ANIO></SJ_ANIO>" & _
                        "<SJ_MES></SJ_MES>" & _
                        "<SJ_LIQUIDACION></SJ_LIQUIDACION>" & _
                        "<LI_ANIO></LI_ANIO>" & _
                        "<LI_MES></LI_MES>" & _
                        "<CG_EJERCICIO></CG_EJERCICIO>" & _
                        "<PATH_CUIT></PATH_CUIT>" & _
                       "</CONFIGURACION>"

  ''' <summary>
  ''' The file name is built from the CUIT, so "20123456789" maps to CONFIGURACION_20123456789.XML
  ''' in oConfiguracionPATHs.PATH_ACTUAL.
  ''' </summary>
  Public Shared Sub Init(CUIT As String)

    PATH_CONFIGURACION_XML = oConfiguracionPATHs.PATH_ACTUAL & "\" & "CONFIGURACION_" & CUIT & ".XML"
    XmlConfiguracion = New XmlDocument

    ' A missing file is created from the template and saved right away, so the reload below finds
    ' it on disk.
    If Not System.IO.File.Exists(PATH_CONFIGURACION_XML) Then
      XmlConfiguracion.LoadXml(plantilla)
      Grabar()
    Else
      ' The read pass opens the file with FileShare.Read, so other readers can open it at the same
      ' time but no writer can.
      Using fs As FileStream = New FileStream(PATH_CONFIGURACION_XML, FileMode.Open, FileAccess.Read, FileShare.Read)
        XmlConfiguracion.Load(fs)
      End Using

    End If

    ' Starts over with an empty document and loads the file again; the properties below read only
    ' this second document.
    XmlConfiguracion = New XmlDocument

    If System.IO.File.Exists(PATH_CONFIGURACION_XML) Then
      XmlConfiguracion.Load(PATH_CONFIGURACION_XML)
    Else
      XmlConfiguracion.LoadXml(plantilla)
      Grabar()
    End If

    ' Upgrade step: a file below version 5 gets a PATH_CUIT element with empty text, is marked as
    ' version 5 and is saved. For example, a new file goes from 4 to 5 here, and the next Init
    ' reads 5 and skips this block.
    If VERSION < 5 Then
      XmlConfiguracion.ChildNodes(0).AppendChild(XmlConfiguracion.CreateElement("PATH_CUIT"))
      PATH_CUIT = ""
      VERSION = 5
      Grabar()
    End If

  End Sub

  ''' <summary>
  ''' Integer.Parse throws when the VERSION text is empty or not a number, so Init fails on a file
  ''' whose VERSION element is blank.
  ''' </summary>
  Public Shared Property VERSION As Integer
    Get
      Return Integer.Parse(XmlConfiguracion.SelectSingleNode("//VERSION").InnerText)
    End Get
    Set(value As Integer)
      XmlConfiguracion.SelectSingleNode("//VERSION").InnerText = value.ToString
    End Set
  End Property

  ''' <summary>
  ''' FileMode.Create truncates or creates the file, and FileShare.None keeps other processes out of
  ''' it while it is written.
  ''' </summary>
  Public Shared Sub Grabar()
    Using fs As FileStream = New FileStream(PATH_CONFIGURACION_XML, FileMode.Create, FileAccess.Write, FileShare.None)
      XmlConfiguracion.Save(fs)
    End Using
  End Sub

  ''' <summary>
  ''' Empty or unparseable text reads as Short.MinValue (-32768), so callers can test for that value
  ''' to see that nothing is set; the template's empty SJ_ANIO gives -32768 until a value is stored.
  ''' SJ_MES, SJ_LIQUIDACION, LI_ANIO, LI_MES and CG_EJERCICIO use the same rule.
  ''' </summary>
  Public Shared Property SJ_ANIO As Short
    Get
      Dim anio As Short
      If Not Short.TryParse(XmlConfiguracion.SelectSingleNode("//SJ_ANIO").InnerText, anio) Then
        Return Short.MinValue
      End If
      Return anio
    End Get
    Set(value As Short)
      XmlConfiguracion.SelectSingleNode("//SJ_ANIO").InnerText = value.ToString
    End Set
  End Property

  Public Shared Property SJ_MES As Short
    Get
      Dim mes As Short
      If Not Short.TryParse(XmlConfiguracion.SelectSingleNode("//SJ_MES").InnerText, mes) Then
        Return Short.MinValue
      End If
      Return mes
    End Get
    Set(value As Short)
      XmlConfiguracion.SelectSingleNode("//SJ_MES").InnerText = value.ToString
    End Set
  End Property

  Public Shared Property SJ_LIQUIDACION As Short
    Get
      Dim liquidacion As Short
      If Not Short.TryParse(XmlConfiguracion.SelectSingleNode("//SJ_LIQUIDACION").InnerText, liquidacion) Then
        Return Short.MinValue
      End If
      Return liquidacion
    End Get
    Set(value As Short)
      XmlConfiguracion.SelectSingleNode("//SJ_LIQUIDACION").InnerText = value.ToString
    End Set
  End Property

  Public Shared Property LI_ANIO As Short
    Get
      Dim anio As Short
      If Not Short.TryParse(XmlConfiguracion.SelectSingleNode("//LI_ANIO").InnerText, anio) Then
        Return Short.MinValue
      End If
      Return anio
    End Get
    Set(value As Short)
      XmlConfiguracion.SelectSingleNode("//LI_ANIO").InnerText = value.ToString
    End Set
  End Property

  Public Shared Property LI_MES As Short
    Get
      Dim mes As Short
      If Not Short.TryParse(XmlConfiguracion.SelectSingleNode("//LI_MES").InnerText, mes) Then
        Return Short.MinValue
      End If
      Return mes
    End Get
    Set(value As Short)
      XmlConfiguracion.SelectSingleNode("//LI_MES").InnerText = value.ToString
    End Set
  End Property

  Public Shared Property CG_EJERCICIO As Short
    Get
      Dim eje As Short
      If Not Short.TryParse(XmlConfiguracion.SelectSingleNode("//CG_EJERCICIO").InnerText, eje) Then
        Return Short.MinValue
      End If
      Return eje
    End Get
    Set(value As Short)
      XmlConfiguracion.SelectSingleNode("//CG_EJERCICIO").InnerText = value.ToString
    End Set
  End Property
  ''' <summary>
  ''' Returns the text as it is, so an unset path reads as an empty string rather than a marker
  ''' value.
  ''' </summary>
  Public Shared Property PATH_CUIT As String
    Get
      Return XmlConfiguracion.SelectSingleNode("//PATH_CUIT").InnerText
    End Get
    Set(value As String)
      XmlConfiguracion.SelectSingleNode("//PATH_CUIT").InnerText = value
    End Set
  End Property

End Class
Public Class oSQLServerManagement
  ''' <summary>
  ''' Connects to master with the given SQL login, creates the database and its log as files under
  ''' PathDataBase, then sets compatibility level 100 on the same connection.
  ''' </summary>
  Public Shared Sub CREATE_DATABASE(NombreServidor As String, NombreInstancia As String, PathDataBase As String, NombreBaseDatos As String, login_name As String, password As String)

    Dim scs As String
    scs = "Server=" & NombreServidor & "\" & NombreInstancia & ";Initial Catalog = master; User ID =" & login_name & "; Password =" & password

    Using c As New SqlConnection(scs)
      ' Doubling "]" keeps the name valid inside brackets; for example a]b becomes [a]]b].
      Dim nombre As String = NombreBaseDatos.Replace("]", "]]")
      ' Doubling single quotes keeps the path valid inside the FILENAME string literals; for
      ' database X in folder D:\Data the files are D:\Data\X.mdf and D:\Data\X_log.ldf.
      Dim archivo As String = (PathDataBase & "\" & NombreBaseDatos).Replace("'", "''")
      Dim sql As String
      sql = "CREATE DATABASE [" & nombre & "] ON PRIMARY " & _
        "(NAME = [" & nombre & "], " & _
        "FILENAME = '" & archivo & ".mdf', " & _
        "SIZE = 3072KB, MAXSIZE = UNLIMITED, FILEGROWTH = 1024KB) " & _
        "LOG ON (NAME = [" & nombre & "_log], " & _
        "FILENAME = '" & archivo & "_log.ldf', " & _
        "SIZE = 1024KB, " & _
        "MAXSIZE = 2048GB, " & _
        "FILEGROWTH = 10%) "

      c.Open()
      Using d As New SqlCommand(sql, c)
        d.ExecuteNonQuery()
      End Using
      Using d As New SqlCommand("ALTER DATABASE [" & nombre & "] SET COMPATIBILITY_LEVEL = 100", c)
        d.ExecuteNonQuery()
      End Using
    End Using
  End Sub
  ''' <summary>
  ''' Counts rows in master's sysdatabases for the name, using a connect timeout of
  ''' TIMEOUT_SQLSERVER, and returns True when the count is above zero.
  ''' </summary>
  Public Shared Function EXISTE_DATABASE(NombreServidor As String, NombreInstancia As String, NombreBaseDatos As String, login_name_sqlserver As String, password_sqlserver As String) As Boolean

    Dim sql As String
    sql = "SELECT COUNT(*) FROM DBO.SYSDATABASES WHERE NAME = @NOMBRE"

    Dim connection_string As String
    connection_string = String.Format("Server = {0}\{1};Initial Catalog = master; User ID ={2}; Password = {3}; Connect Timeout={4}", _
                                      NombreServidor, NombreInstancia, login_name_sqlserver, password_sqlserver, TIMEOUT_SQLSERVER)

    Using c As New SqlConnection(connection_string)
      c.Open()
      Using d As New SqlCommand(sql, c)
        d.Parameters.AddWithValue("@NOMBRE", NombreBaseDatos)
        If CInt((d.ExecuteScalar)) > 0 Then
          Return True
        Else
          Return False
        End If
      End Using
    End Using
  End Function
  ''' <summary>
  ''' Backs up the current database to a file named with the database, the date and the time, as
  ''' NAME_yyyyMMdd_HH.mm.ss.BAK. With NOINIT and SKIP the backup is appended without checks for
  ''' expired backup sets, and STATS = 10 reports progress every ten percent. Single quotes in the
  ''' folder are doubled for the string literal.
  ''' </summary>
  Public Shared Sub BACKUP_DATABASE(carpeta As String)
    Using c As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      c.Open()
      Dim sql As String
      ' database
      sql = "BACKUP DATABASE " & NOMBRE_BASE_DATOS & " " & _
            "TO DISK = '" & carpeta.Replace("'", "''") & "\" & NOMBRE_BASE_DATOS & "_" & _
            Format(Date.Today, "yyyyMMdd") & "_" & Format(Date.Now, "HH.mm.ss") & ".BAK" & "' " & _
            "WITH NOFORMAT, NOINIT, " & _
            " NAME = 'Backup " & NOMBRE_BASE_DATOS & "', " & _
            "SKIP, NOREWIND, NOUNLOAD, STATS = 10"
      ' ejecutar query
      Using cmd As New SqlCommand(sql, c)
        cmd.ExecuteNonQuery()
      End Using
    End Using
  End Sub

  Public Shared Sub CAMBIAR_PASSWORD_LOGIN(nombre_servidor As String, nombre_instancia As String, login_name As String, password As String)

    Dim cadena_conexion As String
    ' Connects with the program's own login, since login_name does not have the new password yet.
    cadena_conexion = "Server=" & nombre_servidor & "\" & nombre_instancia & ";Initial Catalog = master; User ID =" & LOGIN_NAME_SQLSERVER & "; Password =" & PASSWORD_SQLSERVER

    Dim sql As String
    ' The login goes inside brackets with "]" doubled and the new password inside an N'' literal
    ' with quotes doubled.
    sql = "USE MASTER; ALTER LOGIN [" & login_name.Replace("]", "]]") & "] WITH PASSWORD = N'" & password.Replace("'", "''") & "'"

    Using c As New SqlConnection(cadena_conexion)
      c.Open()
      Using d As New SqlCommand(sql, c)
        d.ExecuteNonQuery()
      End Using
    End Using
  End Sub

  ''' <summary>
  ''' Has no declared return type, so it returns Object: the numeric object id, or DBNull.Value when
  ''' SQL Server's OBJECT_ID finds no object of that name.
  ''' </summary>
  Public Shared Function OBJECT_ID(trs As SqlTransaction, object_name As String)
    Dim sql As String
    sql = "SELECT OBJECT_ID(@OBJETO)"
    Using c As New SqlCommand(sql, trs.Connection, trs)
      c.Parameters.AddWithValue("@OBJETO", object_name)
      Return c.ExecuteScalar
    End Using

  End Function
  ''' <summary>
  ''' Matches the index name only within the object id of the given table, so an index of the same
  ''' name on another table does not count.
  ''' </summary>
  Public Shared Function INDICES_EXISTE(trs As SqlTransaction, tabla As String, indice As String) As Boolean
    Dim sql As String
    sql = "SELECT COUNT(*) FROM SYS.INDEXES WHERE NAME = @INDICE" &
      " AND OBJECT_ID = OBJECT_ID(@TABLA)"
    Using c As New SqlCommand(sql, trs.Connection, trs)
      c.Parameters.AddWithValue("@INDICE", indice)
      c.Parameters.AddWithValue("@TABLA", tabla)
      Return CInt(c.ExecuteScalar()) > 0
    End Using
  End Function

  ''' <summary>
  ''' Searches foreign keys by name across the whole database, with no table filter.
  ''' </summary>
  Public Shared Function FOREIGN_KEY_EXISTE(trs As SqlTransaction, foreign_key As String) As Boolean
    Dim sql As String
    sql = "SELECT COUNT(*) FROM SYS.FOREIGN_KEYS WHERE NAME = @FOREIGN_KEY"
    Using c As New SqlCommand(sql, trs.Connection, trs)
      c.Parameters.AddWithValue("@FOREIGN_KEY", foreign_key)
      Return CInt(c.ExecuteScalar()) > 0
    End Using
  End Function

  ''' <summary>
  ''' INFORMATION_SCHEMA is filtered by table name alone, so a table of that name in any schema
  ''' matches.
  ''' </summary>
  Public Shared Function COLUMNA_EXISTE(trs As SqlTransaction, tabla As String, nombre_columna As String) As Boolean
    Dim sql As String
    sql = "SELECT COUNT(*) FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = @TABLA" & ' tabla logica
          " AND COLUMN_NAME = @COLUMNA"
    Using c As New SqlCommand(sql, trs.Connection, trs)
      c.Parameters.AddWithValue("@TABLA", tabla)
      c.Parameters.AddWithValue("@COLUMNA", nombre_columna)
      Return CInt(c.ExecuteScalar()) > 0
    End Using
  End Function

  ''' <summary>
  ''' Treats the table as existing when INFORMATION_SCHEMA.COLUMNS holds at least one column for
  ''' that name.
  ''' </summary>
  Public Shared Function TABLA_EXISTE(trs As SqlTransaction, tabla As String) As Boolean
    Dim sql As String
    sql = "SELECT COUNT(*) FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = @TABLA" ' tabla logica
    Using c As New SqlCommand(sql, trs.Connection, trs)
      c.Parameters.AddWithValue("@TABLA", tabla)
      Return CInt(c.ExecuteScalar()) > 0
    End Using
  End Function

  ''' <summary>
  ''' Walks every base table in the dbo schema with a cursor and runs ALTER INDEX ALL ... REBUILD on
  ''' each through dynamic SQL, leaving 20% free space per page (FILLFACTOR 80) and sorting in
  ''' tempdb.
  ''' </summary>
  Public Shared Sub ALTER_INDEX_ALL_REBUILD()
    Dim sql As String

    sql = "
      DECLARE @TableName varchar(255)
      DECLARE TableCursor CURSOR FOR
      SELECT table_name FROM information_schema.tables
      WHERE table_type = 'BASE TABLE' and table_schema='dbo'
      OPEN TableCursor
      FETCH NEXT FROM TableCursor INTO @TableName
      WHILE @@FETCH_STATUS = 0
      BEGIN
      EXEC ('ALTER INDEX ALL ON [' + @TableName +'] REBUILD WITH (FILLFACTOR = 80, SORT_IN_TEMPDB = ON,
      STATISTICS_NORECOMPUTE = ON)')
      FETCH NEXT FROM TableCursor INTO @TableName
      END
      CLOSE TableCursor
      DEALLOCATE TableCursor
      "

    Using c As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      c.Open()
      Using d As New SqlCommand(sql, c)
        ' Rebuilding every table can take a long time, so the command timeout is raised to 1200
        ' seconds (20 minutes).
        d.CommandTimeout = 1200
        d.ExecuteNonQuery()
      End Using
    End Using

  End Sub
  ''' <summary>
  ''' Walks the same set of dbo base tables as the rebuild but reorganizes their indexes in place,
  ''' which changes no fill factor or statistics options.
  ''' </summary>
  Public Shared Sub ALTER_INDEX_ALL_REORGANIZE()
    Dim sql As String
    sql = "
      DECLARE @TableName varchar(255)
      DECLARE TableCursor CURSOR FOR
      SELECT table_name FROM information_schema.tables
      WHERE table_type = 'BASE TABLE' and table_schema= 'dbo'
      OPEN TableCursor
      FETCH NEXT FROM TableCursor INTO @TableName
      WHILE @@FETCH_STATUS = 0
      BEGIN
      EXEC ('ALTER INDEX ALL ON [' + @TableName + '] REORGANIZE')
      FETCH NEXT FROM TableCursor INTO @TableName
      END
      CLOSE TableCursor
      DEALLOCATE TableCursor
      "
    Using c As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      c.Open()
      Using d As New SqlCommand(sql, c)
        d.CommandTimeout = 1200
        d.ExecuteNonQuery()
      End Using
    End Using
  End Sub
  ''' <summary>
  ''' n is put into the statement as its text, so 100 gives SET COMPATIBILITY_LEVEL = 100; brackets
  ''' around the database name have "]" doubled.
  ''' </summary>
  Public Shared Sub COMPATIBILITY_LEVEL(NombreBaseDatos As String, n As Integer)
    Using c As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      c.Open()
      Using d As New SqlCommand("ALTER DATABASE [" & NombreBaseDatos.Replace("]", "]]") & "] SET COMPATIBILITY_LEVEL = " & n.ToString.Trim, c)
        d.Parameters.AddWithValue("@P_NUMERO", n)
        d.ExecuteNonQuery()
      End Using
    End Using
  End Sub
End Class
