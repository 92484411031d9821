' Opens the concept search form as a modal dialog and returns its CODIGO, or 0 when the dialog
' reports CANCELADO.
Option Explicit On


Module mSJBuscar_archivos_concepto

    Function SJ_Buscar_concepto() As Integer
        Dim mBuscar As frmSJ_BuscarConceptos2 = My.Forms.frmSJ_BuscarConceptos2
        mBuscar.ShowDialog()
        If mBuscar.CANCELADO = False Then
            SJ_Buscar_concepto = mBuscar.CODIGO
        Else
            SJ_Buscar_concepto = 0
        End If

        ' Disposing the default instance makes My.Forms build a fresh form on the next call.
        mBuscar.Dispose()
        mBuscar = Nothing

    End Function


End Module
