' Prints a run of numbered sheets. Two text boxes give the first and last sheet number, and each
' number in that range becomes one row of a dataset. The rows feed a report whose header
' parameters come from the company record selected by REGISTRO_CUIT. The finished report opens in
' the shared viewer form.
Imports GalteMex

Public Class frmSJ_Listados_numerar_hojas

    Private Sub frmListados_numerar_hojas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        ' Routes the toolbar button through the cmdSalir handler so both exit paths close the form
        ' the same way.
        cmdSalir_Click(sender, e)
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub ImpresoraToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click
        Dim Pagina_desde As Integer
        Dim Pagina_hasta As Integer

        ' TryParse fails on empty or non-numeric text, so printing stops and focus returns to the
        ' bad box, where GotFocus selects its text for retyping.
        If Not Integer.TryParse(txtNumero_pagina_desde.Text, Pagina_desde) Then
            MessageBox.Show("Número de hoja inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_pagina_desde.Focus()
            Exit Sub
        End If

        If Not Integer.TryParse(txtNumero_pagina_hasta.Text, Pagina_hasta) Then
            MessageBox.Show("Número de hoja inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_pagina_hasta.Focus()
            Exit Sub
        End If

        Dim xDS As New DataSetSJ_Listados_numeracion_hojas
        ' Both ends are inclusive, so 5 to 7 gives rows 5, 6 and 7. If the first number is larger
        ' than the last, the loop never runs and the report gets no rows.
        For iPag As Integer = Pagina_desde To Pagina_hasta
            Dim Row As DataSetSJ_Listados_numeracion_hojas.HOJASRow = xDS.HOJAS.NewHOJASRow
            Row.PAGINA = iPag
            xDS.HOJAS.Rows.Add(Row)
        Next

        Dim xRPT As New crSJ_Listados_numeracion_hojas

        ' The data table is bound before VerifyDatabase and before the parameters are set.
        xRPT.Database.Tables("HOJAS").SetDataSource(xDS.HOJAS)
        xRPT.VerifyDatabase()

        xRPT.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        xRPT.SetParameterValue("DOMICILIO", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        xRPT.SetParameterValue("CUIT", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)) 'Cuit
        xRPT.SetParameterValue("ACTIVIDAD", oTABLA_CUIT.SELECT_ACTIVIDAD(REGISTRO_CUIT))

        ' Uses the viewer's default form instance and shows it non-modally.
        frmReportesViewer.crv.ReportSource = xRPT

        frmReportesViewer.Text = Me.Text
        frmReportesViewer.Show()

    End Sub

    Private Sub txtNumero_pagina_desde_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero_pagina_desde.GotFocus
        txtNumero_pagina_desde.SelectAll()
    End Sub

    Private Sub txtNumero_pagina_desde_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_pagina_desde.KeyPress
        ' Keystroke filtering is left to the shared KeyPressed helper in its Entero mode.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtNumero_pagina_hasta_GotFocus(sender As Object, e As EventArgs) Handles txtNumero_pagina_hasta.GotFocus
        txtNumero_pagina_hasta.SelectAll()
    End Sub

    Private Sub txtNumero_pagina_hasta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_pagina_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
End Class
