' Fills a combo with the fiscal treatment types read from the database and, on Aceptar, converts
' the chosen TIPO into the enum field; both buttons hide the form rather than close it, so the
' instance and its fields outlive the dialog.
Imports System.Data.SqlClient
Imports GalteMex.mLI_TIPOS

''' <summary>
''' Asks the multilateral-agreement fiscal treatment of a sales line (LI_TIPOS_TRATAMIENTO_FISCAL_CM) when the
''' company has none set; the caller reads PARAMETRO_TIPO_TRATAMIENTO_FISCAL_IIBB when CANCELADO is False.
''' </summary>
Public Class frmLI_Movimientos_ventas_facturas_gravar_tratamiento_fiscal

    Public CANCELADO As Boolean = True
    Public PARAMETRO_TIPO_TRATAMIENTO_FISCAL_IIBB As LI_TiposTratamientoFiscalCMENUM

    Private Sub frmLI_Movimientos_ventas_facturas_gravar_tratamiento_fiscal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Type 0 is excluded, so it can never be chosen here; the other types come ordered by
        ' TIPO.
        Using DA As New SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM LI_TIPOS_TRATAMIENTO_FISCAL_CM WHERE TIPO <> 0 ORDER BY TIPO", CADENA_CONEXION_SQLSERVER)
            Dim DT As New DataTable
            DA.Fill(DT)
            txtTipo_tratamiento_fiscal.DisplayMember = "DESCRIPCION"
            txtTipo_tratamiento_fiscal.ValueMember = "TIPO"
            txtTipo_tratamiento_fiscal.DataSource = DT
            ' Since no row is preselected after binding, SelectedValue stays Nothing until the
            ' user picks one, which is what cmdAceptar_Click checks.
            txtTipo_tratamiento_fiscal.SelectedIndex = -1
        End Using
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If txtTipo_tratamiento_fiscal.SelectedValue Is Nothing Then
            MessageBox.Show("Seleccione el tratamiento fiscal.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo_tratamiento_fiscal.Focus()
            Exit Sub
        End If
        ' SelectedValue is the chosen row's TIPO; CByte throws for a value outside 0 to 255.
        PARAMETRO_TIPO_TRATAMIENTO_FISCAL_IIBB = CType(CByte(txtTipo_tratamiento_fiscal.SelectedValue), LI_TiposTratamientoFiscalCMENUM)
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

End Class
