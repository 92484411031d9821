' A dialog that collects one liquidation type: description, class, licences flag and the period
' type reported in the digital payroll book. The constructor binds the period-type combo to
' SJ_TIPOS_PERIODO_LSD, and Load later selects a stored value in it, so binding must come first.
' Setting parametro_descripcion before the form loads switches it to edit mode and prefills it
' from SJ_TABLA_TIPOS_LIQUIDACION. Grabar only validates and hides the form; the caller reads
' cancelado and the controls afterwards.
Imports System.Data.SqlClient
Imports GalteMex.Module1
Imports GalteMex.oSJ_TABLA_GLOBAL_TIPOS_LIQUIDACION
Imports Melrilia_Logger.Module1
Imports CP.Module1
Public Class frmSJ_Archivos_tipos_liquidacion_grabar
    ''' <summary>
    ''' Starts True, and only a Grabar that passes every check sets it False.
    ''' </summary>
    Public cancelado As Boolean = True
    ''' <summary>
    ''' Empty means a new entry; any other value is the description of the row to edit.
    ''' </summary>
    Public parametro_descripcion As String = ""

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        Using da As New SqlDataAdapter("SELECT * FROM SJ_TIPOS_PERIODO_LSD", CADENA_CONEXION_SQLSERVER)
            Dim dt As New DataTable
            da.Fill(dt)
            Dim bindingSource1 As New BindingSource
            bindingSource1.DataSource = dt
            bindingSource1.Sort = "TIPO"
            txtTipo_periodo_lsd.DataSource = bindingSource1
            txtTipo_periodo_lsd.DisplayMember = "DESCRIPCION"
            txtTipo_periodo_lsd.ValueMember = "TIPO"
            ' With no initial selection, a new entry must choose a period type before Grabar
            ' passes.
            txtTipo_periodo_lsd.SelectedIndex = -1
        End Using
    End Sub
    Private Sub frmArchivosTiposLiquidaion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If parametro_descripcion <> "" Then
            Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cnn.Open()
                Using cms As New SqlCommand("SELECT * FROM SJ_TABLA_TIPOS_LIQUIDACION WHERE DESCRIPCION = @descripcion", cnn)
                    cms.Parameters.AddWithValue("@descripcion", parametro_descripcion)
                    Dim dr As SqlDataReader = cms.ExecuteReader
                    dr.Read()
                    Me.txtDescripcion.Text = dr("descripcion").ToString
                    ' The stored class is used as a position in txtClase's item list, so the
                    ' stored numbers must follow the item order.
                    Me.txtClase.SelectedIndex = dr("clase")
                    Me.chkLicencias.Checked = dr("licencias")
                    ' Matches on TIPO because the constructor set it as ValueMember.
                    Me.txtTipo_periodo_lsd.SelectedValue = dr("TIPO_PERIODO_LSD")
                    dr.Close()
                End Using
            End Using
        End If
    End Sub

    Private Sub txtClase_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtClase.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDescripcion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtTipo_periodo_lsd_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_periodo_lsd.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        If Me.txtDescripcion.Text = "" Then
            MessageBox.Show("Falta la descripción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtDescripcion.Focus()
            Return
        End If
        If Me.txtClase.SelectedIndex = -1 Then
            MessageBox.Show("Indique la clase de liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtClase.Focus()
            Return
        End If
        ' SelectedValue is Nothing when no item is chosen, and DBNull when the chosen row has a
        ' null TIPO.
        If Me.txtTipo_periodo_lsd.SelectedValue Is Nothing OrElse Me.txtTipo_periodo_lsd.SelectedValue Is DBNull.Value Then
            MostrarError("Indique el tipo de período a informar en el Libro de sueldos digital.", "ARCHIVOS > TIPOS DE LIQUIDACION > Grabar", "", Nothing)
            Me.txtTipo_periodo_lsd.Focus()
            Return
        End If
        ' The duplicate check applies only to new entries, so an edited row keeps its own
        ' description.
        If parametro_descripcion = "" And EXISTE(Me.txtDescripcion.Text) Then
            MessageBox.Show("Tipo de liquidación duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtDescripcion.Focus()
            Return
        End If
        cancelado = False
        Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Hide()
    End Sub

End Class
