' Sets up a maximized form that holds one BindingSource and one DataTable for each of eight value
' kinds: vigencia, importe, porcentaje, precio, cantidad, monto, incluir and valido. During
' construction it asks GalteMex.oSEGURIDAD_USUARIOS_GRUPOS whether the current GalteMex.USUARIO
' belongs to the SUPERVISORES group. Based on that answer it shows or hides the alta, modi and
' Usuario columns for every kind.
Imports GalteMex
Imports Melrilia_SJ_Reportes
Imports Melrilia_SJ_Liquidacion

Partial Public Class frmSJ_Legajos_conceptos_fijos_por_concepto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each kind has its own BindingSource here, and a DataTable with the same suffix is declared
    ''' below. These field instances are created along with the form object.
    ''' </summary>
    Dim bsVigencia As New BindingSource
    Dim bsImporte As New BindingSource
    Dim bsPorcentaje As New BindingSource

    Dim bsPrecio As New BindingSource
    Dim bsCantidad As New BindingSource
    Dim bsMonto As New BindingSource
    Dim bsIncluir As New BindingSource
    Dim bsValido As New BindingSource


    ''' <summary>
    ''' The DataTables start empty, and this constructor does not fill them.
    ''' </summary>
    Dim dtVigencia As New DataTable
    Dim dtImporte As New DataTable
    Dim dtPorcentaje As New DataTable

    Dim dtPrecio As New DataTable
    Dim dtCantidad As New DataTable
    Dim dtMonto As New DataTable
    Dim dtIncluir As New DataTable
    Dim dtValido As New DataTable

    Public Sub New()
        InitializeComponent()

        Me.WindowState = FormWindowState.Maximized

        ' Group membership is checked only once, here. If the user joins or leaves SUPERVISORES
        ' while the form is open, the column visibility set at construction stays as it was.
        If GalteMex.oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(GalteMex.USUARIO, "SUPERVISORES") = True Then

            dgcf_alta_vigencia.Visible = True
            dgcf_modi_vigencia.Visible = True
            dgcUsuario_vigencia.Visible = True

            dgcf_alta_importe.Visible = True
            dgcf_modi_importe.Visible = True
            dgcUsuario_importe.Visible = True

            dgcf_alta_porcentaje.Visible = True
            dgcf_modi_porcentaje.Visible = True
            dgcUsuario_porcentaje.Visible = True

            dgcf_alta_precio.Visible = True
            dgcf_modi_precio.Visible = True
            dgcUsuario_precio.Visible = True

            dgcf_alta_cantidad.Visible = True
            dgcf_modi_cantidad.Visible = True
            dgcUsuario_cantidad.Visible = True

            dgcf_alta_monto.Visible = True
            dgcf_modi_monto.Visible = True
            dgcUsuario_monto.Visible = True

            dgcf_alta_incluir.Visible = True
            dgcf_modi_incluir.Visible = True
            dgcUsuario_incluir.Visible = True

            dgcf_alta_valido.Visible = True
            dgcf_modi_valido.Visible = True
            dgcUsuario_valido.Visible = True

        Else
            ' Both branches set the same 24 columns (eight kinds times three), so each column ends
            ' up in a known state whatever its designer default was.
            dgcf_alta_vigencia.Visible = False
            dgcf_modi_vigencia.Visible = False
            dgcUsuario_vigencia.Visible = False

            dgcf_alta_importe.Visible = False
            dgcf_modi_importe.Visible = False
            dgcUsuario_importe.Visible = False

            dgcf_alta_porcentaje.Visible = False
            dgcf_modi_porcentaje.Visible = False
            dgcUsuario_porcentaje.Visible = False

            dgcf_alta_precio.Visible = False
            dgcf_modi_precio.Visible = False
            dgcUsuario_precio.Visible = False

            dgcf_alta_cantidad.Visible = False
            dgcf_modi_cantidad.Visible = False
            dgcUsuario_cantidad.Visible = False

            dgcf_alta_monto.Visible = False
            dgcf_modi_monto.Visible = False
            dgcUsuario_monto.Visible = False

            dgcf_alta_incluir.Visible = False
            dgcf_modi_incluir.Visible = False
            dgcUsuario_incluir.Visible = False

            dgcf_alta_valido.Visible = False
            dgcf_modi_valido.Visible = False
            dgcUsuario_valido.Visible = False

        End If

    End Sub

End Class
