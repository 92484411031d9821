' Lets the user pick a pay-period key and prepares the field sets used to compare records between
' periods. On load, the form moves to the screen's top-left corner and, if a year is active, fills
' txtPeriodo from the active year, month and settlement number. It then builds two keyed field
' lists: CamposConcepto for concept values and CamposPadron for personnel-register data. The
' period can be typed, where each keystroke goes through KeyPressed, or chosen from the period
' search with the button or F3. A chosen period is written back into txtPeriodo and focus is then
' passed on.
Imports GalteMex.Module1
Imports GalteMex.SJ_Module1
Imports GalteMex.DatabaseTier
Imports CP.Module1
Imports Melrilia.CP.SJ.Reporting.SJReporting
Imports Melrilia_SJ_Reporte
Imports GalteMex.BusinessTier

Partial Public Class frmListados_movimientos_comparacion_periodos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grid columns, the status strip and the period box are declared WithEvents so that the
    ''' Handles clauses below, such as those on txtPeriodo, can attach to their events.
    ''' </summary>
    Friend WithEvents txtPeriodo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn38 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn39 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgcAltas_legajo_Legajo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAltas_legajo_nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAltas_legajo_codigo_categoria As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSituacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAltas_legajo_ingreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAltas_legajo_egreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion_situacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcModificaciones_descripcion_situacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Keyed Collection of cCamposComparacion entries, one per concept attribute, filled only in
    ''' the Load handler and only when a year is active.
    ''' </summary>
    Private CamposConcepto As Collection
    ''' <summary>
    ''' Keyed Collection of cCamposComparacion entries for register attributes, filled in the same
    ''' Load run as CamposConcepto and left empty when Load exits early.
    ''' </summary>
    Private CamposPadron As Collection
