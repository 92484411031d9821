' Creates and seeds the lookup table of account type codes with their labels, and reads a label
' back by code. CREATE builds the table inside the caller's transaction and then calls INICIALIZA,
' which clears the table and reinserts five fixed rows through INSERT. Running CREATE on a
' database that already has the table fails on the CREATE TABLE statement.
Imports System.Data.SqlClient

Public Class oCG_TIPOS_CUENTA

    Public Shared Sub CREATE(trs As SqlTransaction)
        Dim sql As String

        sql = "CREATE TABLE CG_TIPOS_CUENTA " +
              "(TIPO TINYINT NOT NULL, " +
               "DESCRIPCION NVARCHAR(30), " +
               "CONSTRAINT PK_CG_TIPOS_CUENTA PRIMARY KEY CLUSTERED (TIPO))"

        Using cmm As New SqlCommand(sql, trs.Connection, trs)
            cmm.ExecuteNonQuery()
        End Using

        INICIALIZA(trs)
    End Sub

    ''' <summary>
    ''' Runs on the caller's transaction. A TIPO already present violates the primary key and makes
    ''' ExecuteNonQuery throw.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction, tipo As CG_TiposCuentaENUM, descripcion As String)
        Using cmm As New SqlCommand("INSERT INTO CG_TIPOS_CUENTA " +
                                                  "(TIPO, DESCRIPCION) VALUES " +
                                                  "(@TIPO, @DESCRIPCION)", trs.Connection, trs)

            cmm.Parameters.AddWithValue("@TIPO", tipo)
            cmm.Parameters.AddWithValue("@DESCRIPCION", descripcion)

            cmm.ExecuteNonQuery()
        End Using
    End Sub


    ''' <summary>
    ''' Takes a plain Short rather than an enum. It returns an empty string when no row has that
    ''' code or when its DESCRIPCION is NULL.
    ''' </summary>
    Public Shared ReadOnly Property SELECT_DESCRIPCION(tipo As Short) As String
        Get
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()

                Using cmm As New SqlCommand("SELECT DESCRIPCION FROM CG_TIPOS_CUENTA WHERE TIPO = @TIPO", cn)
                    cmm.Parameters.AddWithValue("@TIPO", tipo)

                    Dim dtr As SqlDataReader

                    dtr = cmm.ExecuteReader()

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
        ' Clearing first lets this run again on a seeded table without duplicate-key errors.
        Using cmm As New SqlCommand("DELETE FROM CG_TIPOS_CUENTA", trs.Connection, trs)
            cmm.ExecuteNonQuery()
        End Using

        INSERT(trs, CG_TiposCuentaENUM.Activo, "ACTIVO")
        INSERT(trs, CG_TiposCuentaENUM.Pasivo, "PASIVO")
        INSERT(trs, CG_TiposCuentaENUM.Ingreso, "INGRESO")
        INSERT(trs, CG_TiposCuentaENUM.Egreso, "EGRESO")
        INSERT(trs, CG_TiposCuentaENUM.PatrimonioNeto, "PATRIMONIO NETO")
    End Sub

End Class
