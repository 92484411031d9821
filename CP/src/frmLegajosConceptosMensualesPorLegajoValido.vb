Imports GalteMex

Public Class frmLegajosConceptosMensualesPorLegajoValido

    ''' <summary>
    ''' The caller must set this and CODIGO before Grabar, as they key every EXISTE lookup.
    ''' </summary>
    Public PARAMETRO_LEGAJO As Long
    Public CODIGO As Integer

    ' Stays True unless Grabar passes every check, so closing with Cancelar or ESC reports a cancel.
    Public CANCELADO As Boolean = True

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' GetMesPeriodo is reached only when PeriodoOk passes; the month must lie in 1 to 12
        ' because DateSerial would shift anything else into a neighbouring year.
        If Not PeriodoOk(txtDesde.Text) OrElse GetMesPeriodo(txtDesde.Text) < 1 OrElse GetMesPeriodo(txtDesde.Text) > 12 Then
            MessageBox.Show("Período desde incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDesde.Focus()
            Exit Sub
        End If

        If Not PeriodoOk(txtHasta.Text) OrElse GetMesPeriodo(txtHasta.Text) < 1 OrElse GetMesPeriodo(txtHasta.Text) > 12 Then
            MessageBox.Show("Período hasta incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtHasta.Focus()
            Exit Sub
        End If

        ' Comparing first-of-month dates: desde 09/2024 with hasta 08/2024 is refused, while the
        ' same month at both ends is allowed.
        If DateSerial(GetAnioPeriodo(txtDesde.Text), GetMesPeriodo(txtDesde.Text), 1) > DateSerial(GetAnioPeriodo(txtHasta.Text), GetMesPeriodo(txtHasta.Text), 1) Then
            MessageBox.Show("El período desde es posterior al período hasta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDesde.Focus()
            Exit Sub
        End If

        ' -1 means nothing in the list has been chosen.
        If txtValido.SelectedIndex = -1 Then
            MessageBox.Show("Seleccione un valor para el campo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtValido.Focus()
            Exit Sub
        End If

        ' A new range must not overlap months already loaded for the legajo and concept.
        If txtDesde.Enabled Then
            ' The scan runs only while txtDesde is enabled.
            Dim dDesde As Date = DateSerial(GetAnioPeriodo(txtDesde.Text), GetMesPeriodo(txtDesde.Text), 1)
            Dim dHasta As Date = DateSerial(GetAnioPeriodo(txtHasta.Text), GetMesPeriodo(txtHasta.Text), 1)
            ' Inclusive range: 11/2024 to 02/2025 checks four months, crossing the year through
            ' AddMonths.
            Do While dDesde <= dHasta
                If oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO.EXISTE(PARAMETRO_LEGAJO, CShort(dDesde.Year), CShort(dDesde.Month), CODIGO) Then
                    ' The first stored month is named and the scan stops.
                    MessageBox.Show("Registro duplicado: " & Format(dDesde, "MM/yyyy") & ".", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtDesde.Focus()
                    Exit Sub
                End If
                dDesde = dDesde.AddMonths(1)
            Loop
        End If

        ' Reached only after all checks pass; Hide keeps the instance for the caller to read.
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Reset because a prior save on the same instance leaves it False.
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ' KeyPreview is on, so F12 saves from any control.
    Private Sub frmLegajosConceptosMensualesPorLegajoValido_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            ' F12 goes through the same checks as the button, so it cannot skip validation.
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
