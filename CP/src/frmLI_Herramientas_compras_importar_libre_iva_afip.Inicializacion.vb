' Sets up the form's shared state when it is created: field initializers load the lookup tables,
' the CUIT row and the active period row, the grid is restricted to designer columns, the form
' maximizes on load, and Escape is routed to the exit button's handler.
Imports GalteMex
Imports GalteMex.LI_Module1
Imports GalteMex.Module1
Imports CP.ModuloGeneral



Partial Public Class frmLI_Herramientas_compras_importar_libre_iva_afip
    Inherits System.Windows.Forms.Form

    Dim oWSPersonasA5 As New FE.WSPadronA5.PersonaServiceA5()

    Dim ds As New DataSetLI_Herramientas_compras_importar_libro_iva
    Dim bs As New BindingSource

    Dim OpenFileDlg As New OpenFileDialog
    Dim LeerImpuestosInternos As Boolean = True
    Dim LeerOtrosTributos As Boolean = True

    ''' <summary>
    ''' Field initializers run on construction before InitializeComponent, so REGISTRO_CUIT and the
    ''' active year and month must already be set.
    ''' </summary>
    Dim dTIPOS_COMPROBANTE As DataTable = oLI_TIPOS_COMPROBANTE.SELECT_ALL()
    Dim dTABLA_CONCEPTOS As DataTable = oLI_TABLA_CONCEPTOS.SELECT_ALL()
    Dim drowTABLA_CUITS As DataRow = oTABLA_CUIT.SELECT_ALL(REGISTRO_CUIT)
    Dim drowLI_PERIODOS As DataRow = oLI_PERIODOS.SELECT_ROW(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO)
    Dim TipoArchivo As String = ""

    Private Sub frmLI_Herramientas_compras_importar_mis_comprobantes_afip_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
    End Sub
    Private Sub frmLI_Movimientos_compras_importar_excel_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Key code 27 is Escape.
        If e.KeyCode = 27 Then
            SalirToolStripButton_Click(sender, e)
        End If
    End Sub

    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        dg.AutoGenerateColumns = False


    End Sub
End Class
