Public Class frmListados_movimientos_liquidacion_exportarXLSX_propiedades

    '------------------------------------------------------------------------------
    'variables publicas
    '------------------------------------------------------------------------------

    '********************************************************************
    '* PARAMETRO publico que indica si se ha cancelado                  *
    '********************************************************************
    Public cancelado As Boolean

    '********************************************************************
    '* PARAMETRO publico que tiene la informacion de los campos         *
    '********************************************************************
    Public dtCamposSeleccionados As DataTable


    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        '---------------------------------------------------------------
        'Si acepta, decimos que no debemos cancelar
        '---------------------------------------------------------------
        Me.cancelado = False
        ' Hide instead of Close keeps the form and its control values alive, so the caller can
        ' still read the chosen settings after ShowDialog returns.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        '---------------------------------------------------------------
        'Si cancela, decimos que debemos cancelar
        '---------------------------------------------------------------
        Me.cancelado = True
        ' ESC also lands here, because the form's CancelButton is this button. Closing with the
        ' window's X runs neither handler, so cancelado keeps its default of True.
        Me.Hide()
    End Sub

    '----------------------------------------------------------------------------------------------
    'INICIALIZADOR DE ESTRUCTURAS DE DATOS
    '----------------------------------------------------------------------------------------------
    Public Sub New()
        '-------------------------------------------------
        'Cancelado por defecto
        '-------------------------------------------------
        cancelado = True

        '-------------------------------------------------
        'Carga los componentes
        '-------------------------------------------------
        InitializeComponent()


        '-----------------------------------------------
        ' Seleccionamos el primero
        '-----------------------------------------------
        txtPapel.SelectedIndex = 0

        '-----------------------------------------------
        ' Buscamos el listado de tipos de letra
        '-----------------------------------------------
        Dim fontAll As System.Drawing.Text.InstalledFontCollection = New System.Drawing.Text.InstalledFontCollection

        ' Get the array of FontFamily objects.
        For Each ff As System.Drawing.FontFamily In fontAll.Families

            ' Cargamos las filas
            txtFuente.Items.Add(ff.Name)

        Next

        '---------------------------------------------------------------------------------------------------
        'Carga los nombres de campo como filas
        '---------------------------------------------------------------------------------------------------
        dtCamposSeleccionados = New DataTable
        ' The caller fills these rows. The filter editor relies on the TIPO column to leave some
        ' fields out.
        dtCamposSeleccionados.Columns.Add("CAMPO", GetType(String))
        dtCamposSeleccionados.Columns.Add("LEYENDA", GetType(String))
        dtCamposSeleccionados.Columns.Add("TIPO", GetType(String))

    End Sub

    '--------------------------------------------------------------------------------------------------
    'EVENTOS DE PANTALLA
    '--------------------------------------------------------------------------------------------------
    Private Sub cmdEditarFiltro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditarFiltro.Click

        '------------------------------------------
        'Cargamos el solo las filas no relacionadas con eventos (Un evento por registro)
        '------------------------------------------
        With frmListados_movimientos_liquidacion_exportarXLSX_propiedades_editar_filtro
            ' Rows whose TIPO is 'TIPO_CONCEPTO' are not offered as filter fields.
            .arowsCamposSeleccionados = Me.dtCamposSeleccionados.Select("TIPO <> 'TIPO_CONCEPTO'")
            ' The editor starts from the current filter text, so the user edits it rather than
            ' starting over.
            .txtCondicion.Text = Me.txtFiltro.Text
            .ShowDialog()

            '------------------------------------------
            'El formato no se ha cancelado
            '------------------------------------------
            If Not .PARAMETRO_CANCELADO Then
                ' The text is copied back only on accept, so cancelling leaves the filter
                ' unchanged.
                Me.txtFiltro.Text = .txtCondicion.Text
            End If

            ' Disposing the default instance makes the next click open a newly created editor.
            .Dispose()

        End With

    End Sub
End Class
