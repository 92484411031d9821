' Keeps a chart of accounts in SQL Server, with each row keyed by company (REGISTRO_CUIT), fiscal
' year (EJERCICIO) and a per-year number (REGISTRO). Every statement is scoped to the current
' REGISTRO_CUIT and CG_EJERCICIO values, except that the count and the import take the year or
' source as arguments. The write methods CREATE, INSERT, UPDATE and DELETE run on the caller's
' SqlTransaction connection. The readers open their own connection from CADENA_CONEXION_SQLSERVER.
' Absent integer references travel as Int32.MinValue, which the writers store as NULL and the
' readers return for NULL.
Imports System.Data.SqlClient

Public Class oCG_TABLA_CUENTAS

   ''' <summary>
   ''' Base query for listing accounts. TEXTO_BUSCAR joins code, description and type description
   ''' with +, so under SQL Server's default null handling it is NULL when any part is NULL, for
   ''' example an account whose TIPO has no CG_TIPOS_CUENTA row. The two self-joins match on company
   ''' and year as well as REGISTRO, because REGISTRO is only unique inside that pair. A parent or
   ''' adjustment account that is missing gives a NULL code rather than dropping the row.
   ''' </summary>
   Public Const SQL As String = "
      SELECT CG_TABLA_CUENTAS.*,                                  
      CG_TABLA_CUENTAS.CODIGO + CG_TABLA_CUENTAS.DESCRIPCION + CG_TIPOS_CUENTA.DESCRIPCION AS TEXTO_BUSCAR, 
      CG_TIPOS_CUENTA.DESCRIPCION AS DESCRIPCION_TIPO,
      CG_TIPOS_VALOR.DESCRIPCION AS DESCRIPCION_TIPO_VALOR,
      CUENTAS_PADRE.CODIGO AS CODIGO_CUENTA_PADRE,
      CUENTAS_AJUSTE.CODIGO AS CODIGO_CUENTA_AJUSTE
      FROM CG_TABLA_CUENTAS 
      LEFT JOIN CG_TIPOS_CUENTA ON CG_TIPOS_CUENTA.TIPO = CG_TABLA_CUENTAS.TIPO 
      LEFT JOIN CG_TIPOS_VALOR ON CG_TIPOS_VALOR.TIPO = CG_TABLA_CUENTAS.TIPO_VALOR
      LEFT JOIN CG_TABLA_CUENTAS AS CUENTAS_PADRE ON CUENTAS_PADRE.REGISTRO_CUIT = CG_TABLA_CUENTAS.REGISTRO_CUIT AND CUENTAS_PADRE.EJERCICIO = CG_TABLA_CUENTAS.EJERCICIO AND CUENTAS_PADRE.REGISTRO = CG_TABLA_CUENTAS.REGISTRO_CUENTA_SUPERIOR
      LEFT JOIN CG_TABLA_CUENTAS AS CUENTAS_AJUSTE ON CUENTAS_AJUSTE.REGISTRO_CUIT = CG_TABLA_CUENTAS.REGISTRO_CUIT AND CUENTAS_AJUSTE.EJERCICIO = CG_TABLA_CUENTAS.EJERCICIO AND CUENTAS_AJUSTE.REGISTRO = CG_TABLA_CUENTAS.REGISTRO_CUENTA_AJUSTE
      "

   ''' <summary>
   ''' Runs inside the caller's transaction. It fails if the table already exists, because there is
   ''' no existence check.
   ''' </summary>
   Public Shared Sub [CREATE](ByVal trs As SqlTransaction)
      ' Creamos tabla
      Dim sSQL As String = "CREATE TABLE CG_TABLA_CUENTAS (
                           REGISTRO_CUIT INT Not NULL, 
                           EJERCICIO SMALLINT NOT NULL, 
                           REGISTRO INT NOT NULL, 
                           CODIGO NVARCHAR(14), 
                           DESCRIPCION NVARCHAR(40), 
                           TIPO TINYINT, 
                           REGISTRO_CUENTA_SUPERIOR INT, 
                           IMPUTABLE BIT, 
                           TIPO_VALOR TINYINT, 
                           AJUSTE_AUTOMATICO BIT,
                           REGISTRO_CUENTA_AJUSTE INT,
                           F_ALTA DATETIME, 
                           F_MODI DATETIME, 
                           USUARIO NVARCHAR(30), 
                           CONSTRAINT PK_CG_TABLA_CUENTAS PRIMARY KEY CLUSTERED (REGISTRO_CUIT, EJERCICIO, REGISTRO))"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.ExecuteNonQuery()
      End Using
   End Sub

   ''' <summary>
   ''' Inserts an account and returns its REGISTRO. When registro is omitted the next number is
   ''' taken as MAX + 1 within the current company and year: existing 1, 2 and 5 give 6, and an
   ''' empty year gives 1. Pass Int32.MinValue for either reference, or Nulo for tipo_valor, to
   ''' store NULL.
   ''' </summary>
   Public Shared Function INSERT(ByVal trs As SqlTransaction, ByVal codigo As String, ByVal descripcion As String, ByVal tipo As mCG_TIPOS.CG_TiposCuentaENUM, ByVal registro_cuenta_superior As Integer, ByVal imputable As Boolean, ByVal tipo_valor As mCG_TIPOS.CG_TiposValorCuentaENUM, ByVal ajuste_automatico As Boolean, ByVal registro_cuenta_ajuste As Integer, Optional ByVal registro As Object = Nothing) As Integer
      ' Buscamos registro
      If registro Is Nothing Then
         ' UPDLOCK with HOLDLOCK keeps the range locked until the caller's transaction ends. A
         ' second insert for the same company and year then waits instead of reading the same MAX
         ' and colliding on the primary key.
         Using cmd As New SqlCommand("SELECT MAX(REGISTRO) 
                                      FROM CG_TABLA_CUENTAS WITH (UPDLOCK, HOLDLOCK) 
                                      WHERE 
                                      REGISTRO_CUIT = @REGISTRO_CUIT AND 
                                      EJERCICIO = @EJERCICIO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            Dim dr As SqlDataReader = cmd.ExecuteReader()
            If dr.Read Then
               ' MAX without GROUP BY returns one row even when nothing matches, with NULL as its
               ' value, so this branch is what starts numbering at 1.
               If Not dr(0) Is DBNull.Value Then
                  registro = CInt(dr(0)) + 1
               Else
                  registro = 1
               End If
            Else
               registro = 1
            End If
            dr.Close()
         End Using
      End If

      ' Insertamos valores
      Using cmd As New System.Data.SqlClient.SqlCommand("INSERT INTO CG_TABLA_CUENTAS (REGISTRO_CUIT, EJERCICIO, REGISTRO, CODIGO, DESCRIPCION, TIPO, REGISTRO_CUENTA_SUPERIOR, IMPUTABLE, TIPO_VALOR, AJUSTE_AUTOMATICO, REGISTRO_CUENTA_AJUSTE, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @EJERCICIO, @REGISTRO, @CODIGO, @DESCRIPCION, @TIPO, @REGISTRO_CUENTA_SUPERIOR, @IMPUTABLE, @TIPO_VALOR, @AJUSTE_AUTOMATICO, @REGISTRO_CUENTA_AJUSTE, @F_ALTA, @USUARIO)", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.Parameters.AddWithValue("@CODIGO", codigo)
         cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
         ' The enum is passed as is, so AddWithValue infers the SQL type from the enum's
         ' underlying type.
         cmd.Parameters.AddWithValue("@TIPO", tipo)
         ' Int32.MinValue is the "no parent" sentinel used throughout this class. It becomes NULL,
         ' and SELECT_REGISTRO_CUENTA_SUPERIOR turns NULL back into it.
         If registro_cuenta_superior <> Int32.MinValue Then
            cmd.Parameters.AddWithValue("@REGISTRO_CUENTA_SUPERIOR", registro_cuenta_superior)
         Else
            cmd.Parameters.AddWithValue("@REGISTRO_CUENTA_SUPERIOR", DBNull.Value)
         End If

         cmd.Parameters.AddWithValue("@IMPUTABLE", imputable)
         If tipo_valor <> mCG_TIPOS.CG_TiposValorCuentaENUM.Nulo Then
            cmd.Parameters.AddWithValue("@TIPO_VALOR", tipo_valor)
         Else
            cmd.Parameters.AddWithValue("@TIPO_VALOR", DBNull.Value)
         End If
         cmd.Parameters.AddWithValue("@AJUSTE_AUTOMATICO", ajuste_automatico)
         If registro_cuenta_ajuste <> Int32.MinValue Then
            cmd.Parameters.AddWithValue("@REGISTRO_CUENTA_AJUSTE", registro_cuenta_ajuste)
         Else
            cmd.Parameters.AddWithValue("@REGISTRO_CUENTA_AJUSTE", DBNull.Value)
         End If
         ' Creation time is the client's local clock. F_MODI stays NULL until UPDATE sets it.
         cmd.Parameters.AddWithValue("@F_ALTA", DateTime.Now)
         cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
         cmd.ExecuteNonQuery()
      End Using
      ' registro is an Object here, either the caller's value or the computed one, so it is
      ' converted back to Integer for the return.
      Return CInt(registro)
   End Function

   ''' <summary>
   ''' Rewrites the editable columns of one account identified by registro in the current company
   ''' and year. CODIGO is not in the SET list, so the account code never changes here. The sentinel
   ''' rules match INSERT. When no row matches, nothing happens and no error is raised.
   ''' </summary>
   Public Shared Sub UPDATE(ByVal trs As SqlTransaction, ByVal registro As Integer, ByVal codigo As String, ByVal descripcion As String, ByVal tipo As Byte, ByVal registro_cuenta_superior As Integer, ByVal imputable As Boolean, ByVal tipo_valor As mCG_TIPOS.CG_TiposValorCuentaENUM, ByVal ajuste_automatico As Boolean, ByVal registro_cuenta_ajuste As Integer)
      Using cmd As New System.Data.SqlClient.SqlCommand("UPDATE CG_TABLA_CUENTAS SET DESCRIPCION = @DESCRIPCION, TIPO = @TIPO, REGISTRO_CUENTA_SUPERIOR = @REGISTRO_CUENTA_SUPERIOR, IMPUTABLE = @IMPUTABLE, TIPO_VALOR = @TIPO_VALOR, AJUSTE_AUTOMATICO = @AJUSTE_AUTOMATICO, REGISTRO_CUENTA_AJUSTE = @REGISTRO_CUENTA_AJUSTE, F_MODI = @F_MODI WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.Parameters.AddWithValue("@CODIGO", codigo)
         cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
         cmd.Parameters.AddWithValue("@TIPO", tipo)

         If registro_cuenta_superior <> Int32.MinValue Then
            cmd.Parameters.AddWithValue("@REGISTRO_CUENTA_SUPERIOR", registro_cuenta_superior)
         Else
            cmd.Parameters.AddWithValue("@REGISTRO_CUENTA_SUPERIOR", DBNull.Value)
         End If

         cmd.Parameters.AddWithValue("@IMPUTABLE", imputable)
         If tipo_valor <> mCG_TIPOS.CG_TiposValorCuentaENUM.Nulo Then
            cmd.Parameters.AddWithValue("@TIPO_VALOR", tipo_valor)
         Else
            cmd.Parameters.AddWithValue("@TIPO_VALOR", DBNull.Value)
         End If

         cmd.Parameters.AddWithValue("@AJUSTE_AUTOMATICO", ajuste_automatico)
         If registro_cuenta_ajuste <> Int32.MinValue Then
            cmd.Parameters.AddWithValue("@REGISTRO_CUENTA_AJUSTE", registro_cuenta_ajuste)
         Else
            cmd.Parameters.AddWithValue("@REGISTRO_CUENTA_AJUSTE", DBNull.Value)
         End If
         ' Stamps the modification time from the client's local clock.
         cmd.Parameters.AddWithValue("@F_MODI", DateTime.Now)
         cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
         cmd.ExecuteNonQuery()
      End Using


   End Sub

   ''' <summary>
   ''' Removes only the one row. Accounts that name it as parent or adjustment account keep that
   ''' number, and the base query then shows NULL for the referenced code.
   ''' </summary>
   Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal registro As Integer)
      Using cmd As New System.Data.SqlClient.SqlCommand("DELETE FROM CG_TABLA_CUENTAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@EJERCICIO", CG_Module1.CG_EJERCICIO)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
   End Sub

   ''' <summary>
   ''' Checks whether the code is used in the current company and year. It uses its own connection,
   ''' so it does not take part in the caller's SqlTransaction.
   ''' </summary>
   Public Shared Function EXISTE(ByVal codigo As String) As Boolean
      Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM CG_TABLA_CUENTAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND CODIGO = @CODIGO", cn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@EJERCICIO", CG_Module1.CG_EJERCICIO)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            ' COUNT(*) always returns one row with an integer, so the conversion to Long cannot
            ' see Nothing.
            Dim cantidad As Long = CLng(cmd.ExecuteScalar())
            Return cantidad > 0
         End Using
      End Using
   End Function

   ''' <summary>
   ''' Looks up REGISTRO by code and returns Int32.MinValue when the code is absent. If several rows
   ''' share the code, whichever row the server returns first wins.
   ''' </summary>
   Public Shared ReadOnly Property REGISTRO(ByVal codigo As String) As Integer
      Get
         Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT REGISTRO FROM CG_TABLA_CUENTAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND CODIGO = @CODIGO", cn)
               cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
               cmd.Parameters.AddWithValue("@EJERCICIO", CG_Module1.CG_EJERCICIO)
               cmd.Parameters.AddWithValue("@CODIGO", codigo)
               Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
               If dr.Read Then
                  Return dr(0)
               Else
                  Return Int32.MinValue
               End If
            End Using
         End Using
      End Get
   End Property

   ''' <summary>
   ''' Returns Nothing when no row matches. The scalar is converted to String implicitly.
   ''' </summary>
   Public Shared Function SELECT_CODIGO(ByVal registro As Integer) As String
      Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         Using cmd As New SqlClient.SqlCommand("SELECT CODIGO FROM CG_TABLA_CUENTAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", cn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@EJERCICIO", CG_Module1.CG_EJERCICIO)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            Return cmd.ExecuteScalar()
         End Using
      End Using
   End Function

   ''' <summary>
   ''' The caller must pass a registro that exists. Read's result is not checked, so reading column
   ''' 0 with no row raises an exception. A NULL parent comes back as Int32.MinValue, matching how
   ''' INSERT and UPDATE encode it.
   ''' </summary>
   Public Shared Function SELECT_REGISTRO_CUENTA_SUPERIOR(ByVal registro As Integer) As Integer
      Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         Using cmd As New SqlClient.SqlCommand("SELECT REGISTRO_CUENTA_SUPERIOR FROM CG_TABLA_CUENTAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", cn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@EJERCICIO", CG_Module1.CG_EJERCICIO)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
            dr.Read()
            Dim registro_cuenta_superior As Integer
            If Not dr(0) Is DBNull.Value Then
               registro_cuenta_superior = dr(0)
            Else
               registro_cuenta_superior = Int32.MinValue
            End If
            dr.Close()
            Return registro_cuenta_superior
         End Using
      End Using
   End Function

   ''' <summary>
   ''' Works like the REGISTRO property but closes the reader, and it also maps a NULL value to
   ''' Int32.MinValue. For example, code "1.1.01" stored with REGISTRO 7 returns 7, and an unknown
   ''' code returns Int32.MinValue.
   ''' </summary>
   Public Shared Function SELECT_REGISTRO(ByVal codigo As String) As Integer
      Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         Using cmd As New SqlClient.SqlCommand("SELECT REGISTRO FROM CG_TABLA_CUENTAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND CODIGO = @CODIGO", cn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@EJERCICIO", CG_Module1.CG_EJERCICIO)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
            Dim registro As Integer
            ' AndAlso keeps dr(0) from being read when there is no row.
            If dr.Read() AndAlso Not dr(0) Is DBNull.Value Then
               registro = dr(0)
            Else
               registro = Int32.MinValue
            End If
            dr.Close()
            Return registro
         End Using
      End Using
   End Function

   ''' <summary>
   ''' Returns Nothing when the account does not exist.
   ''' </summary>
   Public Shared Function SELECT_DESCRIPCION(ByVal registro As Integer) As String
      Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         Using cmd As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM CG_TABLA_CUENTAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", cn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@EJERCICIO", CG_Module1.CG_EJERCICIO)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            Return cmd.ExecuteScalar()
         End Using
      End Using
   End Function

   ''' <summary>
   ''' A missing row makes ExecuteScalar return Nothing, which the implicit conversion turns into
   ''' False. Callers cannot tell "not imputable" apart from "not found".
   ''' </summary>
   Public Shared Function SELECT_IMPUTABLE(ByVal registro As Integer) As Boolean
      Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         Using cmd As New SqlClient.SqlCommand("SELECT IMPUTABLE FROM CG_TABLA_CUENTAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", cn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@EJERCICIO", CG_Module1.CG_EJERCICIO)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            Return cmd.ExecuteScalar()
         End Using
      End Using
   End Function

   ''' <summary>
   ''' A missing row yields Nothing, which converts to the enum's zero value.
   ''' </summary>
   Public Shared Function SELECT_TIPO(ByVal registro As Integer) As mCG_TIPOS.CG_TiposCuentaENUM
      Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         Using cmd As New SqlClient.SqlCommand("SELECT TIPO FROM CG_TABLA_CUENTAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", cn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@EJERCICIO", CG_Module1.CG_EJERCICIO)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            Return cmd.ExecuteScalar()
         End Using
      End Using
   End Function

   ''' <summary>
   ''' Counts accounts for the given year rather than CG_EJERCICIO, so it can test whether another
   ''' year already has a chart before importing.
   ''' </summary>
   Public Shared Function SELECT_CANTIDAD_CUENTAS_EJERCICIO(ByVal ejercicio As Integer) As Integer
      Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM CG_TABLA_CUENTAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO", cn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@EJERCICIO", ejercicio)
            Return cmd.ExecuteScalar()
         End Using
      End Using
   End Function

   ''' <summary>
   ''' A missing row converts to False, as in SELECT_IMPUTABLE.
   ''' </summary>
   Public Shared Function SELECT_AJUSTE_AUTOMATICO(ByVal registro As Integer) As Boolean
      Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         Using cmd As New SqlClient.SqlCommand("SELECT AJUSTE_AUTOMATICO FROM CG_TABLA_CUENTAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", cn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@EJERCICIO", CG_Module1.CG_EJERCICIO)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            Return cmd.ExecuteScalar()
         End Using
      End Using
   End Function

   ''' <summary>
   ''' Same pattern and same precondition as SELECT_REGISTRO_CUENTA_SUPERIOR, applied to the
   ''' adjustment account reference.
   ''' </summary>
   Public Shared Function SELECT_REGISTRO_CUENTA_AJUSTE(ByVal registro As Integer) As Integer
      Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         Using cmd As New SqlClient.SqlCommand("SELECT REGISTRO_CUENTA_AJUSTE FROM CG_TABLA_CUENTAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", cn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@EJERCICIO", CG_Module1.CG_EJERCICIO)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
            dr.Read()
            Dim registro_cuenta_ajuste As Integer
            If Not dr(0) Is DBNull.Value Then
               registro_cuenta_ajuste = dr(0)
            Else
               registro_cuenta_ajuste = Int32.MinValue
            End If
            dr.Close()
            Return registro_cuenta_ajuste
         End Using
      End Using
   End Function

   ''' <summary>
   ''' Replaces the current company and year's chart with a copy of another company and year's
   ''' chart. The two statements run on a plain connection without a transaction, so each one
   ''' commits by itself.
   ''' </summary>
   Public Shared Sub IMPORTAR_EJERCICIO_COPIA_COMPLETA(ByVal registro_cuit_desde As Integer, ByVal ejercicio_desde As Integer)
      Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         ' Borramos cuentas del ejercicio (por las dudas ya hubiese cuentas)
         Using cmd As New SqlCommand("DELETE FROM CG_TABLA_CUENTAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO", cn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@EJERCICIO", CInt(CG_EJERCICIO))
            cmd.ExecuteNonQuery()
         End Using

         ' Copiamos toda la tabla
         Dim sSQL As String = "INSERT INTO CG_TABLA_CUENTAS (REGISTRO_CUIT, EJERCICIO, REGISTRO, CODIGO, DESCRIPCION, TIPO, REGISTRO_CUENTA_SUPERIOR, IMPUTABLE, TIPO_VALOR, AJUSTE_AUTOMATICO, REGISTRO_CUENTA_AJUSTE) SELECT @REGISTRO_CUIT, @EJERCICIO, REGISTRO, CODIGO, DESCRIPCION, TIPO, REGISTRO_CUENTA_SUPERIOR, IMPUTABLE, TIPO_VALOR, AJUSTE_AUTOMATICO, REGISTRO_CUENTA_AJUSTE FROM CG_TABLA_CUENTAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT_DESDE And EJERCICIO = @EJERCICIO_DESDE"
         Using cmd As New SqlCommand(sSQL, cn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            ' EJERCICIO is SMALLINT in the table, so the year is sent as Integer and the server
            ' narrows it on insert.
            cmd.Parameters.AddWithValue("@EJERCICIO", CInt(CG_EJERCICIO))
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT_DESDE", registro_cuit_desde)
            cmd.Parameters.AddWithValue("@EJERCICIO_DESDE", ejercicio_desde)
            cmd.ExecuteNonQuery()
         End Using
      End Using
   End Sub

End Class
