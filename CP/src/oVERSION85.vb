' Adds four MONEY columns to SJ_LIQUIDACIONES_RECIBOS_GANANCIAS, sets them to zero, derives an
' increment for each row, creates SJ_TABLA_RG_5008, and records database version 85. The ganancias
' step runs before the table creation, and the global version is written only after both. Every
' statement uses the caller's transaction, so commit or rollback after a failure is left to the
' caller.
Imports System.Data.SqlClient

Public Class oVERSION85

   Private Shared numero_version As Integer = 85
   Private Shared fecha_version As New DateTime(2021, 6, 7)
   Private Shared comentarios As String = "Cálculo ganancias 2021 c/ingremento automático de la deducción especial."

   ''' <summary>
   ''' SqlTransaction resolves through the Imports at the top and is the same type that the other
   ''' steps spell as SqlClient.SqlTransaction.
   ''' </summary>
   Public Shared Sub Actualizar(trs As SqlTransaction)
      SJ_LIQUIDACIONES_RECIBOS_GANANCIAS(trs)
      SJ_TABLA_RG_5008(trs)

      ' UPDATE VERSION
      GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
   End Sub

   ''' <summary>
   ''' This step is Public, unlike the other steps, so it can be called outside Actualizar; each of
   ''' its four columns is added and then set to 0 in turn.
   ''' </summary>
   Public Shared Sub SJ_LIQUIDACIONES_RECIBOS_GANANCIAS(trs As SqlClient.SqlTransaction)
      If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_LIQUIDACIONES_RECIBOS_GANANCIAS") < numero_version Then
         Using cmd_alter_table As New SqlClient.SqlCommand("ALTER TABLE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS ADD DEDUCCION_AJUSTE_ESPECIAL_LEY20628 MONEY", trs.Connection, trs)
            cmd_alter_table.ExecuteNonQuery()
         End Using
         ' Each ADD is followed by its own UPDATE to 0, so rows that existed before the column
         ' carry 0 rather than NULL. The ALTER and the UPDATE run as separate commands so that the
         ' server sees the new column before a statement refers to it.
         Using cmd_update_table As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS SET DEDUCCION_AJUSTE_ESPECIAL_LEY20628 = 0", trs.Connection, trs)
            cmd_update_table.ExecuteNonQuery()
         End Using

         Using cmd_alter_table111 As New SqlClient.SqlCommand("ALTER TABLE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS ADD REMUNERACION_SAC_1RACUOTA_EXENTO MONEY", trs.Connection, trs)
            cmd_alter_table111.ExecuteNonQuery()
         End Using
         Using cmd_update_table111 As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS SET REMUNERACION_SAC_1RACUOTA_EXENTO = 0", trs.Connection, trs)
            cmd_update_table111.ExecuteNonQuery()
         End Using

         Using cmd_alter_table222 As New SqlClient.SqlCommand("ALTER TABLE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS ADD REMUNERACION_SAC_2DACUOTA_EXENTO MONEY", trs.Connection, trs)
            cmd_alter_table222.ExecuteNonQuery()
         End Using
         Using cmd_update_table222 As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS SET REMUNERACION_SAC_2DACUOTA_EXENTO = 0", trs.Connection, trs)
            cmd_update_table222.ExecuteNonQuery()
         End Using

         ' INCREMENTO_DEDUCCION_ESPECIAL_L20628 is added last because the statement that follows
         ' writes it from DEDUCCION_AJUSTE_ESPECIAL_LEY20628.
         Using cmd_alter_table333 As New SqlClient.SqlCommand("ALTER TABLE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS ADD INCREMENTO_DEDUCCION_ESPECIAL_L20628 MONEY", trs.Connection, trs)
            cmd_alter_table333.ExecuteNonQuery()
         End Using
         Using cmd_update_table333 As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS SET INCREMENTO_DEDUCCION_ESPECIAL_L20628 = 0", trs.Connection, trs)
            cmd_update_table333.ExecuteNonQuery()
         End Using

         ' This sets the increment to the row's deduction minus the deduction on the latest
         ' earlier row for the same LEGAJO. Rows are ordered numerically by ANIO * 12 + MES
         ' and then by LIQUIDACION; for example, 2021/6 run 2 comes before 2021/6 run 10. If
         ' there is no earlier row, the subquery yields NULL and the increment becomes NULL. Only
         ' rows with a nonzero deduction are touched.
         Using cmd_update_table444 As New SqlClient.SqlCommand("
         UPDATE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS
         SET INCREMENTO_DEDUCCION_ESPECIAL_L20628 = 
         DEDUCCION_AJUSTE_ESPECIAL_LEY20628 - 
         (
         SELECT TOP 1
         ISNULL(DEDUCCION_AJUSTE_ESPECIAL_LEY20628, 0)
         FROM SJ_LIQUIDACIONES_RECIBOS_GANANCIAS 
         WHERE 
         LEGAJO = T1.LEGAJO AND
         (ANIO * 12 + MES < T1.ANIO * 12 + T1.MES OR (ANIO * 12 + MES = T1.ANIO * 12 + T1.MES AND LIQUIDACION < T1.LIQUIDACION))
         ORDER BY ANIO * 12 + MES DESC, LIQUIDACION DESC
         ) 
         FROM SJ_LIQUIDACIONES_RECIBOS_GANANCIAS AS T1
         WHERE 
         DEDUCCION_AJUSTE_ESPECIAL_LEY20628 <> 0
         ", trs.Connection, trs)
            cmd_update_table444.ExecuteNonQuery()
         End Using
      End If
   End Sub


   ''' <summary>
   ''' The new table is created and then registered with oCP_TABLAS.INSERT, as in oVERSION70 and
   ''' oVERSION81.
   ''' </summary>
   Private Shared Sub SJ_TABLA_RG_5008(trs As SqlClient.SqlTransaction)
      If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_TABLA_RG_5008") < numero_version Then
         GalteMex.oSJ_TABLA_RG_5008.CREATE(trs)

         GalteMex.oCP_TABLAS.INSERT(trs, "SJ_TABLA_RG_5008", numero_version, fecha_version)
      End If
   End Sub

End Class
