''' <summary>
''' Dialog that collects spreadsheet export settings: a paper choice, a font from the installed
''' families, and a filter condition. The filter is edited in a separate form against the selected
''' fields. The caller reads cancelado, dtCamposSeleccionados and the controls after the form hides
''' itself.
''' </summary>
Public Class frmListados_movimientos_periodo_exportar_xlsx_propiedades

    ''' <summary>
    ''' Starts True, so closing the form other than through Aceptar still counts as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True
    Public dtCamposSeleccionados As DataTable

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        cancelado = False
        ' Hides instead of closing, so the caller can still read the entered values.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.txtPapel.SelectedIndex = 0

        'cargar las fuentes instaladas
        Dim installFonts As New System.Drawing.Text.InstalledFontCollection()
        ' Get the array of FontFamily objects.
        Dim fontFamilies() As System.Drawing.FontFamily = installFonts.Families()
        ' Font names are added in the collection's order, and no font is selected by default.
        For Each family As System.Drawing.FontFamily In fontFamilies
            Me.txtFuente.Items.Add(family.Name)
        Next family

        ' The table starts with no rows; only its three string columns are defined here.
        dtCamposSeleccionados = New DataTable
        dtCamposSeleccionados.Columns.Add("CAMPO", GetType(String))
        dtCamposSeleccionados.Columns.Add("LEYENDA", GetType(String))
        dtCamposSeleccionados.Columns.Add("TIPO", GetType(String))
    End Sub

    Private Sub cmdEditarFiltro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditarFiltro.Click
        With frmListados_movimientos_liquidacion_exportarXLSX_propiedades_editar_filtro
            ' Rows whose TIPO is TIPO_CONCEPTO are not offered to the filter editor.
            .arowsCamposSeleccionados = dtCamposSeleccionados.Select("TIPO <> 'TIPO_CONCEPTO'")
            .txtCondicion.Text = Me.txtFiltro.Text()
            .ShowDialog()
            ' The condition is replaced only on acceptance; cancelling keeps the previous filter
            ' text.
            If .PARAMETRO_CANCELADO = False Then
                Me.txtFiltro.Text = .txtCondicion.Text
            End If
            ' This disposes the shared default instance, so the next use builds a fresh form.
            .Dispose()
        End With

    End Sub

End Class
