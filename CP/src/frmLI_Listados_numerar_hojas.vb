' Prints blank numbered sheets for the company's VAT book in a general or a cooperative layout,
' chosen from the book format stored for the current REGISTRO_CUIT. On load the stored format is
' shown in txtFormato, and the print button reads it again to pick one of the two print routines.
' Each routine takes a page range, plus extra fields for cooperatives, from a modal dialog. It
' builds one HOJAS row per page, binds the rows to the matching report, sets the company
' parameters and opens the report in the shared viewer form.
Imports GalteMex

Public Class frmLI_Listados_numerar_hojas

    Private Sub frmListados_numerar_hojas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.WindowState = FormWindowState.Maximized

        '-----------------------------------------------------------------
        '    CARGO EL TIPO DE FORMATO DEL LIBRO                          |
        '-----------------------------------------------------------------

        Dim SELECTEDIndex = oTABLA_CUIT.SELECT_LI_TIPO_FORMATO_LIBRO_IVA(REGISTRO_CUIT)

        ' Any value other than 1 or 2 leaves txtFormato unchanged, and the print button then does
        ' nothing.
        Select Case SELECTEDIndex
            Case 1
                txtFormato.Text = "General"
            Case 2
                txtFormato.Text = "Cooperativas"
        End Select

    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click

        Me.cmdSalir_Click(sender, e)

    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click

        Me.Close()

    End Sub

    Private Sub ImpresoraToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click

        ' The format is queried again instead of read from txtFormato, so printing follows the
        ' stored value.
        Dim SELECTEDIndex = oTABLA_CUIT.SELECT_LI_TIPO_FORMATO_LIBRO_IVA(REGISTRO_CUIT)

        Select Case SELECTEDIndex
            Case 1
                ImprimirGeneral()
            Case 2
                ImprimirCooperativas()

        End Select

    End Sub

    Private Sub ImprimirGeneral()

        Dim NUMERO_PAGINA_DESDE As Integer
        Dim NUMERO_PAGINA_HASTA As Integer
        Dim SALIR As Boolean

        ' The dialog is used through its default instance, and disposing it after reading means
        ' the next access creates a fresh instance.
        With frmLI_Listados_numerar_hojas_pagina_formato_general

            .ShowDialog()

            If .CANCELADO = False Then

                ' Integer.Parse throws on empty or non-numeric text, so both fields must hold
                ' whole numbers.
                NUMERO_PAGINA_DESDE = Integer.Parse(.txtNumero_pagina_desde.Text)
                NUMERO_PAGINA_HASTA = Integer.Parse(.txtNumero_pagina_hasta.Text)

                SALIR = False

            Else
                ' The flag defers the exit until after Dispose, so a cancelled dialog is released
                ' too.
                SALIR = True
            End If

            .Dispose()

        End With

        If SALIR = True Then Exit Sub

        Dim DS As New DataSetListados_numeracion_hojas
        Dim HOJAS As DataSetListados_numeracion_hojas.HOJASRow

        ' Both ends are inclusive, so 5 to 8 gives rows 5, 6, 7 and 8. If the start is above the
        ' end, no rows are added.
        For X As Integer = NUMERO_PAGINA_DESDE To NUMERO_PAGINA_HASTA

            HOJAS = DS.HOJAS.NewHOJASRow()
            HOJAS.PAGINA = X
            DS.HOJAS.Rows.Add(HOJAS)

        Next

        Dim CRREPORTE As New crListados_numeracion_hojas_formato_general

        ' The name "HOJAS" must match the report's table for the rows to reach it.
        CRREPORTE.Database.Tables("HOJAS").SetDataSource(DS.HOJAS)

        CRREPORTE.VerifyDatabase()

        CRREPORTE.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)

        '---------------------
        'DATOS DEL REPORTE
        '---------------------
        CRREPORTE.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))

        CRREPORTE.SetParameterValue("DOMICILIO", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        CRREPORTE.SetParameterValue("CUIT", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        ' An empty inscription number sends an empty string, so no label prints. Otherwise the
        ' number gets the "Nº I.R.P.C : " prefix.
        If oTABLA_CUIT.SELECT_NUMERO_INSCRIPCION_RPC(REGISTRO_CUIT) <> "" Then
            CRREPORTE.SetParameterValue("NUMERO_INSCRIPCION_RPC", "Nº I.R.P.C : " & oTABLA_CUIT.SELECT_NUMERO_INSCRIPCION_RPC(REGISTRO_CUIT))
        Else
            CRREPORTE.SetParameterValue("NUMERO_INSCRIPCION_RPC", "")
        End If
        If oTABLA_CUIT.SELECT_ACTIVIDAD(REGISTRO_CUIT) <> "" Then
            CRREPORTE.SetParameterValue("ACTIVIDAD", "ACTIVIDAD: " & oTABLA_CUIT.SELECT_ACTIVIDAD(REGISTRO_CUIT))
        Else
            CRREPORTE.SetParameterValue("ACTIVIDAD", "")
        End If

        frmReportesViewer.crv.ReportSource = CRREPORTE
        frmReportesViewer.Text = Me.Text

        ' Show is modeless, so this form stays usable while the report is open.
        frmReportesViewer.Show()

    End Sub


    ''' <summary>
    ''' Same flow as ImprimirGeneral, but the dialog also asks for a habilitación number and a
    ''' title, and the report takes more company fields.
    ''' </summary>
    Private Sub ImprimirCooperativas()

        Dim NUMERO_PAGINA_DESDE As Integer
        Dim NUMERO_PAGINA_HASTA As Integer
        Dim LI_NUMERO_HABILITACION_SEACMCEL As Integer
        Dim TITULO As String = ""
        Dim SALIR As Boolean

        With frmLI_Listados_numerar_hojas_pagina_formato_cooperativas

            .ShowDialog()

            If .CANCELADO = False Then

                NUMERO_PAGINA_DESDE = Integer.Parse(.txtNumero_pagina_desde.Text)
                NUMERO_PAGINA_HASTA = Integer.Parse(.txtNumero_pagina_hasta.Text)
                ' The habilitación number is parsed like the page limits and throws on non-numeric
                ' text.
                LI_NUMERO_HABILITACION_SEACMCEL = Integer.Parse(.txtNumero_habilitacion_SEACMCEL.Text)
                TITULO = .txtTitulo.Text

                SALIR = False

            Else
                SALIR = True
            End If

            .Dispose()

        End With

        If SALIR = True Then Exit Sub

        Dim DS As New DataSetListados_numeracion_hojas
        Dim HOJAS As DataSetListados_numeracion_hojas.HOJASRow

        For X As Integer = NUMERO_PAGINA_DESDE To NUMERO_PAGINA_HASTA

            HOJAS = DS.HOJAS.NewHOJASRow()
            HOJAS.PAGINA = X
            DS.HOJAS.Rows.Add(HOJAS)

        Next

        Dim CRREPORTE As New crListados_numeracion_hojas_formato_cooperativas

        CRREPORTE.Database.Tables("HOJAS").SetDataSource(DS.HOJAS)

        CRREPORTE.VerifyDatabase()

        '---------------------
        'DATOS DEL REPORTE
        '---------------------
        CRREPORTE.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        ' The address joins street, locality and province name with " - ". The province name is
        ' looked up from the company's province code.
        CRREPORTE.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT) & " - " & oTABLA_CUIT.SELECT_LOCALIDAD(REGISTRO_CUIT) & " - " & oTIPOS_PROVINCIAS.SELECT_NOMBRE(oTABLA_CUIT.SELECT_CODIGO_PROVINCIA(REGISTRO_CUIT)))
        CRREPORTE.SetParameterValue("CUIT", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        CRREPORTE.SetParameterValue("NUMERO_INGRESOS_BRUTOS", oTABLA_CUIT.SELECT_NUMERO_INGRESOS_BRUTOS(REGISTRO_CUIT))
        If oTABLA_CUIT.SELECT_ACTIVIDAD(REGISTRO_CUIT) <> "" Then
            CRREPORTE.SetParameterValue("ACTIVIDAD", "ACTIVIDAD: " & oTABLA_CUIT.SELECT_ACTIVIDAD(REGISTRO_CUIT))
        Else
            CRREPORTE.SetParameterValue("ACTIVIDAD", "")
        End If
        ' The two cooperative values come from the CUIT table and are passed unchanged.
        CRREPORTE.SetParameterValue("LI_COOP_NMP", oTABLA_CUIT.SELECT_LI_COOP_NMP(REGISTRO_CUIT))
        CRREPORTE.SetParameterValue("LI_COOP_NMN", oTABLA_CUIT.SELECT_LI_COOP_NMN(REGISTRO_CUIT))
        CRREPORTE.SetParameterValue("LI_NUMERO_HABILITACION_SEACMCEL", LI_NUMERO_HABILITACION_SEACMCEL)
        ' The title typed in the dialog goes to the report as entered, even when empty.
        CRREPORTE.SetParameterValue("TITULO", TITULO)

        frmReportesViewer.crv.ReportSource = CRREPORTE
        frmReportesViewer.Text = Me.Text

        frmReportesViewer.Show()

    End Sub


End Class
