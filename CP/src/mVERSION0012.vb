' Moves the database to schema version 12 inside the caller's transaction. Three tables are
' created through their owning objects, CG_TABLA_CUENTAS gains six columns, two of which are
' back-filled, a security module entry is registered, and only then is version 12 recorded. Each
' statement runs on trs's connection and inside trs, so nothing here commits by itself. SQL Server
' rejects ALTER TABLE ADD for a column that already exists, so on a database that already has
' these columns this throws before the version is written.
Imports GalteMex
Imports System.Data.SqlClient

Module mVERSION0012

    Public Sub VERSION0012(ByVal trs As SqlTransaction)

        Dim nVersion As Integer = 12
        Dim dFechaVersion As Date = #11/20/2018#

        'Creo la nueva tabla de Indices de precio
        oCG_TABLA_INDICES_PRECIO.CREATE(trs)


        'Creo la nueva tabla de parametros
        oCG_TABLA_PARAMETROS.CREATE(trs)

        'Creo la nueva tabla de tipos de valor
        oCG_TIPOS_VALOR.CREATE(trs)

        Dim strExecute As String

        ' F_ALTA, F_MODI, REGISTRO_CUENTA_AJUSTE and USUARIO are not back-filled, so existing
        ' accounts keep NULL in them.
        strExecute = "ALTER TABLE CG_TABLA_CUENTAS ADD F_ALTA DATETIME"
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        strExecute = "ALTER TABLE CG_TABLA_CUENTAS ADD F_MODI DATETIME"
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        strExecute = "ALTER TABLE CG_TABLA_CUENTAS ADD TIPO_VALOR TINYINT"
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        ' Existing accounts would otherwise hold NULL here; VB concatenates the enum as its
        ' number, so every row gets the Monetario value.
        strExecute = "UPDATE CG_TABLA_CUENTAS SET TIPO_VALOR = " & mCG_TIPOS.CG_TiposValorCuentaENUM.Monetario
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        strExecute = "ALTER TABLE CG_TABLA_CUENTAS ADD AJUSTE_AUTOMATICO BIT"
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        ' The new bit column is set to 0 for every existing account instead of being left NULL.
        strExecute = "UPDATE CG_TABLA_CUENTAS SET AJUSTE_AUTOMATICO = 0"
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        strExecute = "ALTER TABLE CG_TABLA_CUENTAS ADD REGISTRO_CUENTA_AJUSTE INT"
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        strExecute = "ALTER TABLE CG_TABLA_CUENTAS ADD USUARIO NVARCHAR(30)"
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        oSEGURIDAD_MODULOS.INSERT(trs, "CONTABILIDAD GENERAL", "ARCHIVOS", "INDICES DE PRECIO", True, True, True, True, False)


        'Aca abajo es donde tenemos que actualizar siempre !! Cada vez que hay una modificación en la BD !!
        oVERSION.UPDATE_VERSION(trs, nVersion, dFechaVersion)

    End Sub

End Module
