Imports GalteMex
Imports Melrilia_Logger.Module1

''' <summary>
''' Inflation adjustment entry (RECPAM) between a start month and a closing month, by the indirect method (accounts
''' marked for automatic adjustment) or the direct one (monetary accounts). The entry is computed by
''' oCG_Movimientos_asientos_automaticos, shown in frmCG_Movimientos_automaticos_grabar and saved on confirmation.
''' </summary>
Public Class frmCG_Movimientos_automaticos_ajuste_por_inflacion

    Private Sub frmCG_Movimientos_automaticos_ajuste_por_inflacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The fiscal year's first and last months are proposed.
        txtPeriodo_inicio.Text = Format(oCG_EJERCICIOS.SELECT_FECHA_DESDE, "MM/yyyy")
        txtPeriodo_cierre.Text = Format(oCG_EJERCICIOS.SELECT_FECHA_HASTA, "MM/yyyy")
    End Sub

    Private Sub frmCG_Movimientos_automaticos_ajuste_por_inflacion_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            cmdSalir_Click(sender, e)
        End If
    End Sub

    Private Sub cmdCalcular_Click(sender As Object, e As EventArgs) Handles cmdCalcular.Click
        ' Both periods are checked in order, start first. The first invalid one receives focus.
        For Each txt As MaskedTextBox In New MaskedTextBox() {txtPeriodo_inicio, txtPeriodo_cierre}
            If Not PeriodoOk(txt.Text) Then
                MostrarError("Período inválido.", "MOVIMIENTOS > AJUSTE POR INFLACION > Cálculos", "", Nothing)
                txt.Focus()
                Exit Sub
            End If
        Next
        Dim anio_inicio As Integer = GetAnioPeriodo(txtPeriodo_inicio.Text)
        Dim mes_inicio As Integer = GetMesPeriodo(txtPeriodo_inicio.Text)
        Dim anio_cierre As Integer = GetAnioPeriodo(txtPeriodo_cierre.Text)
        Dim mes_cierre As Integer = GetMesPeriodo(txtPeriodo_cierre.Text)
        ' Periods are compared as year*100+month. Start 03/2024 gives 202403 and close 12/2023
        ' gives 202312, so that pair is refused. Equal months pass.
        If anio_inicio * 100 + mes_inicio > anio_cierre * 100 + mes_cierre Then
            MostrarError("El período de inicio es posterior al de cierre.", "MOVIMIENTOS > AJUSTE POR INFLACION > Cálculos", "", Nothing)
            txtPeriodo_inicio.Focus()
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        ' Only one method runs, chosen by optIndirecto. Whichever runs, the result is read from
        ' dsASIENTOS below.
        If optIndirecto.Checked Then
            oCG_Movimientos_asientos_automaticos.ASIENTO_RECPAM_INDIRECTO(anio_inicio, mes_inicio, anio_cierre, mes_cierre)
        Else
            oCG_Movimientos_asientos_automaticos.CALCULO_RECPAM_DIRECTO(anio_inicio, mes_inicio, anio_cierre, mes_cierre)
        End If
        Me.Cursor = Cursors.Default

        ' With no entries the preview dialog is never opened and nothing is saved.
        If oCG_Movimientos_asientos_automaticos.dsASIENTOS.ASIENTOS.Count = 0 Then
            MostrarError("No se generaron asientos de ajuste.", "MOVIMIENTOS > AJUSTE POR INFLACION > Cálculos", "", Nothing)
            Exit Sub
        End If
        ' The preview binds dsASIENTOS when it loads, and GRABAR_ASIENTOS runs only if the user
        ' confirms. Disposing the default instance makes the next calculation open a new preview
        ' that binds the new result.
        With My.Forms.frmCG_Movimientos_automaticos_grabar
            .ShowDialog()
            If Not .CANCELADO Then
                oCG_Movimientos_asientos_automaticos.GRABAR_ASIENTOS()
                MostrarInformacion("Los asientos han sido grabados.", "MOVIMIENTOS > AJUSTE POR INFLACION > Cálculos")
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Escape on this form reaches Close through the KeyDown handler.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
