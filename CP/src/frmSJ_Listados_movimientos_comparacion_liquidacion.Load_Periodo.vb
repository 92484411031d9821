' Loads the form and lets the user choose the period it works on. On load the form is maximized
' and, when an activated year is set, the period box is filled from the activated year, month and
' liquidation, and the descriptor collections CamposConcepto and CamposPadron are filled. The
' period box takes input in the MM/yyyy-LL shape from the keyboard or from the period search,
' which F3 or the search button opens. The search writes its result into the box and then moves on
' with SendTab.
Imports Melrilia.Encripta
Imports Melrilia.SJ.Codigo
Imports System.Data.SqlClient
Imports Sylania.Globales
Imports GalteMex

Partial Public Class frmSJ_Listados_movimientos_comparacion_liquidacion
    Inherits System.Windows.Forms.Form

    Private Sub frmListadosMovimientosComparacionLiquidacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        WindowState = FormWindowState.Maximized


        ' With no activated year (zero), the box stays empty and neither descriptor collection
        ' gets any entries.
        If SJ_ANIO_ACTIVADO <> 0 Then
            ' Day 0 in DateSerial rolls back to the last day of the previous month, so the text
            ' shows the month before SJ_MES_ACTIVADO. For example, month 3 with liquidation 1
            ' gives "02/<year>-01", and month 1 gives "12" of the previous year.
            txtPeriodo.Text = Format(DateSerial(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, 0), "MM/yyyy") _
                        & "-" & _
                        Format(SJ_LIQUIDACION_ACTIVADO, "00")
            ' Setting Text from code does not raise LostFocus, so the handler is called directly
            ' to process the preset period.
            txtPeriodo_LostFocus(sender, e)

            ' Each descriptor is added with a key for later lookup by name, and takes a column
            ' name, a True flag and the .NET type of its values.
            CamposConcepto.Add(New cCamposComparacion("DESCRIPCION", True, GetType(String)), "DESCRIPCION")
            CamposConcepto.Add(New cCamposComparacion("TIPO", True, GetType(Byte)), "TIPO")
            CamposConcepto.Add(New cCamposComparacion("IMPORTE", True, GetType(Decimal)), "IMPORTE")
            CamposConcepto.Add(New cCamposComparacion("PORCENTAJE", True, GetType(Decimal)), "PORCENTAJE")
            CamposConcepto.Add(New cCamposComparacion("PRECIO", True, GetType(Decimal)), "PRECIO")
            CamposConcepto.Add(New cCamposComparacion("CANTIDAD", True, GetType(Decimal)), "CANTIDAD")
            CamposConcepto.Add(New cCamposComparacion("MONTO", True, GetType(Decimal)), "MONTO")

            CamposPadron.Add(New cCamposComparacion("NOMBRE", True, GetType(String)), "NOMBRE")
            CamposPadron.Add(New cCamposComparacion("TIPO DOCUMENTO", True, GetType(String)), "TIPO DOCUMENTO")
            CamposPadron.Add(New cCamposComparacion("NUMERO DOCUMENTO", True, GetType(Int32)), "NUMERO DOCUMENTO")
            CamposPadron.Add(New cCamposComparacion("SEXO", True, GetType(String)), "SEXO")
            CamposPadron.Add(New cCamposComparacion("ESTADO CIVIL", True, GetType(String)), "ESTADO CIVIL")
            CamposPadron.Add(New cCamposComparacion("TITULO", True, GetType(String)), "TITULO")
            ' The name here uses an underscore, but the key uses a space, so lookups by key must
            ' use "FECHA INGRESO" (and "FECHA EGRESO" on the next line).
            CamposPadron.Add(New cCamposComparacion("FECHA_INGRESO", True, GetType(DateTime)), "FECHA INGRESO")
            CamposPadron.Add(New cCamposComparacion("FECHA_EGRESO", True, GetType(DateTime)), "FECHA EGRESO")
            CamposPadron.Add(New cCamposComparacion("ANTIGUEDAD RECONOCIDA", True, GetType(Decimal)), "ANTIGUEDAD RECONOCIDA")
            CamposPadron.Add(New cCamposComparacion("CONDICION", True, GetType(String)), "CONDICION")
            CamposPadron.Add(New cCamposComparacion("CODIGO SITUACION", True, GetType(Int16)), "CODIGO SITUACION")
            CamposPadron.Add(New cCamposComparacion("DESCRIPCION SITUACION", True, GetType(String)), "DESCRIPCION SITUACION")
            CamposPadron.Add(New cCamposComparacion("ANTIGUEDAD", True, GetType(Int32)), "ANTIGUEDAD")
            CamposPadron.Add(New cCamposComparacion("CUIL", True, GetType(String)), "CUIL")
            CamposPadron.Add(New cCamposComparacion("REGIMEN JUBILATORIO", True, GetType(Int32)), "REGIMEN JUBILATORIO")
            CamposPadron.Add(New cCamposComparacion("CODIGO CATEGORIA", True, GetType(Int32)), "CODIGO CATEGORIA")
            CamposPadron.Add(New cCamposComparacion("DESCRIPCION CATEGORIA", True, GetType(String)), "DESCRIPCION CATEGORIA")
            CamposPadron.Add(New cCamposComparacion("FECHA CATEGORIA", True, GetType(DateTime)), "FECHA CATEGORIA")
            CamposPadron.Add(New cCamposComparacion("CODIGO CONVENIO", True, GetType(Int32)), "CODIGO CONVENIO")
            CamposPadron.Add(New cCamposComparacion("DESCRIPCION CONVENIO", True, GetType(String)), "DESCRIPCION CONVENIO")
            CamposPadron.Add(New cCamposComparacion("FUNCION", True, GetType(Int32)), "FUNCION")
            CamposPadron.Add(New cCamposComparacion("CODIGO PARTICION", True, GetType(Int16)), "CODIGO PARTICION")
            CamposPadron.Add(New cCamposComparacion("DESCRIPCION PARTICION", True, GetType(String)), "DESCRIPCION PARTICION")
            CamposPadron.Add(New cCamposComparacion("CODIGO AREA", True, GetType(Int16)), "CODIGO AREA")
            CamposPadron.Add(New cCamposComparacion("DESCRIPCION AREA", True, GetType(String)), "DESCRIPCION AREA")
            CamposPadron.Add(New cCamposComparacion("CORTE CONTROL", True, GetType(String)), "CORTE CONTROL")
            CamposPadron.Add(New cCamposComparacion("BASICO", True, GetType(Decimal)), "BASICO")
            CamposPadron.Add(New cCamposComparacion("NETO", True, GetType(Decimal)), "NETO")
        End If
    End Sub

    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        ' Selecting everything on entry lets typing replace the whole period instead of inserting
        ' into it.
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPeriodo.KeyDown

        ' F3 is a keyboard shortcut to the same search as the button, and passes on the key event
        ' arguments.
        If e.KeyCode = Keys.F3 Then cmdBuscarPeriodo_Click(sender, e)

    End Sub

    Private Sub cmdBuscarPeriodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarPeriodo.Click
        Dim cPeriodo As String

        ' An empty string means the search returned no period, and the box is then left as it was.
        cPeriodo = oSJ_Buscar_periodo.Buscar(True, True)

        If cPeriodo = "" Then Exit Sub

        ' Unlike the load step, the month is written as returned, without shifting to the previous
        ' month. A period with month 7, year 2021 and liquidation 2 becomes "07/2021-02".
        txtPeriodo.Text = Format(GetMesPeriodo(cPeriodo), "00") & "/" & Format(GetAnioPeriodo(cPeriodo), "0000") _
           & "-" & _
           Format(GetLiquidacionPeriodo(cPeriodo), "00")

        ' Focus is put back on the period box before SendTab runs, so the move starts from this
        ' field.
        txtPeriodo.Focus()
        SendTab()

    End Sub

    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        ' Every typed character first goes to the shared KeyPressed helper in Entero mode.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

End Class
