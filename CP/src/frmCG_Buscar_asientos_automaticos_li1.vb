' Collects an optional from and to period in MM/YYYY form, checks each with PeriodoOk, and turns
' them into a filter on CG_AUTOMATICOS_LI by year and month. The result is left in the public
' fields CANCELADO and SQL_WHERE. The accept and cancel handlers set these before hiding the form,
' so they are read after the dialog closes. Pressing F12 runs the same path as the Aceptar button.
Option Strict Off
Option Explicit On

Imports CP.Module1

Public Class frmCG_Buscar_asientos_automaticos_li1

    ''' <summary>
    ''' Starts True so the dialog counts as cancelled unless Aceptar gets through validation.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Public SQL_WHERE As String = ""

    Private Sub cmdAceptar_Click( _
            ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles cmdAceptar.Click

        ' A box whose text is exactly "  /" counts as blank, so it skips the check and adds no
        ' condition.
        If txtPeriodo_desde.Text <> "  /" Then
            If Not PeriodoOk(txtPeriodo_desde.Text) Then
                MessageBox.Show("Periodo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo_desde.Focus()
                Exit Sub
            End If
        End If

        If txtPeriodo_hasta.Text <> "  /" Then
            If Not PeriodoOk(txtPeriodo_hasta.Text) Then
                MessageBox.Show("Periodo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo_hasta.Focus()
                Exit Sub
            End If
        End If

        SQL_WHERE = ""

        ' Each condition starts with " AND " so both can be joined; the part after the slash is
        ' the year and the part before it is the month.
        If IsDate(Me.txtPeriodo_desde.Text) Then
            ' This builds the period as the number ANIO * 100 + MES, so MES 3 and ANIO 2024 give 202403.
            ' That number is compared with the entry built the same way from its MM/YYYY text.
            SQL_WHERE = SQL_WHERE & " AND CG_AUTOMATICOS_LI.ANIO * 100 + CG_AUTOMATICOS_LI.MES >= " & (CInt(Split(txtPeriodo_desde.Text, "/")(1)) * 100 + CInt(Split(txtPeriodo_desde.Text, "/")(0))).ToString()
        End If

        If IsDate(Me.txtPeriodo_hasta.Text) Then
            SQL_WHERE = SQL_WHERE & " AND CG_AUTOMATICOS_LI.ANIO * 100 + CG_AUTOMATICOS_LI.MES <= " & (CInt(Split(txtPeriodo_hasta.Text, "/")(1)) * 100 + CInt(Split(txtPeriodo_hasta.Text, "/")(0))).ToString()
        End If

        If SQL_WHERE <> "" Then
            ' Substring(5) drops the leading " AND " (five characters), so " AND X >= 202403"
            ' becomes "X >= 202403".
            SQL_WHERE = SQL_WHERE.Substring(5)
        Else
            SQL_WHERE = GalteMex.mLI_CONS.CONST_WHERE_NULO
        End If

        CANCELADO = False
        ' Hiding instead of closing keeps the fields readable after the dialog returns.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click( _
            ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles cmdCancelar.Click

        CANCELADO = True
        Me.Hide()

    End Sub
    Private Sub txtPeriodo_desde_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo_desde.GotFocus
        txtPeriodo_desde.SelectAll()
    End Sub

    Private Sub txtPeriodo_desde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtPeriodo__hasta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo_hasta.GotFocus
        txtPeriodo_hasta.SelectAll()
    End Sub
    Private Sub txtPeriodo_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub frmBuscar_compras_factura1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F12
                Call cmdAceptar_Click(sender, e)
        End Select
    End Sub

End Class
