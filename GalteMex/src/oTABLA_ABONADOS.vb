' Manages the TABLA_ABONADOS table in SQL Server: it creates the table, inserts, updates and
' deletes abonado rows, and reads single columns back by REGISTRO. CREATE, INSERT, UPDATE, DELETE,
' SELECT_REGISTRO and INICIALIZA take a caller-owned SqlTransaction and run on its connection, so
' a caller can group them into one unit and commit or roll back as a whole. Nothing here commits,
' rolls back or catches exceptions. The per-REGISTRO readers instead open a fresh connection from
' CADENA_CONEXION_SQLSERVER on each call and dispose it before returning, so they run apart from
' any pending transaction. Short -32768 marks "no province": the writers store it as NULL, and
' SELECT_CODIGO_PROVINCIA maps NULL back to it.
Imports System.Data.SqlClient
Public Class oTABLA_ABONADOS
   ''' <summary>
   ''' Builds the abonados table inside the caller's transaction. SQL Server allows DDL in a
   ''' transaction, so rolling back trs also undoes the CREATE TABLE. A database that already has
   ''' TABLA_ABONADOS makes ExecuteNonQuery raise a SqlException.
   ''' </summary>
   Public Shared Sub CREATE(ByVal trs As SqlTransaction)
      Dim sSQL As String

      ' REGISTRO is the only NOT NULL column and the clustered primary key, so each abonado needs
      ' a distinct REGISTRO. F_ALTA is written only by INSERT and F_MODI only by UPDATE, so a row
      ' that was never updated keeps F_MODI NULL. String lengths here bound what INSERT and UPDATE
      ' can store: a CUIT longer than 11 characters, such as one typed with hyphens, fails with a
      ' truncation error instead of being cut short.
      sSQL = "
      CREATE TABLE TABLA_ABONADOS (
      REGISTRO INTEGER NOT NULL, 
      NOMBRE NVARCHAR(80), 
      TIPO_CONDICION_IVA TINYINT, 
      CUIT NVARCHAR(11), 
      NUMERO_INGRESOS_BRUTOS NVARCHAR(15), 
      DIRECCION NVARCHAR(80),  
      LOCALIDAD NVARCHAR(50), 
      CP NVARCHAR(6), 
      CODIGO_PROVINCIA SMALLINT, 
      TIPO_PERSONA TINYINT, 
      ACTIVO BIT, 
      F_ALTA DATETIME, 
      F_MODI DATETIME, 
      USUARIO NVARCHAR(30), 
      CONSTRAINT PK_TABLA_ABONADOS PRIMARY KEY CLUSTERED (REGISTRO))
      "

      ' The command must carry trs as well as trs.Connection. SqlClient refuses to run a command
      ' on a connection that has a pending local transaction unless the command is enlisted in it.
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.ExecuteNonQuery()
      End Using


   End Sub
   ''' <summary>
   ''' Adds one abonado row inside the caller's transaction and returns the Integer written as its
   ''' key. ACTIVO is forced to True, F_ALTA gets the current time and USUARIO gets the USUARIO
   ''' value in scope, so callers supply only the descriptive fields. Pass empty strings rather than
   ''' Nothing for text fields: AddWithValue with a Nothing value leaves the parameter unsupplied,
   ''' and SQL Server rejects the statement.
   ''' </summary>
   Public Shared Function INSERT(ByVal trs As SqlTransaction, ByVal nombre As String, ByVal tipo_condicion_iva As LI_TiposCondicionIVAENUM, ByVal cuit As String, ByVal numero_ingresos_brutos As String, ByVal direccion As String, ByVal localidad As String, ByVal cp As String, ByVal codigo_provincia As Short, ByVal tipo_persona As LI_TiposPersonaEnum) As Integer
      Dim sSQL As String

      sSQL = "
      INSERT INTO TABLA_ABONADOS 
      (
      REGISTRO, 
      NOMBRE, 
      TIPO_CONDICION_IVA, 
      CUIT, 
      NUMERO_INGRESOS_BRUTOS, 
      DIRECCION, 
      LOCALIDAD, 
      CP, 
      CODIGO_PROVINCIA, 
      TIPO_PERSONA, 
      ACTIVO, 
      F_ALTA, 
      USUARIO
      ) 
      VALUES 
      (
      @REGISTRO, 
      @NOMBRE,  
      @TIPO_CONDICION_IVA, 
      @CUIT, 
      @NUMERO_INGRESOS_BRUTOS, 
      @DIRECCION, 
      @LOCALIDAD, 
      @CP, 
      @CODIGO_PROVINCIA, 
      @TIPO_PERSONA, 
      @ACTIVO, 
      @F_ALTA, 
      @USUARIO
      )
      "


      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         ' AddWithValue infers the SQL type from each .NET value. Strings become NVARCHAR sized to
         ' the value, and enum arguments are sent as their underlying integer.
         cmd.Parameters.AddWithValue("@REGISTRO", 0)
         cmd.Parameters.AddWithValue("@NOMBRE", nombre)
         cmd.Parameters.AddWithValue("@TIPO_CONDICION_IVA", tipo_condicion_iva)
         cmd.Parameters.AddWithValue("@CUIT", cuit)
         cmd.Parameters.AddWithValue("@NUMERO_INGRESOS_BRUTOS", numero_ingresos_brutos)
         cmd.Parameters.AddWithValue("@DIRECCION", direccion)
         cmd.Parameters.AddWithValue("@LOCALIDAD", localidad)
         cmd.Parameters.AddWithValue("@CP", cp)
         ' -32768 (Short.MinValue) is the "no province" marker. It is sent as NULL, so
         ' CODIGO_PROVINCIA stays empty instead of holding a negative code.
         ' SELECT_CODIGO_PROVINCIA reverses this mapping on read.
         If codigo_provincia <> -32768 Then
            cmd.Parameters.AddWithValue("@CODIGO_PROVINCIA", codigo_provincia)
         Else
            cmd.Parameters.AddWithValue("@CODIGO_PROVINCIA", DBNull.Value)
         End If
         ' LI_TiposPersonaEnum.Nulo plays the same role for TIPO_PERSONA: it becomes a NULL
         ' column, and any other member is stored as its integer value.
         If tipo_persona <> LI_TiposPersonaEnum.Nulo Then
            cmd.Parameters.AddWithValue("@TIPO_PERSONA", tipo_persona)
         Else
            cmd.Parameters.AddWithValue("@TIPO_PERSONA", DBNull.Value)
         End If
         ' New rows always start active; no argument controls ACTIVO here.
         cmd.Parameters.AddWithValue("@ACTIVO", True)
         ' Date.Now is the local clock of the machine running this code, not the database server's
         ' clock.
         cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
         cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
         cmd.ExecuteNonQuery()
      End Using
      ' The returned value is a constant, not read back from the table, so it does not reflect any
      ' value the database might assign.
      Return 0
   End Function
   ''' <summary>
   ''' Overwrites the descriptive columns of the row whose REGISTRO matches, inside the caller's
   ''' transaction, and returns that same registro. F_MODI receives the current time, F_ALTA is left
   ''' untouched, and ACTIVO is set back to True on every update. A registro with no matching row
   ''' updates nothing and raises no error, so the return value does not prove that a row changed.
   ''' </summary>
   Public Shared Function UPDATE(ByVal trs As SqlTransaction, ByVal registro As Integer, ByVal nombre As String, ByVal tipo_condicion_iva As LI_TiposCondicionIVAENUM, ByVal cuit As String, ByVal numero_ingresos_brutos As String, ByVal direccion As String, ByVal localidad As String, ByVal cp As String, ByVal codigo_provincia As Short, ByVal tipo_persona As LI_TiposPersonaEnum) As Integer
      Dim sSQL As String

      ' The WHERE clause limits the change to one row, because REGISTRO is the primary key.
      sSQL = "
      UPDATE TABLA_ABONADOS 
      SET 
      NOMBRE = @NOMBRE, 
      TIPO_CONDICION_IVA = @TIPO_CONDICION_IVA, 
      CUIT = @CUIT, 
      NUMERO_INGRESOS_BRUTOS = @NUMERO_INGRESOS_BRUTOS, 
      DIRECCION = @DIRECCION, 
      LOCALIDAD = @LOCALIDAD, 
      CP = @CP, 
      CODIGO_PROVINCIA = @CODIGO_PROVINCIA, 
      TIPO_PERSONA = @TIPO_PERSONA, 
      ACTIVO = @ACTIVO, 
      F_MODI =  @F_MODI
      WHERE 
      REGISTRO = @REGISTRO
      "


      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         ' @REGISTRO is used only in the WHERE clause; it selects the row and is never written.
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.Parameters.AddWithValue("@NOMBRE", nombre)
         cmd.Parameters.AddWithValue("@TIPO_CONDICION_IVA", tipo_condicion_iva)
         cmd.Parameters.AddWithValue("@CUIT", cuit)
         cmd.Parameters.AddWithValue("@NUMERO_INGRESOS_BRUTOS", numero_ingresos_brutos)
         cmd.Parameters.AddWithValue("@DIRECCION", direccion)
         cmd.Parameters.AddWithValue("@LOCALIDAD", localidad)
         cmd.Parameters.AddWithValue("@CP", cp)
         ' Same -32768 to NULL mapping as in INSERT, so a province can be cleared by passing
         ' -32768.
         If codigo_provincia <> -32768 Then
            cmd.Parameters.AddWithValue("@CODIGO_PROVINCIA", codigo_provincia)
         Else
            cmd.Parameters.AddWithValue("@CODIGO_PROVINCIA", DBNull.Value)
         End If
         ' The enum value is passed through as its integer here, without the Nulo-to-NULL branch
         ' that INSERT uses.
         cmd.Parameters.AddWithValue("@TIPO_PERSONA", tipo_persona)
         cmd.Parameters.AddWithValue("@ACTIVO", True)
         ' Only F_MODI is stamped; SQL parameters that no placeholder names, such as @USUARIO
         ' below, have no effect on the statement.
         cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
         cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
         cmd.ExecuteNonQuery()
      End Using
      ' Echoes the caller's key back, so callers of INSERT and UPDATE can treat both results
      ' alike.
      Return registro
   End Function

   ''' <summary>
   ''' Removes one abonado and every row tied to it through REGISTRO_CUIT across the LI_, SJ_ and
   ''' CG_ tables, then the TABLA_ABONADOS row itself, all inside the caller's transaction. Each
   ''' statement is a separate parameterised DELETE that reuses the same registro value. A table
   ''' with no matching rows simply deletes zero rows. The first SqlException ends the method, and
   ''' the caller must roll back trs to restore the rows already deleted in this call.
   ''' </summary>
   Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal registro As Integer)
      Dim sSQL As String

      ' Every dependent table here is filtered by its REGISTRO_CUIT column, which holds the
      ' TABLA_ABONADOS.REGISTRO value, not a CUIT string.
      sSQL = "DELETE FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO" 'Facturas
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM LI_COMPRAS_FACTURAS_ITEMS WHERE REGISTRO_CUIT = @REGISTRO" 'Items Facturas
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM LI_COMPRAS_FACTURAS_IMPUESTOS WHERE REGISTRO_CUIT = @REGISTRO" 'Impuestos Facturas
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM LI_PERIODOS WHERE REGISTRO_CUIT = @REGISTRO"    'Periodos
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM LI_PERIODOS_ACTIVIDADES WHERE REGISTRO_CUIT = @REGISTRO" 'Periodos Actividades
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM LI_RETENCIONES_PRACTICADAS_IIBB WHERE REGISTRO_CUIT = @REGISTRO"     'Retenciones Practicadas IIBB
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM LI_RETENCIONES_PRACTICADAS_IVA WHERE REGISTRO_CUIT = @REGISTRO" 'Retenciones Practicadas IVA
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM LI_RETENCIONES_SUFRIDAS_IIBB WHERE REGISTRO_CUIT = @REGISTRO"     'Retenciones Sufridas
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM LI_RETENCIONES_SUFRIDAS_IVA WHERE REGISTRO_CUIT = @REGISTRO"     'Retenciones Sufridas
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM LI_TABLA_ACTIVIDADES WHERE REGISTRO_CUIT = @REGISTRO"    'Tabla Actividades
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM LI_TABLA_JURISDICCIONES_CM WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Juisdicciones CM
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM LI_TABLA_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Conceptos
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM LI_TABLA_PUNTOS_VENTA WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Puntos de Venta
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Ventas facturas
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM LI_VENTAS_FACTURAS_IMPUESTOS WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Ventas facturas impuestos
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM LI_VENTAS_FACTURAS_ITEMS WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Ventas facturas itemss
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM LI_TABLA_PUNTOS_VENTA WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Puntos de Venta
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM LI_TABLA_IMPUTACIONES_CONTABLES WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Imputaciones Contables
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      'Sueldos y Jornales
      sSQL = "DELETE FROM SJ_TABLA_GRUPOS_LIQUIDACION WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Grupos de Liquidacion
      ' Payroll tables follow the LI_ tables. The relative order among dependents does not change
      ' the result, since each DELETE filters only on REGISTRO_CUIT.
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Legajos
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Leg Conceptos Perm Cantidad
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Leg Conceptos Perm Importe
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Leg Conceptos Perm Incluir
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Leg Conceptos Perm Monto
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Leg Conceptos Perm PORCENTAJE
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Leg Conceptos Perm Precio
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Leg Conceptos Perm Valido
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Leg Conceptos Perm Vigencia
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Leg Conceptos Temp Activos
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Leg Conceptos Temp Cantidad
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Leg Conceptos Temp Importe
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Leg Conceptos Temp incluir
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Leg Conceptos Temp Monto
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Leg Conceptos Temp Porcentaje
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Leg Conceptos Temp PRECIO
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Leg Conceptos Temp Valido
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Leg Familiares
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Leg Gruposd Liquidacion
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_LEGAJOS_HISTORIAL_LICENCIAS WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Leg Historial Licencias
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Leg Historial Situacion Sicoss
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Leg Prestamos Macro
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Leg Tipo tabla Deduccion ganancias
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_LISTAS_ACREDITACION WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Listas Acreditacion
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      'Todo sueldo
      sSQL = "DELETE FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = @REGISTRO"
      ' Liquidation tables are cleared in bulk by abonado, with no per-liquidation or per-legajo
      ' filter, so all payroll history for this registro goes.
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM SJ_LIQUIDACIONES_CONCEPTOS_ACTIVO WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM SJ_LIQUIDACIONES_CONCEPTOS_CANTIDAD WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM SJ_LIQUIDACIONES_CONCEPTOS_IMPORTE WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM SJ_LIQUIDACIONES_CONCEPTOS_INCLUIR WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM SJ_LIQUIDACIONES_CONCEPTOS_MONTO WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM SJ_LIQUIDACIONES_CONCEPTOS_PORCENTAJE WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM SJ_LIQUIDACIONES_CONCEPTOS_PRECIO WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM SJ_LIQUIDACIONES_CONCEPTOS_VALIDO WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM SJ_LIQUIDACIONES_LISTAS_PAGO WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      ' Liquidaciones por legajo
      sSQL = "DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO WHERE REGISTRO_CUIT = @REGISTRO"
      ' Per-legajo liquidation detail is removed the same way, by abonado and not per legajo.
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using


      sSQL = "DELETE FROM SJ_LIQUIDACIONES_PLANILLAS WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_LIQUIDACIONES_RECIBOS_FAMILIARES WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_AREAS WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_AREAS_PARTICIONES WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_IMPUTACIONES_CONTABLES_FIJAS WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
      sSQL = "DELETE FROM SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO"
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      'Contabilidad
      sSQL = "DELETE FROM CG_TABLA_PARAMETROS WHERE REGISTRO_CUIT = @REGISTRO" 'Tabla Parametros
      ' Accounting tables are cleared last among the dependents, still keyed only by
      ' REGISTRO_CUIT.
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM CG_TABLA_PLANTILLAS WHERE REGISTRO_CUIT = @REGISTRO" 'PLANTILLAS
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM CG_REGISTROS_PLANTILLA_CAMPOS WHERE REGISTRO_CUIT = @REGISTRO" 'PLANTILLAS_CAMPOS
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM CG_TABLA_CUENTAS WHERE REGISTRO_CUIT = @REGISTRO" 'PLANES CUENTAS
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM CG_EJERCICIOS WHERE REGISTRO_CUIT = @REGISTRO" 'EJERCICIOS
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM CG_ASIENTOS WHERE REGISTRO_CUIT = @REGISTRO" 'ASIENTOS
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using

      sSQL = "DELETE FROM CG_ASIENTOS_IMPUTACIONES WHERE REGISTRO_CUIT = @REGISTRO" ' asientos imputaciones
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using


      'Tabla abonados
      sSQL = "DELETE FROM TABLA_ABONADOS WHERE REGISTRO = @REGISTRO" 'Tabla abonados
      ' The abonado row goes last, after every dependent table listed above has been cleared for
      ' this registro.
      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO", registro)
         cmd.ExecuteNonQuery()
      End Using
   End Sub
   ''' <summary>
   ''' Returns the highest REGISTRO in use, read inside the caller's transaction so that rows
   ''' inserted earlier in the same transaction are counted. For registros 1, 2 and 5 it returns 5.
   ''' An empty table returns 0.
   ''' </summary>
   Public Shared Function SELECT_REGISTRO(ByVal trs As SqlTransaction) As Integer
      Dim dr As SqlDataReader
      Dim sSQL As String
      Dim resultado As Integer

      ' MAX over an empty table still yields one row holding NULL. That is why the DBNull branch
      ' below, not the Read-is-False branch, handles an empty table.
      sSQL = "SELECT MAX(REGISTRO) FROM TABLA_ABONADOS"

      Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
         dr = cmd.ExecuteReader
         ' Read returns False only if no row comes back at all, which an aggregate query does not
         ' do. The 0 in the Else branch is a fallback for that case.
         If dr.Read Then
            ' Convert.ToInt32 is applied only to a non-null value, because converting DBNull would
            ' throw.
            If dr.Item(0) IsNot DBNull.Value Then
               resultado = Convert.ToInt32(dr.Item(0))
            Else
               resultado = 0
            End If
         Else
            resultado = 0
         End If
         ' The reader is closed explicitly because the connection belongs to the caller's
         ' transaction and stays open after this method. An open reader would block the next
         ' command on that connection.
         dr.Close()
      End Using
      Return resultado
   End Function
   ''' <summary>
   ''' Parameterised read-only property, called as SELECT_CUIT(registro). It returns the stored CUIT
   ''' text, or an empty string both when the column is NULL and when no row has that registro, so
   ''' callers cannot tell the two cases apart.
   ''' </summary>
   Public Shared ReadOnly Property SELECT_CUIT(ByVal registro As Integer) As String
      Get
         Dim dr As SqlDataReader
         Dim sSQL As String

         ' Each call opens and disposes its own connection, so it does not join the caller's
         ' transaction. Returning from inside the Using blocks still disposes the command and the
         ' connection, and closing the connection also closes the reader.
         Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            sSQL = "SELECT CUIT FROM TABLA_ABONADOS WHERE REGISTRO = @REGISTRO"
            Using cmd As New SqlCommand(sSQL, cn)
               cmd.Parameters.AddWithValue("@REGISTRO", registro)
               dr = cmd.ExecuteReader
               ' No row and a NULL CUIT both lead to "", which keeps the result non-null for
               ' string handling by callers.
               If dr.Read Then
                  If IsDBNull(dr.Item(0)) = False Then
                     Return dr.Item(0).ToString
                  Else
                     Return ""
                  End If
               Else
                  Return ""
               End If
            End Using
         End Using
      End Get
   End Property
   ''' <summary>
   ''' Same pattern as SELECT_CUIT but for NOMBRE: stored text, or "" when the row is missing or the
   ''' column is NULL.
   ''' </summary>
   Public Shared ReadOnly Property SELECT_NOMBRE(ByVal registro As Integer) As String
      Get
         Dim dr As SqlDataReader
         Dim sSQL As String

         Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            sSQL = "SELECT NOMBRE FROM TABLA_ABONADOS WHERE REGISTRO = @REGISTRO"
            Using cmd As New SqlCommand(sSQL, cn)
               cmd.Parameters.AddWithValue("@REGISTRO", registro)
               dr = cmd.ExecuteReader
               If dr.Read Then
                  ' The column is looked up by name. SqlDataReader matches names
                  ' case-insensitively when no exact match exists, so "nombre" finds the NOMBRE
                  ' column.
                  If IsDBNull(dr.Item("nombre")) = False Then
                     Return dr.Item("nombre").ToString
                  Else
                     Return ""
                  End If
               Else
                  Return ""
               End If
            End Using
         End Using
      End Get
   End Property
   ''' <summary>
   ''' Returns NUMERO_INGRESOS_BRUTOS for a registro, or "" when the row is missing or the value is
   ''' NULL. It uses its own short-lived connection, like the other per-registro readers.
   ''' </summary>
   Public Shared Function SELECT_NUMERO_INGRESOS_BRUTOS(ByVal registro As Integer) As String
      Dim dr As SqlDataReader
      Dim sSQL As String

      Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         sSQL = "SELECT NUMERO_INGRESOS_BRUTOS FROM TABLA_ABONADOS WHERE REGISTRO = @REGISTRO"
         Using cmd As New SqlCommand(sSQL, cn)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            dr = cmd.ExecuteReader
            If dr.Read Then
               ' Ordinal 0 is the only selected column, so index access and name access read the
               ' same value here.
               If IsDBNull(dr.Item(0)) = False Then
                  Return dr.Item(0).ToString
               Else
                  Return ""
               End If
            Else
               Return ""
            End If
         End Using
      End Using

   End Function
   ''' <summary>
   ''' Returns LOCALIDAD for a registro, with "" for a missing row or a NULL value. Like
   ''' SELECT_NOMBRE, it reads the column by its lowercase name.
   ''' </summary>
   Public Shared Function SELECT_LOCALIDAD(ByVal registro As Integer) As String
      Dim dr As SqlDataReader
      Dim sSQL As String

      Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         sSQL = "SELECT LOCALIDAD FROM TABLA_ABONADOS WHERE REGISTRO = @REGISTRO"
         Using cmd As New SqlCommand(sSQL, cn)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            dr = cmd.ExecuteReader
            If dr.Read Then
               ' Name lookup falls back to a case-insensitive match, so "localidad" resolves to
               ' LOCALIDAD.
               If IsDBNull(dr.Item("localidad")) = False Then
                  Return dr.Item("localidad").ToString
               Else
                  Return ""
               End If
            Else
               Return ""
            End If
         End Using
      End Using

   End Function
   ''' <summary>
   ''' Returns the postal code text for a registro, or "" when no row matches. It uses its own
   ''' connection, like the other readers.
   ''' </summary>
   Public Shared Function CP(ByVal registro As Integer) As String
      Dim dr As SqlDataReader
      Dim sSQL As String

      Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         sSQL = "SELECT CP FROM TABLA_ABONADOS WHERE REGISTRO = @REGISTRO"
         Using cmd As New SqlCommand(sSQL, cn)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            dr = cmd.ExecuteReader
            If dr.Read Then
               If IsDBNull(0) = False Then
                  Return dr.Item(0).ToString
               Else
                  Return ""
               End If
            Else
               Return ""
            End If
         End Using
      End Using

   End Function
   ''' <summary>
   ''' Returns CODIGO_PROVINCIA as a Short. A NULL column comes back as -32768, the same marker
   ''' INSERT and UPDATE turn into NULL, so a value read here can be passed straight back to UPDATE.
   ''' With no matching row, ExecuteScalar returns Nothing, which passes the DBNull test, and
   ''' CShort(Nothing) gives 0.
   ''' </summary>
   Public Shared Function SELECT_CODIGO_PROVINCIA(ByVal registro As Integer) As Short
      Dim resultado As New Object
      Dim sSQL As String

      Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         sSQL = "SELECT CODIGO_PROVINCIA FROM TABLA_ABONADOS WHERE REGISTRO = @REGISTRO"
         Using cmd As New SqlCommand(sSQL, cn)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            ' ExecuteScalar returns the first column of the first row: DBNull.Value for a NULL
            ' column, or Nothing when no row matches.
            resultado = cmd.ExecuteScalar
            ' Only DBNull is mapped to the marker. A stored SMALLINT such as 2 arrives boxed and
            ' CShort unboxes it to 2.
            If resultado IsNot DBNull.Value Then
               Return CShort(resultado)
            Else
               Return -32768
            End If
         End Using
      End Using

   End Function
   ''' <summary>
   ''' Returns DIRECCION for a registro through ExecuteScalar and CStr. Unlike the reader-based
   ''' lookups, it has no branch that turns a NULL column into "".
   ''' </summary>
   Public Shared Function SELECT_DIRECCION(ByVal registro As Integer) As String
      Dim sSQL As String
      Dim resultado As New Object
      Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         sSQL = "SELECT DIRECCION FROM TABLA_ABONADOS WHERE REGISTRO = @REGISTRO"
         Using cmd As New SqlCommand(sSQL, cn)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            ' CStr(Nothing), the no-row result, gives Nothing, and CStr of a stored string returns
            ' it unchanged.
            resultado = cmd.ExecuteScalar
            Return CStr(resultado)
         End Using
      End Using
   End Function
   ''' <summary>
   ''' Returns the stored TIPO_CONDICION_IVA converted to the enum by numeric value; for example, a
   ''' stored 3 gives the member whose value is 3. The TINYINT arrives boxed as a Byte, and CType
   ''' converts it through the enum's underlying type.
   ''' </summary>
   Public Shared Function SELECT_TIPO_CONDICION_IVA(ByVal registro As Integer) As LI_TiposCondicionIVAENUM
      Dim sSQL As String
      Dim resultado As New Object

      Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         sSQL = "SELECT TIPO_CONDICION_IVA FROM TABLA_ABONADOS WHERE REGISTRO = @REGISTRO"
         Using cmd As New SqlCommand(sSQL, cn)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            resultado = cmd.ExecuteScalar
            ' The numeric value is not checked against the defined members, so any stored number
            ' yields an enum value, named or not.
            Return CType(resultado, LI_TiposCondicionIVAENUM)
         End Using
      End Using

   End Function
   ''' <summary>
   ''' Returns TIPO_PERSONA as the enum by numeric value, using the same ExecuteScalar and CType
   ''' pattern as SELECT_TIPO_CONDICION_IVA.
   ''' </summary>
   Public Shared Function SELECT_TIPO_PERSONA(ByVal registro As Integer) As LI_TiposPersonaEnum
      Dim sSQL As String
      Dim resultado As New Object

      Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         sSQL = "SELECT TIPO_PERSONA FROM TABLA_ABONADOS WHERE REGISTRO = @REGISTRO"
         Using cmd As New SqlCommand(sSQL, cn)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            resultado = cmd.ExecuteScalar
            ' A NULL column, which INSERT writes for LI_TiposPersonaEnum.Nulo, arrives here as
            ' DBNull, not as the Nulo member. Callers cannot rely on getting Nulo back from this
            ' method.
            Return CType(resultado, LI_TiposPersonaEnum)
         End Using
      End Using

   End Function
   ''' <summary>
   ''' Seeds the table with one default abonado inside the caller's transaction. It expects
   ''' TABLA_ABONADOS to exist already, for example after CREATE in the same transaction, and it
   ''' goes through INSERT, so ACTIVO, F_ALTA and USUARIO are filled the same way as for any other
   ''' row.
   ''' </summary>
   Public Shared Sub INICIALIZA(ByVal trs As SqlTransaction)
      ' Empty strings keep the text columns non-null. -32768 and LI_TiposPersonaEnum.Nulo make
      ' CODIGO_PROVINCIA and TIPO_PERSONA NULL, and ConsumidorFinal is stored as its integer in
      ' TIPO_CONDICION_IVA.
      INSERT(trs, "ABONADO", LI_TiposCondicionIVAENUM.ConsumidorFinal, "", "", "", "", "", -32768, LI_TiposPersonaEnum.Nulo)
   End Sub
End Class
