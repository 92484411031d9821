''' <summary>
''' Shows the account search dialog modally and returns its REGISTRO value, or 0 when cancelled,
''' then disposes the form.
''' </summary>
Public Module mCG_Buscar_cuenta

    Public Function CG_BuscarCuenta() As Integer

        Dim FORMULARIO As frmCG_Buscar_cuenta = My.Forms.frmCG_Buscar_cuenta

        FORMULARIO.ShowDialog()
        If Not FORMULARIO.CANCELADO Then
            CG_BuscarCuenta = FORMULARIO.REGISTRO
        Else
            CG_BuscarCuenta = 0
        End If

        FORMULARIO.Dispose()
        FORMULARIO = Nothing

    End Function
End Module
