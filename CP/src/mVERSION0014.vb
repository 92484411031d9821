' Moves the schema to version 14 within the caller's transaction. SJ_TABLA_LEGAJOS gains five
' columns and SJ_TABLA_CONCEPTOS one. Each is added and then filled for existing rows, so none is
' left NULL. Three security module entries are then registered under the same module and section,
' and version 14 is stamped last. Each ALTER and its UPDATE run as separate commands because SQL
' Server compiles a batch as a whole and would reject an UPDATE naming a column the same batch is
' still adding.
Imports GalteMex
Imports System.Data.SqlClient

Module mVERSION0014

    Public Sub VERSION0014(ByVal trs As SqlTransaction)

        Dim nVersion As Integer = 14
        Dim dFechaVersion As Date = #12/01/2018#

        Dim strExecute As String


        'SJ_TABLA_LEGAJOS

        'UOCRA
        strExecute = "ALTER TABLE SJ_TABLA_LEGAJOS ADD UOCRA BIT"
        ' Like every ALTER here, this throws if the column already exists, so running the step a
        ' second time on the same database fails before the version is stamped.
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        ' Existing employees start with the flag off; the same 0 default is used for the other BIT
        ' columns below.
        strExecute = "UPDATE SJ_TABLA_LEGAJOS SET UOCRA = 0"
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        'UOCRA AFILIADO
        strExecute = "ALTER TABLE SJ_TABLA_LEGAJOS ADD UOCRA_AFILIADO NVARCHAR(1)"
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        ' Single-character column; every existing row gets 'N'.
        strExecute = "UPDATE SJ_TABLA_LEGAJOS SET UOCRA_AFILIADO = 'N'"
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        'UOCRA CONVENIO
        strExecute = "ALTER TABLE SJ_TABLA_LEGAJOS ADD UOCRA_CONVENIO INT"
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        ' Integer column; existing rows get 0, as UOCRA_CATEGORIA does further down.
        strExecute = "UPDATE SJ_TABLA_LEGAJOS SET UOCRA_CONVENIO = 0"
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        'UOCRA ADMIN PUBLICA
        strExecute = "ALTER TABLE SJ_TABLA_LEGAJOS ADD UOCRA_ADMIN_PUBLICA BIT"
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' Back-fills the bit column added just above so existing rows hold 0 rather than NULL.
        strExecute = "UPDATE SJ_TABLA_LEGAJOS SET UOCRA_ADMIN_PUBLICA = 0"
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        'UOCRA CATEGORIA
        strExecute = "ALTER TABLE SJ_TABLA_LEGAJOS ADD UOCRA_CATEGORIA INT"
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        strExecute = "UPDATE SJ_TABLA_LEGAJOS SET UOCRA_CATEGORIA = 0"
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using


        'SJ_TABLA_CONCEPTOS

        'UOCRA FCL
        strExecute = "ALTER TABLE SJ_TABLA_CONCEPTOS ADD UOCRA_FCL BIT"
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        ' The concepts table gets its own flag, set to 0 for every existing concept.
        strExecute = "UPDATE SJ_TABLA_CONCEPTOS SET UOCRA_FCL = 0"
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        'Para poder generar la DDJJ - UOCRA
        oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "DDJJ - UOCRA", True, False, False, False, True)

        'Para poder disenio y hacer Impresion de Reportes de usuario.
        oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "DISEÑO REPORTE DE USUARIO", True, False, False, False, False)
        ' The two report entries have the same boolean arguments, all False except the first; only
        ' the DDJJ entry above passes True as its last argument.
        oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "IMPRIMIR REPORTE DE USUARIO", True, False, False, False, False)

        'Aca abajo es donde tenemos que actualizar siempre !! Cada vez que hay una modificación en la BD !!
        oVERSION.UPDATE_VERSION(trs, nVersion, dFechaVersion)

    End Sub

End Module
