''' <summary>
''' Defines the table of rows holding TIPO, NUMERO1, NUMERO2, CUIT and FECHA under a REGISTRO,
''' writes rows to it, and holds the query that reads them back with their type description. CREATE
''' must run before INSERT, and both work inside the caller's transaction, so a rollback discards
''' their work. Every inserted row is tagged with the shared REGISTRO_CUIT value, which also leads
''' the table's index.
''' </summary>
Public Class oLI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS

   ''' <summary>
   ''' The INNER JOIN keeps only rows whose TIPO exists in LI_TIPOS_COMPROBANTE, so a row with an
   ''' unknown or NULL TIPO is left out of the result.
   ''' </summary>
   Public Shared SQL As String = "
   SELECT 
   LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.*, 
   LI_TIPOS_COMPROBANTE.DESCRIPCION AS DESCRIPCION_TIPO_COMPROBANTE  
   FROM LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS 
   INNER JOIN LI_TIPOS_COMPROBANTE ON 
   LI_TIPOS_COMPROBANTE.TIPO = LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.TIPO"

   ' NOMBRE DE CAMPOS DE LA TABLA LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS
   'REGISTRO
   'TIPO
   'NUMERO1
   'NUMERO2
   'CUIT
   'FECHA

   Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)

      Dim sSQL_Create_Table As String
      ' No primary key is declared, so a REGISTRO can hold several rows and repeated inserts are
      ' accepted.
      sSQL_Create_Table = "CREATE TABLE LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS (REGISTRO_CUIT INTEGER NOT NULL, REGISTRO INTEGER NOT NULL, TIPO SMALLINT, NUMERO1 SMALLINT, NUMERO2 INTEGER, CUIT NVARCHAR(11), FECHA DATETIME)"
      Using oCommand As New SqlClient.SqlCommand(sSQL_Create_Table, trs.Connection, trs)

         oCommand.ExecuteNonQuery()

      End Using
      ' The index is not unique; it only speeds lookups by REGISTRO_CUIT and REGISTRO.
      Using oCommand As New SqlClient.SqlCommand("CREATE INDEX IX_LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS ON LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS (REGISTRO_CUIT, REGISTRO)", trs.Connection, trs)

         oCommand.ExecuteNonQuery()

      End Using

   End Sub

   Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal registro As Integer, ByVal tipo As Int16, ByVal numero1 As Int32, numero2 As Int32, cuit As String, fecha As Date)

      Using oCommand As New SqlClient.SqlCommand("INSERT INTO LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS (REGISTRO_CUIT, REGISTRO, TIPO, NUMERO1, NUMERO2,CUIT, FECHA) VALUES (@REGISTRO_CUIT, @REGISTRO, @TIPO, @NUMERO1, @NUMERO2, @CUIT, @FECHA)", trs.Connection, trs)

         ' REGISTRO_CUIT is not a parameter of this method; it is read from the shared
         ' REGISTRO_CUIT value at the moment of the call.
         oCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         oCommand.Parameters.AddWithValue("@REGISTRO", registro)
         oCommand.Parameters.AddWithValue("@TIPO", tipo)
         oCommand.Parameters.AddWithValue("@NUMERO1", numero1)
         oCommand.Parameters.AddWithValue("@NUMERO2", numero2)
         oCommand.Parameters.AddWithValue("@CUIT", cuit)
         oCommand.Parameters.AddWithValue("@FECHA", fecha)

         oCommand.ExecuteNonQuery()

         oCommand.Parameters.Clear()

      End Using

   End Sub


End Class
