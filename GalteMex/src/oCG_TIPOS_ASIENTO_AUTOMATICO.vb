' Creates and seeds a lookup table of entry type codes and their labels, and reads a label back by
' code. CREATE builds the table and then calls INICIALIZA, which wipes the table and reinserts the
' fixed list through INSERT. All of these run on the caller's transaction, so the table and its
' rows commit or roll back together, while SELECT_DESCRIPCION opens its own connection.
Imports System.Data.SqlClient

Public Class oCG_TIPOS_ASIENTO_AUTOMATICO


    Public Shared Sub CREATE(trs As SqlTransaction)
        Dim sql As String

        ' TIPO is TINYINT, so each enum value stored must lie between 0 and 255. The 30-character
        ' DESCRIPCION limit holds the longest seeded label, CONTRIBUCIONES DEVENGADAS, at 25
        ' characters.
        sql = "CREATE TABLE CG_TIPOS_ASIENTO_AUTOMATICO " +
              "(TIPO TINYINT NOT NULL, " +
               "DESCRIPCION NVARCHAR(30), " +
               "CONSTRAINT PK_CG_TIPOS_ASIENTO_AUTOMATICO PRIMARY KEY CLUSTERED (TIPO))"

        Using cmm As New SqlCommand(sql, trs.Connection, trs)
            cmm.ExecuteNonQuery()
        End Using

        ' Seeding shares the transaction, so a failed insert also rolls back the new table.
        INICIALIZA(trs)
    End Sub

    Public Shared Sub INSERT(trs As SqlTransaction, tipo As CG_TiposAsientoAutomaticoENUM, descripcion As String)
        Using cmm As New SqlCommand("INSERT INTO CG_TIPOS_ASIENTO_AUTOMATICO " +
                                                  "(TIPO, DESCRIPCION) VALUES " +
                                                  "(@TIPO, @DESCRIPCION)", trs.Connection, trs)

            cmm.Parameters.AddWithValue("@TIPO", tipo)
            cmm.Parameters.AddWithValue("@DESCRIPCION", descripcion)

            cmm.ExecuteNonQuery()
        End Using
    End Sub


    Public Shared ReadOnly Property SELECT_DESCRIPCION(tipo As CG_TiposImputacionENUM) As String
        Get
            ' Uses its own connection rather than a transaction, so it can be called without one
            ' but does not share a caller's uncommitted work.
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()

                Using cmm As New SqlCommand("SELECT DESCRIPCION FROM CG_TIPOS_ASIENTO_AUTOMATICO WHERE TIPO = @TIPO", cn)
                    cmm.Parameters.AddWithValue("@TIPO", tipo)

                    Dim dtr As SqlDataReader

                    dtr = cmm.ExecuteReader()

                    ' TIPO is the primary key, so at most one row matches. A missing row gives an
                    ' empty string, and so does a NULL DESCRIPCION, because DBNull converts to an
                    ' empty string.
                    If dtr.Read Then
                        SELECT_DESCRIPCION = dtr("DESCRIPCION").ToString
                    Else
                        SELECT_DESCRIPCION = ""
                    End If

                    dtr.Close()
                End Using
            End Using
        End Get
    End Property


    Public Shared Sub INICIALIZA(trs As SqlTransaction)
        ' Deleting first makes seeding repeatable: on an already seeded table this leaves exactly
        ' the listed rows instead of failing on duplicate keys.
        Using cmm As New SqlCommand("DELETE FROM CG_TIPOS_ASIENTO_AUTOMATICO", trs.Connection, trs)
            cmm.ExecuteNonQuery()
        End Using

        INSERT(trs, CG_TiposAsientoAutomaticoENUM.Manual, "MANUAL")
        INSERT(trs, CG_TiposAsientoAutomaticoENUM.Plantilla, "PLANTILLA")
        INSERT(trs, CG_TiposAsientoAutomaticoENUM.Ventas, "VENTAS")
        INSERT(trs, CG_TiposAsientoAutomaticoENUM.Compras, "COMPRAS")
        INSERT(trs, CG_TiposAsientoAutomaticoENUM.RetencionesSufridas, "RETENCIONES SUFRIDAS")
        INSERT(trs, CG_TiposAsientoAutomaticoENUM.RetencionesPracticadas, "RETENCIONES PRACTICADAS")
        INSERT(trs, CG_TiposAsientoAutomaticoENUM.SueldosDevengados, "SUELDOS DEVENGADOS")
        INSERT(trs, CG_TiposAsientoAutomaticoENUM.ContribucionesDevengadas, "CONTRIBUCIONES DEVENGADAS")
        INSERT(trs, CG_TiposAsientoAutomaticoENUM.AjustePorInflacion, "AJUSTE POR INFLACION")
        INSERT(trs, CG_TiposAsientoAutomaticoENUM.Refundicion, "REFUNDICION")
        INSERT(trs, CG_TiposAsientoAutomaticoENUM.Cierre, "CIERRE")
        INSERT(trs, CG_TiposAsientoAutomaticoENUM.Apertura, "APERTURA")
        INSERT(trs, CG_TiposAsientoAutomaticoENUM.ArchivoXML, "IMPORTADO XML")
    End Sub

End Class
