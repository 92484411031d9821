' Lets the user choose a concept code, typed or picked from a search, and then fills a set of
' grids for it. Each category (ACTIVO through VALIDO) and the summary has its own DataTable and
' BindingSource field. When the code box loses focus, the form is cleared first. The grids are
' filled only if the code parses as an integer and exists in oSJ_TABLA_CONCEPTOS. Insert and
' Delete on four grids route to add and delete routines, and Escape reuses the exit button's
' handler.
Imports GalteMex
Imports GalteMex.SJ_Module1

Partial Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
        ' Each _ultimo_ field starts at Decimal.MinValue, or -32768 for _ultimo_incluir, rather
        ' than at zero.
        _ultimo_importe = Decimal.MinValue
        _ultimo_porcentaje = Decimal.MinValue
        _ultimo_precio = Decimal.MinValue
        _ultimo_cantidad = Decimal.MinValue
        _ultimo_monto = Decimal.MinValue
        _ultimo_incluir = -32768
    End Sub

#Region "Properties"

#Region "igualdad"

    Dim WithEvents bsResumen As BindingSource = New BindingSource()

    ''' <summary>
    ''' Escape calls the exit button's click handler directly, passing the key event args as its
    ''' EventArgs.
    ''' </summary>
    Private Sub frmSJ_Movimientos_liquidacion_legajos_conceptos_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            SalirToolStripButton1_Click(sender, e)
        End If
    End Sub

#End Region

#Region "anteriores"
    Dim WithEvents bsActivo As BindingSource = New BindingSource()
    Dim WithEvents bsImporte As BindingSource = New BindingSource()
    Dim WithEvents bsPorcentaje As BindingSource = New BindingSource()
#End Region

#Region "actuales"
    Dim WithEvents bsPrecio As BindingSource = New BindingSource()
    Dim WithEvents bsCantidad As BindingSource = New BindingSource()
    Dim WithEvents bsMonto As BindingSource = New BindingSource()
#End Region

#Region "todos"

    Dim WithEvents bsIncluir As BindingSource = New BindingSource()
    Dim WithEvents bsValido As BindingSource = New BindingSource()

#End Region

#End Region

#Region "FillDataGrids"

    Dim dtResumen As DataTable = New DataTable()

    Dim dtActivo As DataTable = New DataTable()
    Dim dtImporte As DataTable = New DataTable()
    Dim dtPorcentaje As DataTable = New DataTable()

    Dim dtPrecio As DataTable = New DataTable()
    Dim dtCantidad As DataTable = New DataTable()
    Dim dtMonto As DataTable = New DataTable()

    Dim dtIncluir As DataTable = New DataTable()
    Dim dtValido As DataTable = New DataTable()

#End Region

    ''' <summary>
    ''' The form opens at the screen's top-left corner. The period is filled only when
    ''' SJ_ANIO_ACTIVADO is nonzero; otherwise txtPeriodo keeps its designer text.
    ''' </summary>
    Private Sub frmMovimientosPeriodosLiquidacionLegajosConceptos_Load(sender As Object, e As EventArgs) Handles Me.Load

        Top = 0
        Left = 0

        If SJ_ANIO_ACTIVADO <> 0 Then
            txtPeriodo.Text = SJ_PERIODO_LIQUIDACION_ACTIVO()
        End If

    End Sub

    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtCodigo.GotFocus
        Me.txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtCodigo.KeyDown

        If e.KeyCode = Keys.F3 Then
            Call cmdBuscarConcepto_Click(sender, e)
        End If

    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        ' Key filtering is delegated to KeyPressed in its Entero mode.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtCodigo.LostFocus

        ' Trims both ends, so " 12 " becomes "12" before parsing.
        Me.txtCodigo.Text = LTrim(RTrim(txtCodigo.Text))
        ' Limpiar and the description reset run on every focus loss, before validation. An
        ' unparsable or unknown code, such as "abc", leaves an empty description and fills no
        ' grids.
        Call Limpiar()

        Me.txtDescripcion.Text = ""

        Dim codigoIngresado As Integer
        If Integer.TryParse(Me.txtCodigo.Text, codigoIngresado) Then
            If oSJ_TABLA_CONCEPTOS.EXISTE(codigoIngresado) Then
                Me.txtDescripcion.Text = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(codigoIngresado)
                Call FillDataGrids()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The eight category grids are filled in the same order as CAMPOS, and the summary comes last.
    ''' </summary>
    Private Sub FillDataGrids()

        Call FillGridActivo()
        Call FillGridImporte()
        Call FillGridPorcentaje()

        Call FillGridPrecio()
        Call FillGridCantidad()
        Call FillGridMonto()

        Call FillGridIncluir()
        Call FillGridValido()

        Call FillGridResumen()

    End Sub

    Private Sub cmdBuscarConcepto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBuscarConcepto.Click

        Dim codigo As Integer = SJ_Buscar_concepto()

        ' A returned 0 counts as no selection and leaves both text boxes unchanged.
        If codigo <> 0 Then
            Me.txtCodigo.Text = codigo.ToString()
            Me.txtDescripcion.Text = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(codigo)
            ' Focusing txtCodigo and then sending Tab moves focus away again. That raises
            ' txtCodigo_LostFocus, which repeats the lookup and fills the grids for the chosen
            ' code.
            txtCodigo.Focus()
            SendTab()
        End If

    End Sub

#Region "Importes"

#End Region

    Dim periodo_mostrado As String = ""
    Dim concepto_mostrado As Integer

#Region "tools"

    ''' <summary>
    ''' Field names in the same order as the category fill calls in FillDataGrids.
    ''' </summary>
    Dim CAMPOS() As String = {"ACTIVO", "IMPORTE", "PORCENTAJE", "PRECIO", "CANTIDAD", "MONTO", "INCLUIR", "VALIDO"}

    ''' <summary>
    ''' Insert adds and Delete removes in this grid; other keys get the grid's default handling. The
    ''' three handlers below follow the same pattern for their own grids.
    ''' </summary>
    Private Sub dgIncluir_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgIncluir.KeyDown

        If e.KeyCode = Keys.Insert Then
            Call NuevoIncluir()
        ElseIf e.KeyCode = Keys.Delete Then
            Call BorrarIncluir()
        End If

    End Sub

    Private Sub dgImporte_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgImporte.KeyDown

        If e.KeyCode = Keys.Insert Then
            Call NuevoImporte()
        ElseIf e.KeyCode = Keys.Delete Then
            Call BorrarImporte()
        End If

    End Sub

    Private Sub dgMonto_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgMonto.KeyDown

        If e.KeyCode = Keys.Insert Then
            Call NuevoMonto()
        ElseIf e.KeyCode = Keys.Delete Then
            Call BorrarMonto()
        End If

    End Sub

    Private Sub dgPorcentaje_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgPorcentaje.KeyDown

        If e.KeyCode = Keys.Insert Then
            Call NuevoPorcentaje()
        ElseIf e.KeyCode = Keys.Delete Then
            Call BorrarPorcentaje()
        End If

    End Sub

#End Region

End Class
