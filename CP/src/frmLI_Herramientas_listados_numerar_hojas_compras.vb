' Builds and previews a report of numbered sheets. The print button reads a first and last sheet
' number and fills an in-memory dataset with one row per number. It binds that table to the
' Crystal report, sets the company header parameters looked up from REGISTRO_CUIT, and shows the
' report in a shared viewer form. Both number boxes pass their keystrokes through the integer
' filter and select their text on focus.
Imports GalteMex
Imports GalteMex.ADODB_CP

Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmLI_Herramientas_listados_numerar_hojas_compras

    Private Sub frmListados_numerar_hojas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        ' Delegates to the close button handler so both controls behave the same.
        cmdSalir_Click(sender, e)
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub


    Private Sub ImpresoraToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click
        Dim PAGINA_DESDE As Integer
        Dim PAGINA_HASTA As Integer

        ' Empty text or a value outside the Integer range fails TryParse. The message is shown and
        ' focus returns to the offending box before any report work starts.
        If Not Integer.TryParse(txtNumero_pagina_desde.Text, PAGINA_DESDE) Then
            MessageBox.Show("Número de hoja inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_pagina_desde.Focus()
            Exit Sub
        End If
        If Not Integer.TryParse(txtNumero_pagina_hasta.Text, PAGINA_HASTA) Then
            MessageBox.Show("Número de hoja inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_pagina_hasta.Focus()
            Exit Sub
        End If

        Dim ds_listado As New DataSetListados_numeracion_hojas
        ' The range is inclusive, so 5 to 7 adds rows 5, 6 and 7. If the first number exceeds the
        ' last, the loop never runs and the report gets no rows.
        For NUMERO_PAGINA As Integer = PAGINA_DESDE To PAGINA_HASTA
            Dim rowNew As DataSetListados_numeracion_hojas.HOJASRow = ds_listado.HOJAS.NewHOJASRow
            rowNew.PAGINA = NUMERO_PAGINA
            ds_listado.HOJAS.Rows.Add(rowNew)
        Next NUMERO_PAGINA

        Dim rep As New crListados_numeracion_hojas_compras
        ' The table name must match the one defined in the report for the binding to take effect.
        rep.Database.Tables("HOJAS").SetDataSource(ds_listado.HOJAS)
        rep.VerifyDatabase()

        rep.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        rep.SetParameterValue("NOMBRE_EMPRESA", SELECT_NOMBRE(REGISTRO_CUIT))
        rep.SetParameterValue("DOMICILIO", SELECT_DIRECCION(REGISTRO_CUIT))
        rep.SetParameterValue("CUIT", SELECT_CUIT(REGISTRO_CUIT))
        ' The label prefix is added only when a value exists, so an empty lookup leaves a blank
        ' line rather than a bare label.
        If SELECT_NUMERO_INSCRIPCION_RPC(REGISTRO_CUIT) <> "" Then
            rep.SetParameterValue("NUMERO_INSCRIPCION_RPC", "Nº I.R.P.C : " & SELECT_NUMERO_INSCRIPCION_RPC(REGISTRO_CUIT))
        Else
            rep.SetParameterValue("NUMERO_INSCRIPCION_RPC", "")
        End If

        If SELECT_ACTIVIDAD(REGISTRO_CUIT) <> "" Then
            rep.SetParameterValue("ACTIVIDAD", "ACTIVIDAD: " & SELECT_ACTIVIDAD(REGISTRO_CUIT))
        Else
            rep.SetParameterValue("ACTIVIDAD", "")
        End If

        ' Uses the viewer's default instance, so printing again replaces the report it shows.
        frmReportesViewer.crv.ReportSource = rep
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.Show()
    End Sub

    Private Sub txtNumero_pagina_desde_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero_pagina_desde.GotFocus
        ' Selecting all on focus lets a typed number replace the old one.
        txtNumero_pagina_desde.SelectAll()
    End Sub
    Private Sub txtNumero_pagina_desde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_pagina_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtNumero_pagina_hasta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero_pagina_hasta.GotFocus
        txtNumero_pagina_hasta.SelectAll()
    End Sub
    Private Sub txtNumero_pagina_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_pagina_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

End Class
