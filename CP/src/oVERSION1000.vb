' Brings a database up to schema version 1000 inside the caller's SQL transaction. Actualizar runs
' each table step in turn and records the global version through oVERSION.UPDATE_VERSION only at
' the end. Each step reads that table's own version from the oCP_TABLAS registry and acts only
' when the number is below 1000. For F1357, a registered 0 triggers creation. The creating and
' initializing steps then record 1000 for their table. Every command here is bound to
' trs.Connection and trs.
Imports GalteMex

Public Class oVERSION1000
#Region "Declaraciones"
  ''' <summary>
  ''' Serves as both the threshold and the stamp for every step below. A table whose registered
  ''' version is lower than this gets the step, and this number is what gets written for it.
  ''' </summary>
  Shared numero_version As Integer = 1000
  Shared fecha_version As Date = #11/10/2021#
  Shared comentarios As String = "Liquidacion gananicas 2021."
#End Region

#Region "Actualizar"
  Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
    Call SJ_TIPOS_CONCEPTOS_GANANCIAS(trs)

    Call F1357(trs)
    Call TABLA_RG_5008(trs)
    Call TABLA_RG_5076(trs)

    ' This line is reached only if no step above threw, so the global version is not recorded for
    ' a partly applied upgrade.
    Call oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
  End Sub
  Private Shared Sub SJ_TIPOS_CONCEPTOS_GANANCIAS(ByVal trs As SqlClient.SqlTransaction)
    ' On a second run the registry already holds 1000, so INICIALIZA is not called again.
    If oCP_TABLAS.SELECT_VERSION(trs, "SJ_TIPOS_CONCEPTOS_GANANCIAS") < numero_version Then
      Call oSJ_TIPOS_CONCEPTO_GANANCIAS.INICIALIZA(trs)
      Call oCP_TABLAS.UPDATE(trs, "SJ_TIPOS_CONCEPTOS_GANANCIAS", numero_version, fecha_version)
    End If
  End Sub

  Private Shared Sub F1357(ByVal trs As SqlClient.SqlTransaction)
    ' A registered version of 0 means F1357 has no registry entry yet. In that case
    ' oSJ_F1357.CREATE builds the table under the name SJ_F1357, the table is renamed, and INSERT
    ' rather than UPDATE adds its first registry row.
    If oCP_TABLAS.SELECT_VERSION(trs, "F1357") = 0 Then
      Call oSJ_F1357.CREATE(trs)
      ' sp_rename runs in the same transaction as the CREATE. Every later statement in this class
      ' uses the new name F1357.
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("SP_RENAME 'SJ_F1357', 'F1357'", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
      Call oCP_TABLAS.INSERT(trs, "F1357", numero_version, fecha_version)
    End If
    ' Right after a fresh creation the registry holds 1000, so this test is false and the columns
    ' are not added. It is true only for an F1357 registered earlier, for example at 900, and then
    ' the nine MONEY columns are added to the existing table.
    If oCP_TABLAS.SELECT_VERSION(trs, "F1357") < numero_version Then
      ' Each ADD creates a nullable column, so existing rows get NULL, and the UPDATE that follows
      ' each ADD turns those into 0. The ADD must come first because the UPDATE names the new
      ' column.
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE F1357 ADD REMUNERACION_SAC_1RACUOTA_EXENTO MONEY", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE F1357 SET REMUNERACION_SAC_1RACUOTA_EXENTO = 0", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE F1357 ADD REMUNERACION_SAC_2DACUOTA_EXENTO MONEY", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE F1357 SET REMUNERACION_SAC_2DACUOTA_EXENTO = 0", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE F1357 ADD REMUNERACION_BONOS_PRODUCTIVIDAD MONEY", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE F1357 SET REMUNERACION_BONOS_PRODUCTIVIDAD = 0", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE F1357 ADD REMUNERACION_FALLO_CAJA MONEY", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE F1357 SET REMUNERACION_FALLO_CAJA = 0", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE F1357 ADD REMUNERACION_EXENTO_L27549 MONEY", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE F1357 SET REMUNERACION_EXENTO_L27549 = 0", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE F1357 ADD REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO MONEY", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE F1357 SET REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO = 0", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE F1357 ADD REMUNERACION_FALLO_CAJA_EXENTO MONEY", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE F1357 SET REMUNERACION_FALLO_CAJA_EXENTO = 0", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE F1357 ADD DEDUCCION_ESPECIAL_UNO_LEY20628 MONEY", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE F1357 SET DEDUCCION_ESPECIAL_UNO_LEY20628 = 0", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE F1357 ADD DEDUCCION_ESPECIAL_DOS_LEY20628 MONEY", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE F1357 SET DEDUCCION_ESPECIAL_DOS_LEY20628 = 0", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
    End If
  End Sub

  Private Shared Sub TABLA_RG_5008(ByVal trs As SqlClient.SqlTransaction)
    ' Creates the table and adds its registry row with INSERT. Once 1000 is recorded, the step
    ' does nothing.
    If oCP_TABLAS.SELECT_VERSION(trs, "TABLA_RG_5008") < numero_version Then
      Call oTABLA_RG_5008.CREATE(trs)
      Call oCP_TABLAS.INSERT(trs, "TABLA_RG_5008", numero_version, fecha_version)
    End If
  End Sub
  Private Shared Sub TABLA_RG_5076(ByVal trs As SqlClient.SqlTransaction)
    If oCP_TABLAS.SELECT_VERSION(trs, "TABLA_RG_5076") < numero_version Then
      Call oTABLA_RG_5076.CREATE(trs)
      Call oCP_TABLAS.INSERT(trs, "TABLA_RG_5076", numero_version, fecha_version)
    End If
  End Sub

#End Region

End Class
