' Moves the schema to version 13 within the caller's transaction: CG_ASIENTOS gets a back-filled
' TIPO_AUTOMATICO column and a wider DESCRIPCION, a table is created through
' oCG_TIPOS_ASIENTO_AUTOMATICO, CG_TIPOS_ASIENTO_AUTOMATICO_LI is dropped, and version 13 is
' stamped last.
Imports GalteMex
Imports System.Data.SqlClient

Module mVERSION0013

    Public Sub VERSION0013(ByVal trs As SqlTransaction)

        Dim nVersion As Integer = 13
        Dim dFechaVersion As Date = #11/22/2018#

        Dim strExecute As String

        strExecute = "ALTER TABLE CG_ASIENTOS ADD TIPO_AUTOMATICO TINYINT"
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' Every existing entry is marked with the Manual enum value, inserted as its number.
        strExecute = "UPDATE CG_ASIENTOS SET TIPO_AUTOMATICO = " & mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.Manual
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        oCG_TIPOS_ASIENTO_AUTOMATICO.CREATE(trs)
        ' DROP TABLE throws if this table is missing, which stops the step before the version is
        ' stamped.
        strExecute = "DROP TABLE CG_TIPOS_ASIENTO_AUTOMATICO_LI"
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        strExecute = "ALTER TABLE CG_ASIENTOS ALTER COLUMN DESCRIPCION NVARCHAR(80)"
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        'Aca abajo es donde tenemos que actualizar siempre !! Cada vez que hay una modificación en la BD !!
        oVERSION.UPDATE_VERSION(trs, nVersion, dFechaVersion)

    End Sub

End Module
