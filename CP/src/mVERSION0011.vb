Imports GalteMex
Imports System.Data.SqlClient

Module mVERSION0011

    ''' <summary>
    ''' Every command runs on trs, so these changes commit or roll back together with the caller's
    ''' transaction.
    ''' </summary>
    Public Sub VERSION0011(ByVal trs As SqlTransaction)

        'Para que se puedan importar facturas del Registro de Comprobantes de Compra/Venta del portal AFIP, con numeros de mas de 5 caracteres
        Dim nVersion As Integer = 11
        Dim dFechaVersion As Date = #10/16/2018#

        Dim strExecute As String

        strExecute = "ALTER TABLE LI_COMPRAS_FACTURAS ALTER COLUMN NUMERO1 INT"
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' Sales gets the same change as purchases so both registers accept the same invoice
        ' numbers.
        strExecute = "ALTER TABLE LI_VENTAS_FACTURAS ALTER COLUMN NUMERO1 INT"
        Using cmd As New SqlClient.SqlCommand(strExecute, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        'Para poder importar las facturas Registro de ventas www.afip.gov.ar
        'liquidacion iva 
        oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "HERRAMIENTAS", "IMPORTAR VENTAS RG 3685", True, False, False, False, False)

        'Aca abajo es donde tenemos que actualizar siempre !! Cada vez que hay una modificación en la BD !!
        oVERSION.UPDATE_VERSION(trs, nVersion, dFechaVersion)

    End Sub

End Module