#Region "Eventos"
    ''' <summary>
    ''' Runs once per form instance, so each Collection key is added only once; a VB Collection
    ''' raises an error if a key is added twice.
    ''' </summary>
    Private Sub frmListadosMovimientosComparacionLiquidacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            .Top = 0
            .Left = 0
        End With

        ' With no active year there is no period to preset, so the method returns before
        ' txtPeriodo is filled and before either field list is built.
        If SJ_ANIO_ACTIVADO = 0 Then
            Exit Sub
        End If

        ' DateSerial with day 0 resolves to the last day of the month before SJ_MES_ACTIVADO, and
        ' only the yyyy/MM part of that date is kept. The settlement number is padded to two
        ' digits, so 3 becomes "03" after the hyphen.
        txtPeriodo.Text = Format(DateSerial(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, 0), "yyyy/MM") + "-" + Format(SJ_LIQUIDACION_ACTIVADO, "00")
        ' Calls the lost-focus handler directly, so the preset period gets the same handling as a
        ' period the user typed and then left.
        txtPeriodo_LostFocus(sender, e)

        ' Each entry is built from a field name, a True flag and the .NET type of its values, and
        ' is keyed by the same name so it can be looked up by name later.
        CamposConcepto.Add(New cCamposComparacion("DESCRIPCION", True, GetType(String)), "DESCRIPCION")
        CamposConcepto.Add(New cCamposComparacion("TIPO", True, GetType(Byte)), "TIPO")
        CamposConcepto.Add(New cCamposComparacion("IMPORTE", True, GetType(Decimal)), "IMPORTE")
        CamposConcepto.Add(New cCamposComparacion("PORCENTAJE", True, GetType(Decimal)), "PORCENTAJE")
        CamposConcepto.Add(New cCamposComparacion("PRECIO", True, GetType(Decimal)), "PRECIO")
        CamposConcepto.Add(New cCamposComparacion("CANTIDAD", True, GetType(Decimal)), "CANTIDAD")
        CamposConcepto.Add(New cCamposComparacion("MONTO", True, GetType(Decimal)), "MONTO")

        ' Register fields use the same constructor pattern; the blank lines split them into
        ' groups: identity data, condition and situation, category and agreement, organisational
        ' placement, and pay amounts.
        CamposPadron.Add(New cCamposComparacion("NOMBRE", True, GetType(String)), "NOMBRE")
        CamposPadron.Add(New cCamposComparacion("TIPO DOCUMENTO", True, GetType(String)), "TIPO DOCUMENTO")
        CamposPadron.Add(New cCamposComparacion("NUMERO DOCUMENTO", True, GetType(Integer)), "NUMERO DOCUMENTO")
        CamposPadron.Add(New cCamposComparacion("SEXO", True, GetType(String)), "SEXO")
        CamposPadron.Add(New cCamposComparacion("ESTADO CIVIL", True, GetType(String)), "ESTADO CIVIL")
        CamposPadron.Add(New cCamposComparacion("TITULO", True, GetType(String)), "TITULO")
        CamposPadron.Add(New cCamposComparacion("INGRESO", True, GetType(Date)), "INGRESO")
        CamposPadron.Add(New cCamposComparacion("EGRESO", True, GetType(Date)), "EGRESO")
        CamposPadron.Add(New cCamposComparacion("ANTIGUEDAD RECONOCIDA", True, GetType(Decimal)), "ANTIGUEDAD RECONOCIDA")

        CamposPadron.Add(New cCamposComparacion("CONDICION", True, GetType(String)), "CONDICION")
        CamposPadron.Add(New cCamposComparacion("CODIGO SITUACION", True, GetType(Short)), "CODIGO SITUACION")
        CamposPadron.Add(New cCamposComparacion("DESCRIPCION SITUACION", True, GetType(String)), "DESCRIPCION SITUACION")
        CamposPadron.Add(New cCamposComparacion("ANTIGUEDAD", True, GetType(Integer)), "ANTIGUEDAD")
        CamposPadron.Add(New cCamposComparacion("CUIL", True, GetType(String)), "CUIL")
        CamposPadron.Add(New cCamposComparacion("REGIMEN JUBILATORIO", True, GetType(Integer)), "REGIMEN JUBILATORIO")

        CamposPadron.Add(New cCamposComparacion("CODIGO CATEGORIA", True, GetType(Integer)), "CODIGO CATEGORIA")
        CamposPadron.Add(New cCamposComparacion("DESCRIPCION CATEGORIA", True, GetType(String)), "DESCRIPCION CATEGORIA")
        CamposPadron.Add(New cCamposComparacion("FECHA CATEGORIA", True, GetType(Date)), "FECHA CATEGORIA")
        CamposPadron.Add(New cCamposComparacion("CODIGO CONVENIO", True, GetType(Integer)), "CODIGO CONVENIO")
        CamposPadron.Add(New cCamposComparacion("DESCRIPCION CONVENIO", True, GetType(String)), "DESCRIPCION CONVENIO")

        CamposPadron.Add(New cCamposComparacion("CODIGO FUNCION", True, GetType(Integer)), "CODIGO FUNCION")
        CamposPadron.Add(New cCamposComparacion("DESCRIPCION FUNCION", True, GetType(String)), "DESCRIPCION FUNCION")
        CamposPadron.Add(New cCamposComparacion("CODIGO PARTICION", True, GetType(Short)), "CODIGO PARTICION")
        CamposPadron.Add(New cCamposComparacion("DESCRIPCION PARTICION", True, GetType(String)), "DESCRIPCION PARTICION")
        CamposPadron.Add(New cCamposComparacion("CODIGO AREA", True, GetType(Short)), "CODIGO AREA")
        CamposPadron.Add(New cCamposComparacion("DESCRIPCION AREA", True, GetType(String)), "DESCRIPCION AREA")
        CamposPadron.Add(New cCamposComparacion("CORTE CONTROL", True, GetType(String)), "CORTE CONTROL")

        ' BASICO and NETO are the only register fields typed as Decimal apart from ANTIGUEDAD
        ' RECONOCIDA.
        CamposPadron.Add(New cCamposComparacion("BASICO", True, GetType(Decimal)), "BASICO")
        CamposPadron.Add(New cCamposComparacion("NETO", True, GetType(Decimal)), "NETO")


    End Sub
    ''' <summary>
    ''' Selecting the whole text on focus lets the next typed character replace the period instead
    ''' of inserting into the mask.
    ''' </summary>
    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub
    ''' <summary>
    ''' F3 is a keyboard shortcut for the search button and runs the same handler with this event's
    ''' arguments.
    ''' </summary>
    Private Sub txtPeriodo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPeriodo.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarPeriodo_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' oSJ_Buscar_periodo.Buscar returns the chosen period as a string, and an empty string means
    ''' no selection.
    ''' </summary>
    Private Sub cmdBuscarPeriodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarPeriodo.Click
        Dim periodo As String
        periodo = oSJ_Buscar_periodo.Buscar(True, True)

        ' When nothing is chosen, txtPeriodo keeps its current value and focus is not moved.
        If Not periodo = "" Then
            txtPeriodo.Text = periodo
            ' txtPeriodo is focused before SendTab, so SendTab acts from this field after the new
            ' period has been written into it.
            txtPeriodo.Focus()
            SendTab()
        End If
    End Sub
    ''' <summary>
    ''' Every character typed into the period box goes to the shared KeyPressed routine in its
    ''' Entero mode, which decides what happens to the keystroke.
    ''' </summary>
    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
#End Region
End Class
