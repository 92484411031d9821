' Creates and seeds a two-row lookup table of value type codes and labels, and reads a label back
' by code. CREATE and INICIALIZA share the caller's transaction, so the table and its seed rows
' commit or roll back together. SELECT_DESCRIPCION instead opens its own connection from
' CADENA_CONEXION_SQLSERVER.
Imports System.Data.SqlClient

Public Class oCG_TIPOS_VALOR

    Public Shared Sub CREATE(trs As SqlTransaction)
        Dim sql As String

        sql = "CREATE TABLE CG_TIPOS_VALOR " +
              "(TIPO TINYINT NOT NULL, " +
               "DESCRIPCION NVARCHAR(30), " +
               "CONSTRAINT PK_CG_TIPOS_VALOR PRIMARY KEY CLUSTERED (TIPO))"

        Using cmm As New SqlCommand(sql, trs.Connection, trs)
            cmm.ExecuteNonQuery()
        End Using

        INICIALIZA(trs)
    End Sub

    Public Shared Sub INSERT(trs As SqlTransaction, tipo As CG_TiposValorCuentaENUM, descripcion As String)
        Using cmm As New SqlCommand("INSERT INTO CG_TIPOS_VALOR " +
                                                  "(TIPO, DESCRIPCION) VALUES " +
                                                  "(@TIPO, @DESCRIPCION)", trs.Connection, trs)

            ' The enum value is sent as the TINYINT key, so it must be between 0 and 255.
            cmm.Parameters.AddWithValue("@TIPO", tipo)
            cmm.Parameters.AddWithValue("@DESCRIPCION", descripcion)

            cmm.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared ReadOnly Property SELECT_DESCRIPCION(tipo As CG_TiposValorCuentaENUM) As String
        Get
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()

                Using cmm As New SqlCommand("SELECT DESCRIPCION FROM CG_TIPOS_VALOR WHERE TIPO = @TIPO", cn)
                    cmm.Parameters.AddWithValue("@TIPO", tipo)

                    Dim dtr As SqlDataReader

                    dtr = cmm.ExecuteReader()

                    ' At most one row can match the primary key, and a missing row gives an empty
                    ' string.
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
        ' Wipes all rows before reinserting, so after a commit the table holds only the MONETARIO
        ' and OTROS rows.
        Using cmm As New SqlCommand("DELETE FROM CG_TIPOS_VALOR", trs.Connection, trs)
            cmm.ExecuteNonQuery()
        End Using

        INSERT(trs, CG_TiposValorCuentaENUM.Monetario, "MONETARIO")
        INSERT(trs, CG_TiposValorCuentaENUM.Otros, "OTROS")
    End Sub

End Class
