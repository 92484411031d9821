' Prints numbered blank sheets for sales listings. The user types a first and a last page number,
' and one dataset row is built for each page in that range. Those rows are bound to a report along
' with company header parameters, which are looked up in oTABLA_CUIT for the current
' REGISTRO_CUIT. The report is then shown in the shared frmReportesViewer form.
Option Explicit On

Imports GalteMex
Public Class frmLI_Herramientas_listados_numerar_hojas_ventas

    Private Sub frmListados_numerar_hojas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' The toolbar button reuses the exit button's handler, so both close the form the same way.
    ''' </summary>
    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        cmdSalir_Click(sender, e)
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub ImpresoraToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click
        Dim desd As Integer
        ' TryParse rejects empty or non-numeric text, so no report is built until both bounds are
        ' valid integers.
        If Not Integer.TryParse(txtNumero_pagina_desde.Text, desd) Then
            MessageBox.Show("Número de hoja inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_pagina_desde.Focus()
            Exit Sub
        End If
        Dim hast As Integer
        If Not Integer.TryParse(txtNumero_pagina_hasta.Text, hast) Then
            MessageBox.Show("Número de hoja inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_pagina_hasta.Focus()
            Exit Sub
        End If

        Dim oDAtaset As New DataSetListados_numeracion_hojas
        ' The range is inclusive. For example, 5 to 8 adds pages 5, 6, 7 and 8. If the first
        ' number is greater than the last, no rows are added.
        For i As Integer = desd To hast
            Dim row As DataSetListados_numeracion_hojas.HOJASRow = oDAtaset.HOJAS.NewHOJASRow
            row.PAGINA = i
            oDAtaset.HOJAS.Rows.Add(row)
        Next

        Dim oFormulario As New crListados_numeracion_hojas_ventas
        ' The HOJAS table is bound before VerifyDatabase and before the parameters are set.
        oFormulario.Database.Tables("HOJAS").SetDataSource(oDAtaset.HOJAS)
        oFormulario.VerifyDatabase()
        oFormulario.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        oFormulario.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        oFormulario.SetParameterValue("DOMICILIO", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        oFormulario.SetParameterValue("CUIT", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        ' When the value is empty, the parameter is set to an empty string, so the label prefix
        ' does not print on its own.
        If oTABLA_CUIT.SELECT_NUMERO_INSCRIPCION_RPC(REGISTRO_CUIT) <> "" Then
            oFormulario.SetParameterValue("NUMERO_INSCRIPCION_RPC", "Nº I.R.P.C : " & oTABLA_CUIT.SELECT_NUMERO_INSCRIPCION_RPC(REGISTRO_CUIT))
        Else
            oFormulario.SetParameterValue("NUMERO_INSCRIPCION_RPC", "")
        End If
        If oTABLA_CUIT.SELECT_ACTIVIDAD(REGISTRO_CUIT) <> "" Then
            oFormulario.SetParameterValue("ACTIVIDAD", "ACTIVIDAD: " & oTABLA_CUIT.SELECT_ACTIVIDAD(REGISTRO_CUIT))
        Else
            oFormulario.SetParameterValue("ACTIVIDAD", "")
        End If
        ' The report goes to the shared viewer, which takes this form's title.
        frmReportesViewer.crv.ReportSource = oFormulario
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.Show()
    End Sub

    Private Sub txtNumero_pagina_desde_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumero_pagina_desde.GotFocus
        ' Selecting all text on focus lets a new number replace the old one as it is typed.
        txtNumero_pagina_desde.SelectAll()
    End Sub

    Private Sub txtNumero_pagina_desde_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_pagina_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.entero)
    End Sub

    Private Sub txtNumero_pagina_hasta_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumero_pagina_hasta.GotFocus
        txtNumero_pagina_hasta.SelectAll()
    End Sub

    Private Sub txtNumero_pagina_hasta_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_pagina_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.entero)
    End Sub
End Class
