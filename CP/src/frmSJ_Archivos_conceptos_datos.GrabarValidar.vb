' Validates the concept edit form and accepts it when the user saves. The save handler runs a
' fixed chain of checks: identity fields, validity period, code uniqueness, then one test compile
' per formula, then SICOSS and type consistency. Each check stops at the first failure, switches
' to the tab that holds the offending control and focuses that control. Every Valida* function
' drives the shared oCompiladorLiquidacion through the same call sequence, with only the formula
' under test taken from the form. Callers then read that object's sbErroresCompilacion to show
' what failed. The per-formula buttons reuse these functions after a lighter precheck, and
' reaching the end of the save path clears CANCELADO and hides the form.
Imports GalteMex
Imports GalteMex.Module1
Imports GalteMex.tablas
Imports GalteMex.mSJ_TIPOS
Imports System.Text
Imports Melrilia_Logger

Partial Public Class frmSJ_Archivos_conceptos_datos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks run in the order a user fills the tabs. Each Exit Sub leaves CANCELADO at whatever
    ''' value it held before, so only a run that reaches the end counts as accepted.
    ''' </summary>
    Private Sub cmdGrabar_Click(sender As System.Object, e As System.EventArgs) Handles cmdGrabar.Click
        Dim i As Integer

        ' TryParse rejects text that is not numeric or that overflows Int32, for example "abc" or
        ' "99999999999". The variable i is reused later as a loop counter, so its parsed value is
        ' not kept.
        If Integer.TryParse(txtCodigo.Text, i) = False Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        ' The trimmed text is written back into the box, so surrounding spaces are dropped from
        ' the saved text and an entry of only spaces counts as empty.
        txtDescripcion.Text = Trim(txtDescripcion.Text)
        If txtDescripcion.Text = "" Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show("Falta la descripción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescripcion.Focus()
            Exit Sub
        End If

        ' The CByte and CShort casts of txtTipo.SelectedValue further down depend on this check
        ' having passed.
        If txtTipo.SelectedValue Is Nothing Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show("Indique el tipo de concepto.", "ATENCIN", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo.Focus()
            Exit Sub
        End If

        ' Only the exact text of two spaces and a slash is rejected here, so a partly typed period
        ' gets past this test.
        If txtVigencia_desde.Text = "  /" Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show("Vigencia incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtVigencia_desde.Focus()
            Exit Sub
        End If

        If txtVigencia_hasta.Text = "  /" Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show("Vigencia incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtVigencia_hasta.Focus()
            Exit Sub
        End If

        ' The two periods are compared through the values GetPeriodoYYYYMM returns. Equal periods
        ' pass, so a one-month validity range is allowed.
        If GetPeriodoYYYYMM(txtVigencia_desde.Text) > GetPeriodoYYYYMM(txtVigencia_hasta.Text) Then
            MostrarError("La vigencia Desde no puede ser mayor a la vigencia Hasta.", "ARCHIVOS > CONCEPTOS > Grabar", "", Nothing)
            txtVigencia_desde.Focus()
            Exit Sub
        End If

        ' The code is checked against the table only when CODIGO is 0. With any other CODIGO, the
        ' number in txtCodigo is taken without a lookup.
        If CODIGO = 0 Then
            ' Int32.Parse cannot fail here because the same text already passed TryParse above.
            If oSJ_TABLA_CONCEPTOS.EXISTE(Int32.Parse(txtCodigo.Text)) Then
                MessageBox.Show("Código de concepto existente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If
        End If

        ' The status text stays visible during all seven compiles. Each failure branch below
        ' clears it before leaving.
        ProcesoStatusStrip.Items("proceso").Text = "Compilando fórmulas..."

        'IMPORTE
        Dim s As New StringBuilder

        ' An empty formula is replaced by a default and written back to the box, so the text that
        ' is compiled is the same text that stays on the form.
        If txtFormula_importe.Text = "" Then
            txtFormula_importe.Text = "0.00"
        End If
        ' Each formula is compiled on its own, so a failure can be pinned to one field. The
        ' compiler's error text is shown with a suffix that names the field.
        If ValidaImporte() = False Then
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString & vbCrLf & vbCrLf & "En la fórmula del campo IMPORTE", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TabControl1.SelectedIndex = 1
            TabControl11.SelectedIndex = 0
            txtFormula_importe.Focus()
            ProcesoStatusStrip.Items("proceso").Text = ""
            Exit Sub
        End If

        'PORCENTAJE
        If txtFormula_porcentaje.Text = "" Then
            txtFormula_porcentaje.Text = "0.00"
        End If

        ' Porcentaje is compiled only after importe has passed, so at most one formula error is
        ' reported per save attempt.
        If ValidaPorcentaje() = False Then
            TabControl1.SelectedIndex = 1
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString & vbCrLf & vbCrLf & "En la fórmula del campo PORCENTAJE", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TabControl11.SelectedIndex = 0
            txtFormula_importe.Focus()
            ProcesoStatusStrip.Items("proceso").Text = ""
            Exit Sub
        End If

        'PRECIO
        If txtFormula_precio.Text = "" Then
            txtFormula_precio.Text = "0.00"
        End If
        ' Precio is the third of the seven compiles. Any earlier failure means this one never
        ' runs.
        If ValidaPrecio() = False Then
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString & vbCrLf & vbCrLf & "En la fórmula del campo PRECIO", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TabControl1.SelectedIndex = 1
            TabControl11.SelectedIndex = 0
            txtFormula_importe.Focus()
            ProcesoStatusStrip.Items("proceso").Text = ""
            Exit Sub
        End If

        'CANTIDAD
        If txtFormula_cantidad.Text = "" Then
            txtFormula_cantidad.Text = "0.00"
        End If
        ' Cantidad is the fourth compile in the chain.
        If ValidaCantidad() = False Then
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString & vbCrLf & vbCrLf & "En la fórmula del campo CANTIDAD", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TabControl1.SelectedIndex = 1
            TabControl11.SelectedIndex = 0
            txtFormula_importe.Focus()
            ProcesoStatusStrip.Items("proceso").Text = ""
            Exit Sub
        End If

        'MONTO
        If txtFormula_monto.Text = "" Then
            txtFormula_monto.Text = "0.00"
        End If
        ' Monto is the fifth compile in the chain.
        If ValidaMonto() = False Then
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString & vbCrLf & vbCrLf & "En la fórmula del campo MONTO DEL CONCEPTO", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TabControl1.SelectedIndex = 1
            TabControl11.SelectedIndex = 0
            txtFormula_importe.Focus()
            ProcesoStatusStrip.Items("proceso").Text = ""
            Exit Sub
        End If

        'INCLUIR
        If txtFormula_incluir.Text = "" Then
            ' This default is the same text that option 2 of txtIncluir writes, so an empty
            ' inclusion formula behaves like that option.
            txtFormula_incluir.Text = "MONTO <> 0"
        End If
        ' Inclusion and validity errors switch the inner tab control to page 1 instead of page 0.
        If ValidaIncluir() = False Then
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString & vbCrLf & vbCrLf & "En la fórmula de INCLUSION", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TabControl1.SelectedIndex = 1
            TabControl11.SelectedIndex = 1
            txtFormula_incluir.Focus()
            ProcesoStatusStrip.Items("proceso").Text = ""
            Exit Sub
        End If

        'VALIDES
        If txtFormula_valido.Text = "" Then
            ' This default is the same text that option 0 of txtValido writes.
            txtFormula_valido.Text = "SI"
        End If
        If ValidaValido() = False Then
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString & vbCrLf & vbCrLf & "En la fórmula de VALIDES", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TabControl1.SelectedIndex = 1
            TabControl11.SelectedIndex = 1
            txtFormula_importe.Focus()
            ProcesoStatusStrip.Items("proceso").Text = ""
            Exit Sub
        End If

        ' Reaching this point means all seven formulas compiled.
        ProcesoStatusStrip.Items("proceso").Text = ""


        ' Both collections are cleared and rebuilt on every attempt, so items the user unchecked
        ' do not linger. They are filled before the SICOSS checks below, so a save stopped by
        ' those checks still leaves the new selections in place.
        colTIPOS_LIQUIDACION.Clear()
        For i = 0 To txtTipos_liquidacion.CheckedItems.Count - 1
            colTIPOS_LIQUIDACION.Add(txtTipos_liquidacion.CheckedItems(i).ToString, Nothing)
        Next

        colCONVENCIOS.Clear()
        For i = 0 To lbxConvenios.CheckedItems.Count - 1
            ' Only the first four characters of each checked item are parsed. For example, an item
            ' text "0123 ..." yields 123. An item whose first four characters are not digits makes
            ' Int32.Parse throw.
            colCONVENCIOS.Add(Int32.Parse(Mid(lbxConvenios.CheckedItems(i).ToString, 1, 4)), Nothing)
        Next

        ' The SICOSS type is required and is checked only after all formulas have compiled.
        If IsNothing(txtTipo_sicoss.SelectedValue) Then
            TabControl1.SelectedIndex = 4
            MessageBox.Show("Seleccione una opción para el Tipo en SICOSS.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo_sicoss.Focus()
            Exit Sub
        End If

        ' SICOSS value 22 is accepted only with concept types 1, 2 or 4. This is a hard stop with
        ' no option to continue.
        If (CShort(txtTipo_sicoss.SelectedValue) = 22) Then
            If Not (CByte(txtTipo.SelectedValue) = 1 Or
                    CByte(txtTipo.SelectedValue) = 2 Or
                    CByte(txtTipo.SelectedValue) = 4) Then
                TabControl1.SelectedIndex = 5
                MessageBox.Show("Tipo de remuneración SICOSS incompatible para este tipo de concepto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtTipo_sicoss.Focus()
                Exit Sub
            End If
        End If
        ' SICOSS value 0 with a concept type outside 1 to 5 only warns. The default button is No,
        ' so pressing Enter cancels the save.
        If (CShort(txtTipo_sicoss.SelectedValue) = 0) Then
            If Not (CByte(txtTipo.SelectedValue) = 1 Or
                    CByte(txtTipo.SelectedValue) = 2 Or
                    CByte(txtTipo.SelectedValue) = 3 Or
                    CByte(txtTipo.SelectedValue) = 4 Or
                    CByte(txtTipo.SelectedValue) = 5) Then
                TabControl1.SelectedIndex = 5
                If (MessageBox.Show("Tipo de remuneración SICOSS incompatible para este tipo de concepto." & vbCrLf & vbCrLf & "Ignorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No) Then
                    txtTipo_sicoss.Focus()
                    Exit Sub
                End If
            End If
        End If

        ' For these six SICOSS values, the save only warns when chkSICOSS_Tiporem9 is unchecked.
        ' Answering Yes continues without changing the box.
        If CShort(txtTipo_sicoss.SelectedValue) = 17 Or
                CShort(txtTipo_sicoss.SelectedValue) = 12 Or
                CShort(txtTipo_sicoss.SelectedValue) = 3 Or
                CShort(txtTipo_sicoss.SelectedValue) = 18 Or
                CShort(txtTipo_sicoss.SelectedValue) = 11 Or
                CShort(txtTipo_sicoss.SelectedValue) = 10 Then

            If Not chkSICOSS_Tiporem9.Checked Then
                TabControl1.SelectedIndex = 5
                If (MessageBox.Show("Este tipo de conceptos normalmente es debe acumular en Remuneración 9 (ART)." & vbCrLf & vbCrLf & "Ignorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No) Then
                    txtTipo_sicoss.Focus()
                    Exit Sub
                End If
            End If

        End If

        ' Concept type 7 always brings up this confirmation. Answering No returns to the first tab
        ' without saving.
        If CByte(txtTipo.SelectedValue) = 7 Then
            If MostrarPregunta("El código es una retención y su opción de incluirlo en la función SAC no es recomendable." &
                               vbCrLf & vbCrLf &
                               "Ignorar y continuar?", "ARVHIVOS > CONCEPTOS > Grabar", MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                TabControl1.SelectedIndex = 0
                Exit Sub
            End If
        End If

        ' The rounding box is changed on the form itself, so a user's unchecked choice is
        ' overwritten. For example, type 1 ends up checked, while for type 9 the box keeps
        ' whatever the user set.
        If CShort(txtTipo.SelectedValue) <> 8 And ' CONCEPTO APORTE COMO TURISMO 
           CShort(txtTipo.SelectedValue) <> 9 And ' CONCEPTO CONTRIBUCIONES ENTIDADES GREMIALES
           CShort(txtTipo.SelectedValue) <> 11 Then ' TIPO OTROS DESCUENTOS QUE NO REDUZCAN GANANCIAS
            chkRedondear_monto.Checked = True
        End If

        ' This is the only place on the save path that sets CANCELADO to False.
        CANCELADO = False

        ' Hide keeps the form object and its controls alive, so their values and the rebuilt
        ' collections can still be read after it disappears.
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Every Valida* function parses txtCodigo and casts txtTipo.SelectedValue. This checks those
    ''' two inputs first so the stand-alone validation buttons show a message instead of throwing.
    ''' </summary>
    Private Function DatosValidos() As Boolean

        Dim n As Integer

        If Integer.TryParse(txtCodigo.Text, n) = False Then
            MostrarError("Código inválido.", "Conceptos.", "", Nothing)
            txtCodigo.Focus()
            Return False
        End If
        If txtTipo.SelectedValue Is Nothing Then
            MostrarError("Tipo inválido.", "Conceptos.", "", Nothing)
            txtTipo.Focus()
            Return False
        End If

        Return True
    End Function

#Region "VALIDES DE FORMULAS"

    ''' <summary>
    ''' This button uses the same compile as the save path but returns no result. A failure shows
    ''' the compiler errors and then a second message about where the generated source can be
    ''' opened.
    ''' </summary>
    Private Sub cmdValida_importe_Click(sender As System.Object, e As System.EventArgs) Handles cmdValida_importe.Click
        If DatosValidos() = False Then
            Exit Sub
        End If
        If ValidaImporte() = True Then
            MessageBox.Show("La fómula está correcta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show("Puede explorar el código fuente abriendo el archivo fuente.vb localizado en Mis Documentos con el Block de notas u otro editor de texto.",
                            "ATENCION",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' The search dialog is used through its default instance. modulo is set before ShowDialog, and
    ''' funcion is read after the dialog closes; an empty result leaves the formula unchanged.
    ''' </summary>
    Private Sub cmdBuscarFuncionImporte_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscarFuncionImporte.Click
        Dim FRM As frmSJ_Buscar_funcion
        Dim s As String
        FRM = frmSJ_Buscar_funcion
        FRM.modulo = "CONCEPTOS"
        FRM.ShowDialog()
        s = FRM.funcion
        If s <> "" Then
            ' Mid is 1-based, hence the +1. For example, with "A+B", SelectionStart 0 and
            ' SelectionLength 1, the result is the function text followed by "+B", so the
            ' selection is replaced.
            If txtFormula_importe.SelectionLength > 0 Then
                txtFormula_importe.Text = Strings.Left(txtFormula_importe.Text, txtFormula_importe.SelectionStart) &
                    FRM.funcion &
                    Mid(txtFormula_importe.Text, txtFormula_importe.SelectionStart + txtFormula_importe.SelectionLength + 1)
            Else
                ' With no selection, the function text goes in at the caret. For "A+B" with the
                ' caret at 2, the result is "A+", then the function text, then "B".
                txtFormula_importe.Text = Strings.Left(txtFormula_importe.Text, txtFormula_importe.SelectionStart) &
                    FRM.funcion &
                    Mid(txtFormula_importe.Text, txtFormula_importe.SelectionStart + 1)
            End If
        End If
        ' Disposing the default instance makes the next access to frmSJ_Buscar_funcion create a
        ' new form, so no state carries over between searches.
        FRM.Dispose()
        FRM = Nothing
    End Sub

    ''' <summary>
    ''' Indexes 0 to 2 write fixed formulas. Index 3 keeps the current text and moves focus to the
    ''' box for a custom formula, and any other index does nothing.
    ''' </summary>
    Private Sub txtIncluir_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtIncluir.TextChanged
        Select Case txtIncluir.SelectedIndex
            Case 0
                txtFormula_incluir.Text = "NO"
            Case 1
                txtFormula_incluir.Text = "SI"
            Case 2
                txtFormula_incluir.Text = "MONTO <> 0"
            Case 3
                txtFormula_incluir.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Index 0 resets the validity formula to "SI". Index 1 leaves the text as it is and focuses
    ''' the box for editing.
    ''' </summary>
    Private Sub txtValido_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtValido.TextChanged
        If txtValido.SelectedIndex = 0 Then
            txtFormula_valido.Text = "SI"
        End If

        If txtValido.SelectedIndex = 1 Then
            txtFormula_valido.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Checking one box clears the other, so at most one of the two is checked. The cascaded event
    ''' on the other box does nothing because it reacts only to becoming checked, so no loop occurs.
    ''' </summary>
    Private Sub chkPrint_porcentaje_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkPrint_porcentaje.CheckedChanged
        If chkPrint_porcentaje.Checked = True Then
            chkPrint_cantidad.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' This mirrors chkPrint_porcentaje_CheckedChanged. Unchecking a box never checks the other
    ''' one.
    ''' </summary>
    Private Sub chkPrint_cantidad_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkPrint_cantidad.CheckedChanged
        If chkPrint_cantidad.Checked Then
            chkPrint_porcentaje.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' The compiler is started, given a concept built from the form, has its functions generated
    ''' and is compiled, then shut down whatever the result. The importe formula goes in the
    ''' eleventh argument and every other formula gets a neutral placeholder. Callers read
    ''' sbErroresCompilacion after TerminaCompilador has already run.
    ''' </summary>
    Private Function ValidaImporte() As Boolean
        oCompiladorLiquidacion.IniciaCompilador()
        oCompiladorLiquidacion.GeneraClaseConceptoDinamico(Int32.Parse(txtCodigo.Text), txtDescripcion.Text, CByte(txtTipo.SelectedValue), CByte(txtTipo_dejos.SelectedValue), chkPrint_porcentaje.Checked, chkPrint_precio.Checked, chkPrint_cantidad.Checked, "0.00", "SI", "SI", txtFormula_importe.Text, "0.00", "0.00", "0.00", chkSAC.Checked, True, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.Otros, txtMensaje_valido.Text, 0, False, False, False, False, False, False, False, False, False, False)
        oCompiladorLiquidacion.GenerarFuncionesDinamicas()
        Dim compiló As Boolean = oCompiladorLiquidacion.CompilarCodigoDinamico()
        oCompiladorLiquidacion.TerminaCompilador()
        Return compiló
    End Function

    ''' <summary>
    ''' The porcentaje formula goes in the twelfth argument. The other formula positions get the
    ''' same placeholders as in ValidaImporte.
    ''' </summary>
    Private Function ValidaPorcentaje() As Boolean
        oCompiladorLiquidacion.IniciaCompilador()

        oCompiladorLiquidacion.GeneraClaseConceptoDinamico(Int32.Parse(txtCodigo.Text), txtDescripcion.Text, CByte(txtTipo.SelectedValue), CByte(txtTipo_dejos.SelectedValue), chkPrint_porcentaje.Checked, chkPrint_precio.Checked, chkPrint_cantidad.Checked, "0.00", "SI", "SI", "0.00", txtFormula_porcentaje.Text, "0.00", "0.00", chkSAC.Checked, True, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.Otros, txtMensaje_valido.Text, 0, False, False, False, False, False, False, False, False, False, False)
        oCompiladorLiquidacion.GenerarFuncionesDinamicas()
        Dim compiló As Boolean = oCompiladorLiquidacion.CompilarCodigoDinamico()
        oCompiladorLiquidacion.TerminaCompilador()
        Return compiló
    End Function

    ''' <summary>
    ''' The precio formula goes in the thirteenth argument, with placeholders elsewhere.
    ''' </summary>
    Private Function ValidaPrecio() As Boolean
        oCompiladorLiquidacion.IniciaCompilador()
        oCompiladorLiquidacion.GeneraClaseConceptoDinamico(Int32.Parse(txtCodigo.Text), txtDescripcion.Text, CByte(txtTipo.SelectedValue), CByte(txtTipo_dejos.SelectedValue), chkPrint_porcentaje.Checked, chkPrint_precio.Checked, chkPrint_cantidad.Checked, "0.00", "SI", "SI", "0.00", "0.00", txtFormula_precio.Text, "0.00", chkSAC.Checked, True, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.Otros, txtMensaje_valido.Text, 0, False, False, False, False, False, False, False, False, False, False)
        oCompiladorLiquidacion.GenerarFuncionesDinamicas()
        Dim compiló As Boolean = oCompiladorLiquidacion.CompilarCodigoDinamico()
        oCompiladorLiquidacion.TerminaCompilador()
        Return compiló
    End Function

    ''' <summary>
    ''' The cantidad formula goes in the fourteenth argument, with placeholders elsewhere.
    ''' </summary>
    Private Function ValidaCantidad() As Boolean
        oCompiladorLiquidacion.IniciaCompilador()
        oCompiladorLiquidacion.GeneraClaseConceptoDinamico(Int32.Parse(txtCodigo.Text), txtDescripcion.Text, CByte(txtTipo.SelectedValue), CByte(txtTipo_dejos.SelectedValue), chkPrint_porcentaje.Checked, chkPrint_precio.Checked, chkPrint_cantidad.Checked, "0.00", "SI", "SI", "0.00", "0.00", "0.00", txtFormula_cantidad.Text, chkSAC.Checked, True, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.Otros, txtMensaje_valido.Text, 0, False, False, False, False, False, False, False, False, False, False)
        oCompiladorLiquidacion.GenerarFuncionesDinamicas()
        Dim compiló As Boolean = oCompiladorLiquidacion.CompilarCodigoDinamico()
        oCompiladorLiquidacion.TerminaCompilador()
        Return compiló
    End Function

    ''' <summary>
    ''' The monto formula goes in the eighth argument, ahead of the inclusion and validity
    ''' positions.
    ''' </summary>
    Private Function ValidaMonto() As Boolean
        oCompiladorLiquidacion.IniciaCompilador()
        oCompiladorLiquidacion.GeneraClaseConceptoDinamico(Int32.Parse(txtCodigo.Text), txtDescripcion.Text, CByte(txtTipo.SelectedValue), CByte(txtTipo_dejos.SelectedValue), chkPrint_porcentaje.Checked, chkPrint_precio.Checked, chkPrint_cantidad.Checked, txtFormula_monto.Text, "SI", "SI", "0.00", "0.00", "0.00", txtFormula_cantidad.Text, chkSAC.Checked, True, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.Otros, txtMensaje_valido.Text, 0, False, False, False, False, False, False, False, False, False, False)
        oCompiladorLiquidacion.GenerarFuncionesDinamicas()
        Dim compiló As Boolean = oCompiladorLiquidacion.CompilarCodigoDinamico()
        oCompiladorLiquidacion.TerminaCompilador()
        Return compiló
    End Function

    ''' <summary>
    ''' The inclusion formula goes in the ninth argument. The validity position gets "SI" and the
    ''' numeric formulas get "0.00".
    ''' </summary>
    Private Function ValidaIncluir() As Boolean
        oCompiladorLiquidacion.IniciaCompilador()
        oCompiladorLiquidacion.GeneraClaseConceptoDinamico(Int32.Parse(txtCodigo.Text), txtDescripcion.Text, CByte(txtTipo.SelectedValue), CByte(txtTipo_dejos.SelectedValue), chkPrint_porcentaje.Checked, chkPrint_precio.Checked, chkPrint_cantidad.Checked, "0.00", txtFormula_incluir.Text, "SI", "0.00", "0.00", "0.00", "0.00", chkSAC.Checked, True, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.Otros, txtMensaje_valido.Text, 0, False, False, False, False, False, False, False, False, False, False)
        oCompiladorLiquidacion.GenerarFuncionesDinamicas()
        Dim compiló As Boolean = oCompiladorLiquidacion.CompilarCodigoDinamico()
        oCompiladorLiquidacion.TerminaCompilador()
        Return compiló
    End Function

    ''' <summary>
    ''' The validity formula goes in the tenth argument, with "SI" for inclusion and "0.00" for the
    ''' numeric formulas.
    ''' </summary>
    Private Function ValidaValido() As Boolean
        oCompiladorLiquidacion.IniciaCompilador()
        oCompiladorLiquidacion.GeneraClaseConceptoDinamico(Int32.Parse(txtCodigo.Text), txtDescripcion.Text, CByte(txtTipo.SelectedValue), CByte(txtTipo_dejos.SelectedValue), chkPrint_porcentaje.Checked, chkPrint_precio.Checked, chkPrint_cantidad.Checked, "0.00", "SI", txtFormula_valido.Text, "0.00", "0.00", "0.00", "0.00", chkSAC.Checked, True, mSJ_TIPOS.SJ_TiposConceptoSicossENUM.Otros, txtMensaje_valido.Text, 0, False, False, False, False, False, False, False, False, False, False)
        oCompiladorLiquidacion.GenerarFuncionesDinamicas()
        Dim compiló As Boolean = oCompiladorLiquidacion.CompilarCodigoDinamico()
        oCompiladorLiquidacion.TerminaCompilador()
        Return compiló
    End Function

    ''' <summary>
    ''' This works like the importe button, but runs the porcentaje compile.
    ''' </summary>
    Private Sub cmdValida_porcentaje_Click(sender As System.Object, e As System.EventArgs) Handles cmdValida_porcentaje.Click
        If DatosValidos() = False Then
            Exit Sub
        End If
        If ValidaPorcentaje() = True Then
            MessageBox.Show("La fómula está correcta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show("Puede explorar el código fuente abriendo el archivo fuente.vb localizado en Mis Documentos con el Block de notas u otro editor de texto.",
                            "ATENCION",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' This works like the importe button, but runs the precio compile.
    ''' </summary>
    Private Sub cmdValida_precio_Click(sender As System.Object, e As System.EventArgs) Handles cmdValida_precio.Click
        If DatosValidos() = False Then
            Exit Sub
        End If
        If ValidaPrecio() = True Then
            MessageBox.Show("La fómula está correcta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show("Puede explorar el código fuente abriendo el archivo fuente.vb localizado en Mis Documentos con el Block de notas u otro editor de texto.",
                            "ATENCION",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' This works like the importe button, but runs the cantidad compile.
    ''' </summary>
    Private Sub cmdValida_cantidad_Click(sender As System.Object, e As System.EventArgs) Handles cmdValida_cantidad.Click
        If DatosValidos() = False Then
            Exit Sub
        End If
        If ValidaCantidad() = True Then
            MessageBox.Show("La fómula está correcta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show("Puede explorar el código fuente abriendo el archivo fuente.vb localizado en Mis Documentos con el Block de notas u otro editor de texto.",
                            "ATENCION",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' This works like the importe button, but runs the monto compile.
    ''' </summary>
    Private Sub cmdValida_monto_Click(sender As System.Object, e As System.EventArgs) Handles cmdValida_monto.Click
        If DatosValidos() = False Then
            Exit Sub
        End If
        If ValidaMonto() = True Then
            MessageBox.Show("La fómula está correcta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show("Puede explorar el código fuente abriendo el archivo fuente.vb localizado en Mis Documentos con el Block de notas u otro editor de texto.",
                            "ATENCION",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' This works like the importe button, but runs the inclusion compile.
    ''' </summary>
    Private Sub cmdValida_inclusion_Click(sender As System.Object, e As System.EventArgs) Handles cmdValida_inclusion.Click
        If DatosValidos() = False Then
            Exit Sub
        End If
        If ValidaIncluir() = True Then
            MessageBox.Show("La fómula está correcta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show("Puede explorar el código fuente abriendo el archivo fuente.vb localizado en Mis Documentos con el Block de notas u otro editor de texto.",
                            "ATENCION",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' This works like the importe button, but runs the validity compile.
    ''' </summary>
    Private Sub cmdValida_valides_Click(sender As System.Object, e As System.EventArgs) Handles cmdValida_valides.Click
        If DatosValidos() = False Then
            Exit Sub
        End If
        If ValidaValido() = True Then
            MessageBox.Show("La fómula está correcta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show("Puede explorar el código fuente abriendo el archivo fuente.vb localizado en Mis Documentos con el Block de notas u otro editor de texto.",
                            "ATENCION",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
        End If
    End Sub

#End Region

End Class
