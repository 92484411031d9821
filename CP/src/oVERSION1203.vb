' Upgrades to version 1203 with one step per table, each gated by that table's registry row.
' LI_TABLA_PUNTOS_VENTA gains two REAL percentage columns set to 0. TABLA_CUITS moves its values
' from LI_PORCENTAJE_PERCEPCION_IIBB_0331, added in version 1200, into a new
' LI_PORCENTAJE_PERCEPCION_IIBB column. The global version is recorded last.
Imports GalteMex

Public Class oVERSION1203
#Region "Declaraciones"
  Shared numero_version As Integer = 1203
  Shared fecha_version As Date = #11/30/2021#
  Shared comentarios As String = "Liquidacion gananicas 2022."
#End Region

#Region "Actualizar"
  Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
    Call LI_TABLA_PUNTOS_VENTA(trs)
    Call TABLA_CUITS(trs)
    Call oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
  End Sub

  Private Shared Sub LI_TABLA_PUNTOS_VENTA(ByVal trs As SqlClient.SqlTransaction)
    ' A table stamped 1202 by the previous version still passes this test, since 1202 is below
    ' 1203.
    If oCP_TABLAS.SELECT_VERSION(trs, "LI_TABLA_PUNTOS_VENTA") < numero_version Then
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE LI_TABLA_PUNTOS_VENTA ADD PORCENTAJE_PERCEPCION_IIBB REAL", trs.Connection, trs)
        cmd.ExecuteScalar()
      End Using
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE LI_TABLA_PUNTOS_VENTA ADD PORCENTAJE_PERCEPCION_IVA_2100 REAL", trs.Connection, trs)
        cmd.ExecuteScalar()
      End Using
      ' Both ADDs come first so these UPDATEs can name the new columns. The UPDATEs replace the
      ' NULLs left on existing rows with 0.
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE LI_TABLA_PUNTOS_VENTA SET PORCENTAJE_PERCEPCION_IIBB = 0", trs.Connection, trs)
        cmd.ExecuteScalar()
      End Using
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE LI_TABLA_PUNTOS_VENTA SET PORCENTAJE_PERCEPCION_IVA_2100 = 0", trs.Connection, trs)
        cmd.ExecuteScalar()
      End Using
      Call oCP_TABLAS.UPDATE(trs, "LI_TABLA_PUNTOS_VENTA", numero_version, fecha_version)
    End If
  End Sub
  ''' <summary>
  ''' This step depends on version 1200 having added LI_PORCENTAJE_PERCEPCION_IIBB_0331, because the
  ''' UPDATE and the DROP below both name it.
  ''' </summary>
  Private Shared Sub TABLA_CUITS(ByVal trs As SqlClient.SqlTransaction)
    If oCP_TABLAS.SELECT_VERSION(trs, "TABLA_CUITS") < numero_version Then
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS ADD LI_PORCENTAJE_PERCEPCION_IIBB REAL", trs.Connection, trs)
        cmd.ExecuteScalar()
      End Using
      ' The copy must come before the drop, because running the DROP first would lose the values.
      ' For example, a row with 3.5 in LI_PORCENTAJE_PERCEPCION_IIBB_0331 ends with 3.5 in
      ' LI_PORCENTAJE_PERCEPCION_IIBB after these three commands.
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE TABLA_CUITS SET LI_PORCENTAJE_PERCEPCION_IIBB = LI_PORCENTAJE_PERCEPCION_IIBB_0331", trs.Connection, trs)
        cmd.ExecuteScalar()
      End Using
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS DROP COLUMN LI_PORCENTAJE_PERCEPCION_IIBB_0331", trs.Connection, trs)
        cmd.ExecuteScalar()
      End Using
      Call oCP_TABLAS.UPDATE(trs, "TABLA_CUITS", numero_version, fecha_version)
    End If
  End Sub
#End Region

End Class
