' Dialog that edits a set of minimum and maximum remuneration limits kept in a shared parameters
' object. On load, it copies each stored limit into its text box unless the stored value is -1. On
' save, it parses each box, turns blanks back into -1, and hands the whole set to
' UPDATE_SIJP_TOPES in a single call. Per-box handlers select the contents on focus, pass
' keystrokes to KeyPressed, and reformat the text on leaving so entries read as grouped
' two-decimal amounts. The public cancelado flag tells the caller whether the dialog ended through
' a completed save; both buttons hide the form rather than close it.
Imports Microsoft.VisualBasic.Strings
Public Class frmSJ_Archivos_parametros_F931_topes
    ''' <summary>
    ''' Read by the code that showed the dialog once it is hidden. It is False only after a save has
    ''' gone through the update call, and the Cancel button sets it back to True.
    ''' </summary>
    Public cancelado As Boolean
    ''' <summary>
    ''' Starts as cancelled, so a dialog dismissed without a completed save reports cancelled.
    ''' </summary>
    Sub New()
        cancelado = True
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Validates the boxes in a fixed order: minimums 1 to 5, 8 and 9, then the maximums in the
    ''' same order. Only if all of them pass does it send the values to the parameters object,
    ''' confirm with a message box, mark the dialog as not cancelled and hide it. If any box fails,
    ''' nothing is written.
    ''' </summary>
    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Dim RemuneracionMinimo1 As Decimal
        Dim RemuneracionMinimo2 As Decimal
        Dim RemuneracionMinimo3 As Decimal
        Dim RemuneracionMinimo4 As Decimal
        Dim RemuneracionMinimo5 As Decimal
        Dim RemuneracionMinimo6 As Decimal
        Dim RemuneracionMinimo7 As Decimal
        Dim RemuneracionMinimo8 As Decimal
        Dim RemuneracionMinimo9 As Decimal
        Dim RemuneracionMinimo10 As Decimal
        Dim RemuneracionMaximo1 As Decimal
        Dim RemuneracionMaximo2 As Decimal
        Dim RemuneracionMaximo3 As Decimal
        Dim RemuneracionMaximo4 As Decimal
        Dim RemuneracionMaximo5 As Decimal
        Dim RemuneracionMaximo6 As Decimal
        Dim RemuneracionMaximo7 As Decimal
        Dim RemuneracionMaximo8 As Decimal
        Dim RemuneracionMaximo9 As Decimal
        Dim RemuneracionMaximo10 As Decimal
        ' These two values have no box on this form and are always sent as -1, the same marker a
        ' blank box produces.
        Dim RemuneracionDadiva As Decimal = -1
        Dim LicenciasSinHaberes As Decimal = -1
        ' Each box follows the same rule: empty text means not set and becomes -1, and any other
        ' text must parse as a Decimal under the current culture. Decimal.TryParse accepts group
        ' separators, so a box reformatted to 1,234.50 by its LostFocus handler parses back to
        ' 1234.50 in a comma-grouping culture.
        If Me.txtRemuneracion_minimo1.Text <> "" Then
            If Not Decimal.TryParse(Me.txtRemuneracion_minimo1.Text, RemuneracionMinimo1) Then
                ' After the error is reported, focusing the box raises its GotFocus handler, which
                ' selects the whole text so the user can simply retype it.
                Melrilia_Logger.Module1.MostrarError("Valor inválido.", "Grabar parámetros de ART.", "", Nothing)
                Me.txtRemuneracion_minimo1.Focus()
                ' Leaving here keeps the dialog open and cancelado unchanged, so the user can
                ' correct the value and press save again.
                Exit Sub
            End If
        Else
            ' -1 is the value the load routine skips, so a box saved blank comes back blank. A
            ' typed -1 is stored the same way and is also shown blank when the form is loaded
            ' again.
            RemuneracionMinimo1 = -1
        End If
        If Me.txtRemuneracion_minimo2.Text <> "" Then
            If Not Decimal.TryParse(Me.txtRemuneracion_minimo2.Text, RemuneracionMinimo2) Then
                Melrilia_Logger.Module1.MostrarError("Valor inválido.", "Grabar parámetros de ART.", "", Nothing)
                Me.txtRemuneracion_minimo2.Focus()
                Exit Sub
            End If
        Else
            RemuneracionMinimo2 = -1
        End If
        If Me.txtRemuneracion_minimo3.Text <> "" Then
            If Not Decimal.TryParse(Me.txtRemuneracion_minimo3.Text, RemuneracionMinimo3) Then
                Melrilia_Logger.Module1.MostrarError("Valor inválido.", "Grabar parámetros de ART.", "", Nothing)
                Me.txtRemuneracion_minimo3.Focus()
                Exit Sub
            End If
        Else
            RemuneracionMinimo3 = -1
        End If
        If Me.txtRemuneracion_minimo4.Text <> "" Then
            If Not Decimal.TryParse(Me.txtRemuneracion_minimo4.Text, RemuneracionMinimo4) Then
                Melrilia_Logger.Module1.MostrarError("Valor inválido.", "Grabar parámetros de ART.", "", Nothing)
                Me.txtRemuneracion_minimo4.Focus()
                Exit Sub
            End If
        Else
            RemuneracionMinimo4 = -1
        End If
        If Me.txtRemuneracion_minimo5.Text <> "" Then
            If Not Decimal.TryParse(Me.txtRemuneracion_minimo5.Text, RemuneracionMinimo5) Then
                Melrilia_Logger.Module1.MostrarError("Valor inválido.", "Grabar parámetros de ART.", "", Nothing)
                Me.txtRemuneracion_minimo5.Focus()
                Exit Sub
            End If
        Else
            RemuneracionMinimo5 = -1
        End If
        ' The checks go from 5 straight to 8, matching the minimum indices that have boxes and
        ' that the load routine reads.
        If Me.txtRemuneracion_minimo8.Text <> "" Then
            If Not Decimal.TryParse(Me.txtRemuneracion_minimo8.Text, RemuneracionMinimo8) Then
                Melrilia_Logger.Module1.MostrarError("Valor inválido.", "Grabar parámetros de ART.", "", Nothing)
                Me.txtRemuneracion_minimo8.Focus()
                Exit Sub
            End If
        Else
            RemuneracionMinimo8 = -1
        End If
        If Me.txtRemuneracion_minimo9.Text <> "" Then
            If Not Decimal.TryParse(Me.txtRemuneracion_minimo9.Text, RemuneracionMinimo9) Then
                Melrilia_Logger.Module1.MostrarError("Valor inválido.", "Grabar parámetros de ART.", "", Nothing)
                Me.txtRemuneracion_minimo9.Focus()
                Exit Sub
            End If
        Else
            RemuneracionMinimo9 = -1
        End If
        ' Maximums are checked only after every minimum has passed, so when both groups hold
        ' errors the first bad minimum is the one that gets focus.
        If Me.txtRemuneracion_maximo1.Text <> "" Then
            If Not Decimal.TryParse(Me.txtRemuneracion_maximo1.Text, RemuneracionMaximo1) Then
                Melrilia_Logger.Module1.MostrarError("Valor inválido.", "Grabar parámetros de ART.", "", Nothing)
                Me.txtRemuneracion_maximo1.Focus()
                Exit Sub
            End If
        Else
            RemuneracionMaximo1 = -1
        End If
        If Me.txtRemuneracion_maximo2.Text <> "" Then
            If Not Decimal.TryParse(Me.txtRemuneracion_maximo2.Text, RemuneracionMaximo2) Then
                Melrilia_Logger.Module1.MostrarError("Valor inválido.", "Grabar parámetros de ART.", "", Nothing)
                Me.txtRemuneracion_maximo2.Focus()
                Exit Sub
            End If
        Else
            RemuneracionMaximo2 = -1
        End If
        If Me.txtRemuneracion_maximo3.Text <> "" Then
            If Not Decimal.TryParse(Me.txtRemuneracion_maximo3.Text, RemuneracionMaximo3) Then
                Melrilia_Logger.Module1.MostrarError("Valor inválido.", "Grabar parámetros de ART.", "", Nothing)
                Me.txtRemuneracion_maximo3.Focus()
                Exit Sub
            End If
        Else
            RemuneracionMaximo3 = -1
        End If
        If Me.txtRemuneracion_maximo4.Text <> "" Then
            If Not Decimal.TryParse(Me.txtRemuneracion_maximo4.Text, RemuneracionMaximo4) Then
                Melrilia_Logger.Module1.MostrarError("Valor inválido.", "Grabar parámetros de ART.", "", Nothing)
                Me.txtRemuneracion_maximo4.Focus()
                Exit Sub
            End If
        Else
            RemuneracionMaximo4 = -1
        End If
        If Me.txtRemuneracion_maximo5.Text <> "" Then
            If Not Decimal.TryParse(Me.txtRemuneracion_maximo5.Text, RemuneracionMaximo5) Then
                Melrilia_Logger.Module1.MostrarError("Valor inválido.", "Grabar parámetros de ART.", "", Nothing)
                Me.txtRemuneracion_maximo5.Focus()
                Exit Sub
            End If
        Else
            RemuneracionMaximo5 = -1
        End If
        If Me.txtRemuneracion_maximo8.Text <> "" Then
            If Not Decimal.TryParse(Me.txtRemuneracion_maximo8.Text, RemuneracionMaximo8) Then
                Melrilia_Logger.Module1.MostrarError("Valor inválido.", "Grabar parámetros de ART.", "", Nothing)
                Me.txtRemuneracion_maximo8.Focus()
                Exit Sub
            End If
        Else
            RemuneracionMaximo8 = -1
        End If
        ' Last check. Once past it, every local belonging to a box holds either a parsed amount or
        ' -1.
        If Me.txtRemuneracion_maximo9.Text <> "" Then
            If Not Decimal.TryParse(Me.txtRemuneracion_maximo9.Text, RemuneracionMaximo9) Then
                Melrilia_Logger.Module1.MostrarError("Valor inválido.", "Grabar parámetros de ART.", "", Nothing)
                Me.txtRemuneracion_maximo9.Focus()
                Exit Sub
            End If
        Else
            RemuneracionMaximo9 = -1
        End If
        'paso los valores al componente parametros.
        GalteMex.oPARAMETROS.UPDATE_SIJP_TOPES(RemuneracionMinimo1, RemuneracionMinimo2, RemuneracionMinimo3, RemuneracionMinimo4, RemuneracionMinimo5, RemuneracionMinimo6, RemuneracionMinimo7, RemuneracionMinimo8, RemuneracionMinimo9, RemuneracionMinimo10, RemuneracionMaximo10, RemuneracionMaximo1, RemuneracionMaximo2, RemuneracionMaximo3, RemuneracionMaximo4, RemuneracionMaximo5, RemuneracionMaximo6, RemuneracionMaximo7, RemuneracionMaximo8, RemuneracionMaximo9, RemuneracionDadiva, LicenciasSinHaberes)
        ' Reached only when every box parsed and the update call has returned.
        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Cleared only here, after the update, so the caller sees "not cancelled" just for a
        ' completed save.
        cancelado = False
        ' Hiding instead of closing keeps the form instance, and with it cancelado, available to
        ' the code that showed it.
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Fills the boxes from the stored limits when the form loads. It is bound through Handles
    ''' MyBase.Load, so its name plays no part. It reads only the indices that have boxes here: 1 to
    ''' 5, 8 and 9 for both minimums and maximums.
    ''' </summary>
    Private Sub frmSM_Archivos_parametros_sicoss_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' -1 marks an unset limit, so its box stays empty rather than showing -1.00.
        If GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MINIMO(1) <> -1 Then
            ' Format$ uses the current culture. With comma grouping and dot decimals, 1234.5 shows
            ' as 1,234.50, and 0 shows as 0.00 because of the fixed 0.00 at the end of the
            ' pattern.
            Me.txtRemuneracion_minimo1.Text = Format$(GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MINIMO(1), "###,###,##0.00")
        End If
        If GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MINIMO(2) <> -1 Then
            Me.txtRemuneracion_minimo2.Text = Format$(GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MINIMO(2), "###,###,##0.00")
        End If
        If GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MINIMO(3) <> -1 Then
            Me.txtRemuneracion_minimo3.Text = Format$(GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MINIMO(3), "###,###,##0.00")
        End If
        If GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MINIMO(4) <> -1 Then
            Me.txtRemuneracion_minimo4.Text = Format$(GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MINIMO(4), "###,###,##0.00")
        End If
        If GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MINIMO(5) <> -1 Then
            Me.txtRemuneracion_minimo5.Text = Format$(GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MINIMO(5), "###,###,##0.00")
        End If
        If GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MINIMO(8) <> -1 Then
            Me.txtRemuneracion_minimo8.Text = Format$(GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MINIMO(8), "###,###,##0.00")
        End If
        If GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MINIMO(9) <> -1 Then
            Me.txtRemuneracion_minimo9.Text = Format$(GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MINIMO(9), "###,###,##0.00")
        End If

        ' Maximums follow the same -1 rule and the same display pattern as the minimums above.
        If GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(1) <> -1 Then
            Me.txtRemuneracion_maximo1.Text = Format$(GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(1), "###,###,##0.00")
        End If
        If GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(2) <> -1 Then
            Me.txtRemuneracion_maximo2.Text = Format$(GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(2), "###,###,##0.00")
        End If
        If GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(3) <> -1 Then
            Me.txtRemuneracion_maximo3.Text = Format$(GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(3), "###,###,##0.00")
        End If
        If GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(4) <> -1 Then
            Me.txtRemuneracion_maximo4.Text = Format$(GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(4), "###,###,##0.00")
        End If
        If GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(5) <> -1 Then
            Me.txtRemuneracion_maximo5.Text = Format$(GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(5), "###,###,##0.00")
        End If
        If GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(8) <> -1 Then
            Me.txtRemuneracion_maximo8.Text = Format$(GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(8), "###,###,##0.00")
        End If
        If GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(9) <> -1 Then
            Me.txtRemuneracion_maximo9.Text = Format$(GalteMex.oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(9), "###,###,##0.00")
        End If
    End Sub

    ''' <summary>
    ''' Sets cancelado to True even if an earlier save on this same instance had cleared it, then
    ''' hides the form; no parameter is written.
    ''' </summary>
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub


    ''' <summary>
    ''' Selecting everything on focus lets a new amount replace the formatted one without clearing
    ''' it by hand. The save handler relies on this when it moves focus to an invalid box.
    ''' </summary>
    Private Sub txtRemuneracion_minima1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemuneracion_minimo1.GotFocus
        Me.txtRemuneracion_minimo1.SelectAll()
    End Sub
    Private Sub txtRemuneracion_minima2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemuneracion_minimo2.GotFocus
        Me.txtRemuneracion_minimo2.SelectAll()
    End Sub
    Private Sub txtRemuneracion_minima3_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemuneracion_minimo3.GotFocus
        Me.txtRemuneracion_minimo3.SelectAll()
    End Sub
    Private Sub txtRemuneracion_minima4_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemuneracion_minimo4.GotFocus
        Me.txtRemuneracion_minimo4.SelectAll()
    End Sub
    Private Sub txtRemuneracion_minima5_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemuneracion_minimo5.GotFocus
        Me.txtRemuneracion_minimo5.SelectAll()
    End Sub
    Private Sub txtRemuneracion_minima8_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemuneracion_minimo8.GotFocus
        Me.txtRemuneracion_minimo8.SelectAll()
    End Sub
    Private Sub txtRemuneracion_minima9_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemuneracion_minimo9.GotFocus
        Me.txtRemuneracion_minimo9.SelectAll()
    End Sub
    Private Sub txtRemuneracion_maxima1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemuneracion_maximo1.GotFocus
        Me.txtRemuneracion_maximo1.SelectAll()
    End Sub
    Private Sub txtRemuneracion_maxima2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemuneracion_maximo2.GotFocus
        Me.txtRemuneracion_maximo2.SelectAll()
    End Sub
    Private Sub txtRemuneracion_maxima3_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemuneracion_maximo3.GotFocus
        Me.txtRemuneracion_maximo3.SelectAll()
    End Sub
    Private Sub txtRemuneracion_maxima4_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemuneracion_maximo4.GotFocus
        Me.txtRemuneracion_maximo4.SelectAll()
    End Sub
    Private Sub txtRemuneracion_maxima5_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemuneracion_maximo5.GotFocus
        Me.txtRemuneracion_maximo5.SelectAll()
    End Sub
    Private Sub txtRemuneracion_maxima8_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemuneracion_maximo8.GotFocus
        Me.txtRemuneracion_maximo8.SelectAll()
    End Sub
    Private Sub txtRemuneracion_maxima9_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemuneracion_maximo9.GotFocus
        Me.txtRemuneracion_maximo9.SelectAll()
    End Sub
    ''' <summary>
    ''' Every amount box, maximum and minimum alike, hands its keystroke event to KeyPressed with
    ''' the Dec mode. Whatever is done with the keystroke happens there, through the event args it
    ''' receives.
    ''' </summary>
    Private Sub txtRemuneracion_maxima1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemuneracion_maximo1.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRemuneracion_maxima2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemuneracion_maximo2.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRemuneracion_maxima3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemuneracion_maximo3.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRemuneracion_maxima4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemuneracion_maximo4.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRemuneracion_maxima5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemuneracion_maximo5.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRemuneracion_maxima8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemuneracion_maximo8.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRemuneracion_maxima9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemuneracion_maximo9.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    ''' <summary>
    ''' Minimum boxes use the same KeyPressed call as the maximums, so all fourteen boxes share one
    ''' keystroke rule.
    ''' </summary>
    Private Sub txtRemuneracion_minima1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemuneracion_minimo1.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRemuneracion_minima2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemuneracion_minimo2.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRemuneracion_minima3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemuneracion_minimo3.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRemuneracion_minima4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemuneracion_minimo4.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRemuneracion_minima5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemuneracion_minimo5.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRemuneracion_minima8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemuneracion_minimo8.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRemuneracion_minima9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemuneracion_minimo9.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    ''' <summary>
    ''' On leaving a box, the text is trimmed and, if it parses, rewritten in the grouped
    ''' two-decimal form; for example 1500 becomes 1,500.00 in a comma-grouping culture. Text that
    ''' does not parse is left trimmed but otherwise as typed, so the save handler still reports it.
    ''' </summary>
    Private Sub txtRemuneracion_maxima1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemuneracion_maximo1.LostFocus
        Dim Cifra As Decimal
        ' Trimming first turns a box holding only spaces into an empty one, which the save handler
        ' then treats as not set (-1).
        Me.txtRemuneracion_maximo1.Text = Me.txtRemuneracion_maximo1.Text.Trim
        If Me.txtRemuneracion_maximo1.Text <> "" Then
            ' Format$ keeps two decimals. What save later parses is therefore this formatted text,
            ' not any digits the user typed beyond the second decimal.
            If Decimal.TryParse(Me.txtRemuneracion_maximo1.Text, Cifra) Then
                Me.txtRemuneracion_maximo1.Text = Format$(Cifra, "###,###,##0.00")
            End If
        End If
    End Sub
    Private Sub txtRemuneracion_maxima2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemuneracion_maximo2.LostFocus
        Dim Cifra As Decimal
        Me.txtRemuneracion_maximo2.Text = Me.txtRemuneracion_maximo2.Text.Trim
        If Me.txtRemuneracion_maximo2.Text <> "" Then
            If Decimal.TryParse(Me.txtRemuneracion_maximo2.Text, Cifra) Then
                Me.txtRemuneracion_maximo2.Text = Format$(Cifra, "###,###,##0.00")
            End If
        End If
    End Sub
    Private Sub txtRemuneracion_maxima3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemuneracion_maximo3.LostFocus
        Dim Cifra As Decimal
        Me.txtRemuneracion_maximo3.Text = Me.txtRemuneracion_maximo3.Text.Trim
        If Me.txtRemuneracion_maximo3.Text <> "" Then
            If Decimal.TryParse(Me.txtRemuneracion_maximo3.Text, Cifra) Then
                Me.txtRemuneracion_maximo3.Text = Format$(Cifra, "###,###,##0.00")
            End If
        End If
    End Sub
    Private Sub txtRemuneracion_maxima4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemuneracion_maximo4.LostFocus
        Dim Cifra As Decimal
        Me.txtRemuneracion_maximo4.Text = Me.txtRemuneracion_maximo4.Text.Trim
        If Me.txtRemuneracion_maximo4.Text <> "" Then
            If Decimal.TryParse(Me.txtRemuneracion_maximo4.Text, Cifra) Then
                Me.txtRemuneracion_maximo4.Text = Format$(Cifra, "###,###,##0.00")
            End If
        End If
    End Sub
    Private Sub txtRemuneracion_maxima5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemuneracion_maximo5.LostFocus
        Dim Cifra As Decimal
        Me.txtRemuneracion_maximo5.Text = Me.txtRemuneracion_maximo5.Text.Trim
        If Me.txtRemuneracion_maximo5.Text <> "" Then
            If Decimal.TryParse(Me.txtRemuneracion_maximo5.Text, Cifra) Then
                Me.txtRemuneracion_maximo5.Text = Format$(Cifra, "###,###,##0.00")
            End If
        End If
    End Sub
    Private Sub txtRemuneracion_maxima8_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemuneracion_maximo8.LostFocus
        Dim Cifra As Decimal
        Me.txtRemuneracion_maximo8.Text = Me.txtRemuneracion_maximo8.Text.Trim
        If Me.txtRemuneracion_maximo8.Text <> "" Then
            If Decimal.TryParse(Me.txtRemuneracion_maximo8.Text, Cifra) Then
                Me.txtRemuneracion_maximo8.Text = Format$(Cifra, "###,###,##0.00")
            End If
        End If
    End Sub
    Private Sub txtRemuneracion_maxima9_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemuneracion_maximo9.LostFocus
        Dim Cifra As Decimal
        Me.txtRemuneracion_maximo9.Text = Me.txtRemuneracion_maximo9.Text.Trim
        If Me.txtRemuneracion_maximo9.Text <> "" Then
            If Decimal.TryParse(Me.txtRemuneracion_maximo9.Text, Cifra) Then
                Me.txtRemuneracion_maximo9.Text = Format$(Cifra, "###,###,##0.00")
            End If
        End If
    End Sub
    ''' <summary>
    ''' The minimum boxes repeat the maximum LostFocus logic. A change to the display pattern has to
    ''' be made in every one of these handlers and in the load routine, so that load, leave and save
    ''' keep producing text that TryParse accepts.
    ''' </summary>
    Private Sub txtRemuneracion_minima1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemuneracion_minimo1.LostFocus
        Dim Cifra As Decimal
        Me.txtRemuneracion_minimo1.Text = Me.txtRemuneracion_minimo1.Text.Trim
        If Me.txtRemuneracion_minimo1.Text <> "" Then
            If Decimal.TryParse(Me.txtRemuneracion_minimo1.Text, Cifra) Then
                Me.txtRemuneracion_minimo1.Text = Format$(Cifra, "###,###,##0.00")
            End If
        End If
    End Sub
    Private Sub txtRemuneracion_minima2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemuneracion_minimo2.LostFocus
        Dim Cifra As Decimal
        Me.txtRemuneracion_minimo2.Text = Me.txtRemuneracion_minimo2.Text.Trim
        If Me.txtRemuneracion_minimo2.Text <> "" Then
            If Decimal.TryParse(Me.txtRemuneracion_minimo2.Text, Cifra) Then
                Me.txtRemuneracion_minimo2.Text = Format$(Cifra, "###,###,##0.00")
            End If
        End If
    End Sub
    Private Sub txtRemuneracion_minima3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemuneracion_minimo3.LostFocus
        Dim Cifra As Decimal
        Me.txtRemuneracion_minimo3.Text = Me.txtRemuneracion_minimo3.Text.Trim
        If Me.txtRemuneracion_minimo3.Text <> "" Then
            If Decimal.TryParse(Me.txtRemuneracion_minimo3.Text, Cifra) Then
                Me.txtRemuneracion_minimo3.Text = Format$(Cifra, "###,###,##0.00")
            End If
        End If
    End Sub
    Private Sub txtRemuneracion_minima4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemuneracion_minimo4.LostFocus
        Dim Cifra As Decimal
        Me.txtRemuneracion_minimo4.Text = Me.txtRemuneracion_minimo4.Text.Trim
        If Me.txtRemuneracion_minimo4.Text <> "" Then
            If Decimal.TryParse(Me.txtRemuneracion_minimo4.Text, Cifra) Then
                Me.txtRemuneracion_minimo4.Text = Format$(Cifra, "###,###,##0.00")
            End If
        End If
    End Sub
    Private Sub txtRemuneracion_minima5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemuneracion_minimo5.LostFocus
        Dim Cifra As Decimal
        Me.txtRemuneracion_minimo5.Text = Me.txtRemuneracion_minimo5.Text.Trim
        If Me.txtRemuneracion_minimo5.Text <> "" Then
            If Decimal.TryParse(Me.txtRemuneracion_minimo5.Text, Cifra) Then
                Me.txtRemuneracion_minimo5.Text = Format$(Cifra, "###,###,##0.00")
            End If
        End If
    End Sub
    Private Sub txtRemuneracion_minima8_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemuneracion_minimo8.LostFocus
        Dim Cifra As Decimal
        Me.txtRemuneracion_minimo8.Text = Me.txtRemuneracion_minimo8.Text.Trim
        If Me.txtRemuneracion_minimo8.Text <> "" Then
            If Decimal.TryParse(Me.txtRemuneracion_minimo8.Text, Cifra) Then
                Me.txtRemuneracion_minimo8.Text = Format$(Cifra, "###,###,##0.00")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Last of the per-box handlers. A new amount box needs its own GotFocus, KeyPress and
    ''' LostFocus handlers, plus its own check in cmdGrabar_Click and its own fill in the load
    ''' routine.
    ''' </summary>
    Private Sub txtRemuneracion_minima9_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemuneracion_minimo9.LostFocus
        Dim Cifra As Decimal
        Me.txtRemuneracion_minimo9.Text = Me.txtRemuneracion_minimo9.Text.Trim
        If Me.txtRemuneracion_minimo9.Text <> "" Then
            If Decimal.TryParse(Me.txtRemuneracion_minimo9.Text, Cifra) Then
                Me.txtRemuneracion_minimo9.Text = Format$(Cifra, "###,###,##0.00")
            End If
        End If
    End Sub
End Class
