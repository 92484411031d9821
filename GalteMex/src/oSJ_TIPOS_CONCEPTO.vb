' Follows the same pattern for concept types of SJ_TiposConceptoENUM. CREATE makes the table on
' the caller's transaction and calls INICIALIZA, which wipes the table and reseeds eleven fixed
' rows.
Imports System.Data.Sql
Imports System.Data.SqlClient
Public Class oSJ_TIPOS_CONCEPTO

  Public Shared Sub CREATE(ByVal trs As SqlTransaction)
    '  CREACION DE LA TABLA
    Dim SQL_CREATE As String
    SQL_CREATE = "CREATE TABLE SJ_TIPOS_CONCEPTO " & _
                "(" & _
                 "TIPO SMALLINT NOT NULL, " & _
                 "DESCRIPCION NVARCHAR(30), " & _
                 "CONSTRAINT PK_SJ_TIPOS_CONCEPTO PRIMARY KEY CLUSTERED (TIPO))"
    Using COMANDO As New SqlCommand(SQL_CREATE, trs.Connection, trs)
      COMANDO.ExecuteNonQuery()
    End Using

    '  Inicializa datos fijos
    INICIALIZA(trs)
  End Sub

  Public Shared Sub INSERT(ByVal trs As SqlTransaction, _
                           ByVal tipo As SJ_TiposConceptoENUM, _
                           ByVal descripcion As String)
    '  REGISTROS DE LA TABLA 
    Using comando As New SqlCommand("INSERT INTO SJ_TIPOS_CONCEPTO (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
      comando.Parameters.AddWithValue("@TIPO", tipo)
      comando.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      comando.ExecuteNonQuery()
    End Using
  End Sub

  Public Shared Sub INICIALIZA(ByVal trs As SqlTransaction)
    '  Borra todos los datos
    Using comando As New SqlCommand("DELETE FROM SJ_TIPOS_CONCEPTO", trs.Connection, trs)
      comando.ExecuteNonQuery()
    End Using
    '  Y cargar nuevamente todos los datos.
    INSERT(trs, SJ_TiposConceptoENUM.Remunerativo, "REMUNERATIVO")
    INSERT(trs, SJ_TiposConceptoENUM.Descuento, "DESCUENTO")
    INSERT(trs, SJ_TiposConceptoENUM.SAC, "SAC")
    INSERT(trs, SJ_TiposConceptoENUM.NoRemunerativo, "NO REMUNERATIVO")
    INSERT(trs, SJ_TiposConceptoENUM.Redondeo, "REDONDEO")
    INSERT(trs, SJ_TiposConceptoENUM.AsignacionFamiliar, "ASIGNACION FAMILIAR")
    INSERT(trs, SJ_TiposConceptoENUM.Retencion, "RETENCION")
    INSERT(trs, SJ_TiposConceptoENUM.Contribucion, "CONTRIBUCION")
    INSERT(trs, SJ_TiposConceptoENUM.ProvisionSAC, "PROVISION SAC")
    INSERT(trs, SJ_TiposConceptoENUM.Neto, "NETO")
    INSERT(trs, SJ_TiposConceptoENUM.Otro, "OTRO")
  End Sub

End Class
