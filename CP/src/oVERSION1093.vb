' Upgrades to version 1093 by registering one security module under SUELDOS Y JORNALES and
' HERRAMIENTAS, then recording the global version.
Imports GalteMex

Public Class oVERSION1093
#Region "Declaraciones"
  Shared numero_version As Integer = 1093
  Shared fecha_version As Date = #10/15/2022#
  Shared comentarios As String = "Nuevo módulo de Buscar y reemplazar fórmulas."
#End Region

#Region "Actualizar"
  Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
    Call SEGURIDAD_MODULOS(trs)
    Call oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
  End Sub

  Private Shared Sub SEGURIDAD_MODULOS(ByVal trs As SqlClient.SqlTransaction)
    Dim existe As Boolean
    ' Counts the rows that have the same system, menu and module. Any count above 0 means the
    ' module is already there, so a rerun adds no duplicate.
    Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@SISTEMA", "SUELDOS Y JORNALES")
      cmd.Parameters.AddWithValue("@MENU", "HERRAMIENTAS")
      cmd.Parameters.AddWithValue("@MODULO", "BUSCAR Y REEMPLAZAR FORMULAS")
      existe = CInt(cmd.ExecuteScalar) > 0
    End Using
    If Not existe Then oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "HERRAMIENTAS", "BUSCAR Y REEMPLAZAR FORMULAS", True, False, False, False, False)
    ' This runs with no registry check, so SEGURIDAD_MODULOS is stamped 1093 whether or not a row
    ' was inserted.
    Call oCP_TABLAS.UPDATE(trs, "SEGURIDAD_MODULOS", numero_version, fecha_version)
  End Sub
#End Region

End Class
