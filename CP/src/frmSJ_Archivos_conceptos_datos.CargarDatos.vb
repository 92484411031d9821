' Edits one concept row from SQL Server. The constructor opens one connection and fills the lookup
' controls: type, DEJOS, ganancias and SICOSS combos, plus the liquidation-type and convenio
' checked lists. Load then reads the SJ_TABLA_CONCEPTOS row for CODIGO into the controls and ticks
' the linked liquidation types and convenios, so the lists must be filled first. When
' CODIGO_PLANTILLA is set, that concept's data is loaded and CODIGO is reset to 0, so the form
' opens as a new record prefilled from it. F12 forwards to cmdGrabar_Click, and each input's
' KeyPress is routed through KeyPressed with a mode.
Imports GalteMex.Module1
Imports System.Data.SqlClient

Partial Public Class frmSJ_Archivos_conceptos_datos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts True and is public, so a caller can read it once the form closes; nothing in this
    ''' file changes it.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Set before the form is shown: nonzero makes Load copy that concept's data into a blank-coded
    ''' new record; 0 means edit or create by CODIGO.
    ''' </summary>
    Public CODIGO_PLANTILLA As Integer = 0

    Public colTIPOS_LIQUIDACION As New Collection
    Public colCONVENCIOS As New Collection

    ''' <summary>
    ''' Every lookup query runs on the single connection opened here, and all of it happens before
    ''' Load, which relies on these lists already holding items.
    ''' </summary>
    Sub New()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        Using tmpCn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            tmpCn.Open()

            ' The SQL pads each code to a fixed width so descriptions line up: STR gives a
            ' right-justified string, LTRIM strips it, two spaces are appended and LEFT keeps 2
            ' characters. For example, TIPO 5 becomes "5 " and shows as "5  - DESC", while 12
            ' shows as "12 - DESC".
            Using tmpDa As New SqlDataAdapter("SELECT TIPO, LEFT(LTRIM(STR(TIPO)) + '  ', 2) + ' - ' + DESCRIPCION AS DESCRIPCION FROM SJ_TIPOS_CONCEPTO ORDER BY TIPO", tmpCn)
                Dim tmpDt As New DataTable
                tmpDa.Fill(tmpDt)
                txtTipo.DataSource = tmpDt
                txtTipo.DisplayMember = "DESCRIPCION"
                txtTipo.ValueMember = "TIPO"
            End Using

            Using tmpDa As New SqlDataAdapter("SELECT TIPO, LEFT(LTRIM(STR(TIPO)) + '  ', 2) + ' - ' + DESCRIPCION AS DESCRIPCION FROM SJ_TIPOS_CONCEPTO_DEJOS ORDER BY TIPO", tmpCn)
                Dim tmpDt As New DataTable
                tmpDa.Fill(tmpDt)

                ' Adds a blank row with TIPO 0 so the combo can show "no DEJOS type". The
                ' BindingSource sort by TIPO places it among the real codes, first when they are
                ' all above zero.
                Dim tmpDR As DataRow = tmpDt.NewRow()
                tmpDR.Item("tipo") = 0
                tmpDR.Item("descripcion") = ""
                tmpDt.Rows.Add(tmpDR)

                Dim tmpBS As New BindingSource
                tmpBS.DataSource = tmpDt
                tmpBS.Sort = "TIPO"

                txtTipo_dejos.DataSource = tmpBS
                txtTipo_dejos.DisplayMember = "DESCRIPCION"
                txtTipo_dejos.ValueMember = "TIPO"
                ' Index 0 is the lowest TIPO after sorting, which is the blank row when real codes
                ' are positive.
                txtTipo_dejos.SelectedIndex = 0
            End Using

            ' Same layout as the type list but three characters wide, so a code such as 123 still
            ' aligns ("123 - DESC").
            Using tmpDa As New SqlDataAdapter("SELECT TIPO, LEFT(LTRIM(STR(TIPO)) + '   ', 3) + ' - ' + DESCRIPCION AS DESCRIPCION FROM SJ_TIPOS_CONCEPTO_GANANCIAS ORDER BY TIPO", tmpCn)
                Dim tmpDt As New DataTable
                tmpDa.Fill(tmpDt)

                ' Blank TIPO 0 entry, as in the DEJOS list, letting a concept have no ganancias
                ' type.
                Dim tmpDR As DataRow = tmpDt.NewRow()
                tmpDR.Item("tipo") = 0
                tmpDR.Item("descripcion") = ""
                tmpDt.Rows.Add(tmpDR)

                Dim tmpBS As New BindingSource
                tmpBS.DataSource = tmpDt
                tmpBS.Sort = "TIPO"

                txtTipo_ganancias.DataSource = tmpBS
                txtTipo_ganancias.DisplayMember = "DESCRIPCION"
                txtTipo_ganancias.ValueMember = "TIPO"
            End Using
            ' This runs after the Using block, but the BindingSource still holds the table, so
            ' selecting index 0 here works the same as inside it.
            txtTipo_ganancias.SelectedIndex = 0

            ' Items are plain description strings, not codes, so Load later matches linked rows by
            ' text against these strings.
            Using tmpCm As New SqlCommand("SELECT * FROM SJ_TABLA_TIPOS_LIQUIDACION ORDER BY DESCRIPCION", tmpCn)
                Dim tmpRs As SqlDataReader = tmpCm.ExecuteReader
                Do While tmpRs.Read
                    txtTipos_liquidacion.Items.Add(tmpRs("descripcion").ToString)
                Loop
                tmpRs.Close()
            End Using

            Using tmpCm As New SqlCommand("SELECT * FROM SJ_TABLA_CONVENIOS ORDER BY CODIGO", tmpCn)
                Dim tmpRs As SqlDataReader = tmpCm.ExecuteReader
                Do While tmpRs.Read
                    ' Each item starts with the convenio code padded or cut to 4 characters, then
                    ' two spaces and the description. For example, code 12 gives "12    DESC".
                    ' Load parses the first 4 characters back to a number.
                    lbxConvenios.Items.Add(Microsoft.VisualBasic.Left(tmpRs("codigo").ToString & Space(4), 4) & "  " & tmpRs("descripcion").ToString)
                Loop
                tmpRs.Close()
            End Using

            ' This query has no ORDER BY and no blank row is added; ordering comes only from the
            ' BindingSource sort.
            Using tmpDa As New SqlDataAdapter("SELECT TIPO, LEFT(LTRIM(STR(TIPO)) + '  ', 2) + ' - ' + DESCRIPCION AS DESCRIPCION FROM SJ_TIPOS_CONCEPTO_SICOSS", tmpCn)
                Dim tmpDt As New DataTable
                tmpDa.Fill(tmpDt)

                Dim tmpBS As New BindingSource
                tmpBS.DataSource = tmpDt
                tmpBS.Sort = "TIPO"

                txtTipo_sicoss.DataSource = tmpBS
                txtTipo_sicoss.DisplayMember = "DESCRIPCION"
                txtTipo_sicoss.ValueMember = "TIPO"
            End Using

            ' Selecting index 0 needs at least one SICOSS type row, because a ComboBox rejects
            ' index 0 when empty.
            txtTipo_sicoss.SelectedIndex = 0

        End Using

        chkUOCRA_FCL.Checked = False
        ' Setting Parent to Nothing takes the DEJOS page out of its TabControl, so it is not
        ' shown. Its controls still exist and are still filled and read.
        TabPageDEJOS.Parent = Nothing
    End Sub

    Private Sub frmSJ_Archivos_conceptos_datos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' With no template, an existing concept (CODIGO nonzero) gets its key locked. With a
        ' template, CODIGO temporarily takes the template's code, so the block below reads that
        ' row instead.
        If CODIGO_PLANTILLA = 0 Then
            If CODIGO <> 0 Then txtCodigo.Enabled = False
        Else
            CODIGO = CODIGO_PLANTILLA
        End If

        ' VB converts the Integer to Boolean, so any nonzero code loads data; 0 leaves the form
        ' blank for a new concept.
        If CODIGO Then

            Using tmpCN As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                tmpCN.Open()

                Using tmpCM As New SqlCommand("SELECT * FROM SJ_TABLA_CONCEPTOS WHERE CODIGO = " & CODIGO, tmpCN)
                    Dim tmpRs As SqlDataReader = tmpCM.ExecuteReader
                    tmpRs.Read()

                    ' The code assumes the row exists: Read's result is not checked before the
                    ' columns are read.
                    txtCodigo.Text = tmpRs("codigo").ToString
                    txtDescripcion.Text = tmpRs("descripcion").ToString
                    txtObservacion.Text = tmpRs("OBSERVACIONES").ToString
                    txtTipo.SelectedValue = CShort(tmpRs("tipo"))
                    ' The column's ToString yields "True"/"False", which VB converts back to
                    ' Boolean for Checked. The other check boxes below rely on the same
                    ' conversion.
                    chkSAC.Checked = tmpRs("sac").ToString

                    txtVigencia_desde.Text = tmpRs("vigencia_desde").ToString
                    txtVigencia_hasta.Text = tmpRs("vigencia_hasta").ToString
                    txtFormula_importe.Text = tmpRs("formula_importe").ToString
                    txtFormula_porcentaje.Text = tmpRs("formula_porcentaje").ToString
                    chkPrint_porcentaje.Checked = tmpRs("print_porcentaje").ToString
                    txtFormula_precio.Text = tmpRs("formula_precio").ToString
                    chkPrint_precio.Checked = tmpRs("print_precio").ToString

                    txtFormula_cantidad.Text = tmpRs("formula_cantidad").ToString
                    chkPrint_cantidad.Checked = tmpRs("print_cantidad").ToString

                    txtFormula_monto.Text = tmpRs("formula_monto").ToString

                    txtFormula_incluir.Text = tmpRs("formula_incluir").ToString
                    txtFormula_valido.Text = tmpRs("formula_valido").ToString
                    txtMensaje_valido.Text = tmpRs("mensaje_valido").ToString
                    txtComentario.Text = tmpRs("comentarios").ToString


                    ' Maps the stored include formula to the combo: "NO" selects 0, "SI" selects 1
                    ' and "MONTO <> 0" selects 2. Any other text, including empty, selects 3 while
                    ' the text box keeps the formula itself.
                    If txtFormula_incluir.Text = "NO" Then
                        txtIncluir.SelectedIndex = 0
                    ElseIf txtFormula_incluir.Text = "SI" Then
                        txtIncluir.SelectedIndex = 1
                    ElseIf txtFormula_incluir.Text = "MONTO <> 0" Then
                        txtIncluir.SelectedIndex = 2
                    Else
                        txtIncluir.SelectedIndex = 3
                    End If


                    ' Only the exact text "SI" selects index 0; every other value, empty included,
                    ' selects index 1.
                    If txtFormula_valido.Text = "SI" Then
                        txtValido.SelectedIndex = 0
                    Else
                        txtValido.SelectedIndex = 1
                    End If


                    chkRedondear_monto.Checked = CBool(tmpRs("redondear_monto"))
                    ' The raw column value is assigned, so a code with no matching TIPO in the
                    ' list leaves the combo without that value selected.
                    txtTipo_dejos.SelectedValue = tmpRs("tipo_dejos")
                    txtTipo_sicoss.SelectedValue = tmpRs("tipo_sicoss")
                    chkSICOSS_tiporemt.Checked = tmpRs("sicoss_tiporemt").ToString
                    chkSICOSS_Tiporem1.Checked = tmpRs("sicoss_tiporem1").ToString
                    chkSICOSS_Tiporem2.Checked = tmpRs("sicoss_tiporem2").ToString
                    chkSICOSS_Tiporem3.Checked = tmpRs("sicoss_tiporem3").ToString
                    chkSICOSS_Tiporem4.Checked = tmpRs("sicoss_tiporem4").ToString
                    chkSICOSS_Tiporem5.Checked = tmpRs("sicoss_tiporem5").ToString
                    chkSICOSS_Tiporem6.Checked = tmpRs("sicoss_tiporem6").ToString
                    chkSICOSS_Tiporem7.Checked = tmpRs("sicoss_tiporem7").ToString
                    chkSICOSS_Tiporem8.Checked = tmpRs("sicoss_tiporem8").ToString
                    chkSICOSS_Tiporem9.Checked = tmpRs("sicoss_tiporem9").ToString
                    chkSICOSS_Tiporem11.Checked = tmpRs("SICOSS_TIPOREM11").ToString
                    chkSICOSS_Horas_trabajadas.Checked = tmpRs("SICOSS_HORAS_TRABAJADAS")
                    chkSICOSS_dias_trabajados.Checked = tmpRs("SICOSS_DIAS_TRABAJADOS")


                    ' As with DEJOS, a stored 0 selects the blank entry added in the constructor.
                    txtTipo_ganancias.SelectedValue = tmpRs("tipo_ganancias")
                    chkProrratear_ganacias.Checked = tmpRs("prorratear_ganancias")

                    chkUOCRA_FCL.Checked = tmpRs("UOCRA_FCL")

                    tmpRs.Close()
                End Using

                Dim i As Integer

                Using tmpCM As New SqlCommand("SELECT * FROM SJ_TABLA_CONCEPTOS_TIPOS_LIQUIDACION WHERE CODIGO = " & CODIGO, tmpCN)
                    Dim tmpRs As SqlDataReader

                    ' Everything is unticked first, so only rows linked to this code end up
                    ' checked.
                    For i = 0 To txtTipos_liquidacion.Items.Count - 1
                        txtTipos_liquidacion.SetItemChecked(i, False)
                    Next

                    tmpRs = tmpCM.ExecuteReader

                    Do While tmpRs.Read
                        For i = 0 To txtTipos_liquidacion.Items.Count - 1
                            ' Matching is textual: the stored tipo value must equal the
                            ' description string loaded into the list in New.
                            If txtTipos_liquidacion.Items.Item(i).ToString = tmpRs("tipo").ToString Then
                                txtTipos_liquidacion.SetItemChecked(i, True)
                            End If
                        Next
                    Loop

                    tmpRs.Close()
                End Using

                ' CONVENIOS
                For i = 0 To lbxConvenios.Items.Count - 1
                    ' Clears any previous ticks before applying this concept's convenio links,
                    ' mirroring the liquidation-type list above.
                    lbxConvenios.SetItemChecked(i, False)
                Next

                Using tmpCM As New SqlCommand("SELECT * FROM SJ_TABLA_CONCEPTOS_CONVENIOS WHERE CODIGO = " & CODIGO, tmpCN)

                    Dim tmpRs As SqlDataReader = tmpCM.ExecuteReader


                    Do While tmpRs.Read
                        For i = 0 To lbxConvenios.Items.Count - 1
                            ' Mid takes the 4-character padded code from the item, and Short.Parse
                            ' accepts its trailing spaces. So "12  " equals a stored
                            ' codigo_convenio of 12 and that item is ticked.
                            If Short.Parse(Mid(lbxConvenios.Items.Item(i).ToString, 1, 4)) = Short.Parse(tmpRs("codigo_convenio").ToString) Then
                                lbxConvenios.SetItemChecked(i, True)
                            End If
                        Next
                    Loop

                End Using

            End Using
        End If

        ' Runs after loading so the template's values stay in the controls. Clearing CODIGO and
        ' the code box makes the form save a new concept rather than overwrite the template.
        If CODIGO_PLANTILLA <> 0 Then
            CODIGO = 0
            txtCodigo.Text = ""
        End If

    End Sub

    Private Sub frmArchivosConceptos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' F12 saves only while Panel1 is visible, reusing the same handler as the save button.
        If Panel1.Visible Then

            Select Case e.KeyCode
                Case Keys.F12 ' Presiono F12
                    cmdGrabar_Click(sender, e)
            End Select

        End If

    End Sub

    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        txtCodigo.SelectAll()

    End Sub

    Private Sub txtDescripcion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        txtDescripcion.SelectAll()

    End Sub

    ''' <summary>
    ''' Selecting all on focus lets typing replace the whole date field instead of inserting into
    ''' it.
    ''' </summary>
    Private Sub txtVigencia1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVigencia_desde.GotFocus

        txtVigencia_desde.SelectAll()

    End Sub

    Private Sub txtVigencia2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVigencia_hasta.GotFocus

        txtVigencia_hasta.SelectAll()

    End Sub


    ''' <summary>
    ''' The code and both validity fields use the Entero mode of KeyPressed, while the description
    ''' uses Mayusculas.
    ''' </summary>
    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress

        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    Private Sub txtDescripcion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcion.KeyPress

        KeyPressed(e, KeyPressedEnum.Mayusculas)

    End Sub

    ''' <summary>
    ''' Formula, message and combo inputs all share the Otros mode of KeyPressed.
    ''' </summary>
    Private Sub txtFormula_cantidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFormula_cantidad.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub txtFormula_importe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFormula_importe.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub txtFormula_incluir_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFormula_incluir.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub txtFormula_porcentaje_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFormula_porcentaje.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub txtFormula_precio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFormula_precio.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub txtFormula_valida_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFormula_valido.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub txtMensaje_valida_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMensaje_valido.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub txtVigencia1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVigencia_desde.KeyPress

        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    Private Sub txtVigencia2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVigencia_hasta.KeyPress

        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    Private Sub txtResolucion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub txtTipo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub txtFormula_monto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFormula_monto.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub txtValido_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValido.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub txtTipo_dejos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_dejos.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub txtIncluir_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIncluir.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub txtCodigo_cuenta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub txtTipo_ganancias_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_ganancias.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub


    ''' <summary>
    ''' The SICOSS combo uses the same Otros mode as the other lookup combos.
    ''' </summary>
    Private Sub txtTipo_sicoss_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_sicoss.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub


End Class
