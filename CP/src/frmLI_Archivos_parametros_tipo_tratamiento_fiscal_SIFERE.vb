' Lets the user choose the fiscal treatment type for the current CUIT record and save it. The
' constructor fills the combo box from LI_TIPOS_TRATAMIENTO_FISCAL_CM, Load preselects the stored
' value, and the save button writes the selection back. The public cancelado flag tells the caller
' whether a save happened.
Imports System.Data.SqlClient

Public Class frmLI_Archivos_parametros_tipo_tratamiento_fiscal_SIFERE

    ''' <summary>
    ''' Starts True and becomes False only after a successful save, so closing the form any other
    ''' way counts as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        Using conn As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)

            conn.Open()

            Using adp As New SqlDataAdapter("SELECT * FROM LI_TIPOS_TRATAMIENTO_FISCAL_CM ORDER BY TIPO", conn)

                Dim dtDatos As New DataTable
                adp.Fill(dtDatos)
                ' Adds one extra option holding the Nulo enum value, which means the type is asked
                ' for on each sale.
                dtDatos.Rows.Add(dtDatos.NewRow)
                dtDatos.Rows(dtDatos.Rows.Count - 1)("TIPO") = GalteMex.mLI_TIPOS.LI_TiposTratamientoFiscalCMENUM.Nulo
                dtDatos.Rows(dtDatos.Rows.Count - 1)("DESCRIPCION") = "(preguntar en cada venta)"
                Dim BS As New BindingSource
                BS.DataSource = dtDatos
                ' The sort places the added row among the table rows by its TIPO value.
                BS.Sort = "TIPO"
                Me.txtTipo_tratamiento_fiscal_cm.DataSource = BS
                Me.txtTipo_tratamiento_fiscal_cm.DisplayMember = "DESCRIPCION"
                Me.txtTipo_tratamiento_fiscal_cm.ValueMember = "TIPO"

            End Using
        End Using

    End Sub

    Private Sub frmArchivos_parametros_local_tipo_precio_venta_manual_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.txtTipo_tratamiento_fiscal_cm.SelectedValue = GalteMex.oTABLA_CUIT.SELECT_LI_TIPO_TRATAMIENTO_FISCAL_CM(GalteMex.REGISTRO_CUIT)

    End Sub

    Private Sub cmdAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        If Me.txtTipo_tratamiento_fiscal_cm.SelectedValue Is Nothing Then

            Melrilia_Logger.MostrarError("Seleccione una opción.", "Aplicar configuración de tipo de validación de documentos de clientes en servidor AFIP.", "")
            Me.txtTipo_tratamiento_fiscal_cm.Focus()

        Else

            ' CByte requires TIPO values to fit in 0–255; a larger value throws before the update
            ' runs.
            GalteMex.oTABLA_CUIT.UPDATE_LI_TIPO_TRATAMIENTO_FISCAL_CM(GalteMex.REGISTRO_CUIT, CType(CByte(Me.txtTipo_tratamiento_fiscal_cm.SelectedValue), GalteMex.mLI_TIPOS.LI_TiposTratamientoFiscalCMENUM))
            MessageBox.Show("Los datos han sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.cancelado = False
            ' Hide keeps the instance alive, so the caller can still read cancelado afterward.
            Me.Hide()

        End If

    End Sub


    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        Me.cancelado = True
        Me.Hide()

    End Sub
End Class
