Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' Data of a VAT period (LI_PERIODOS): period, VAT condition, whether computable VAT is calculated, and
''' remarks. With PARAMETRO_ANIO and PARAMETRO_MES set, the period's stored values are shown for editing;
''' the caller saves them when CANCELADO is False.
''' </summary>
Public Class frmLI_Movimientos_periodos_grabar

    ''' <summary>
    ''' CANCELADO stays True unless cmdGrabar_Click gets past every check; Cancel, closing the
    ''' window, or any new showing leaves or puts it back to True, so a caller that reads it after
    ''' the dialog returns saves only a confirmed entry.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' A zero year tells Load to skip the LI_PERIODOS read, leaving period, condition and remarks
    ''' blank for a new period; a non-zero year loads that period's stored values.
    ''' </summary>
    Public PARAMETRO_ANIO As Short
    Public PARAMETRO_MES As Short

    Private Sub frmLI_Movimientos_periodos_grabar_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The condition list is bound before the period row is read, so that setting SelectedValue
        ' below can find a matching TIPO; SelectedIndex -1 leaves nothing chosen, and
        ' cmdGrabar_Click then refuses to save until one is picked.
        Using da As New SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM LI_TIPOS_CONDICION_IVA ORDER BY DESCRIPCION", CADENA_CONEXION_SQLSERVER)
            Dim dt As New DataTable
            da.Fill(dt)
            txtCondicion_iva.DataSource = dt
            txtCondicion_iva.DisplayMember = "DESCRIPCION"
            txtCondicion_iva.ValueMember = "TIPO"
            txtCondicion_iva.SelectedIndex = -1
        End Using

        If PARAMETRO_ANIO <> 0 Then
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Using cmd As New SqlCommand("SELECT * FROM LI_PERIODOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES", cn)
                    cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cmd.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
                    cmd.Parameters.AddWithValue("@MES", PARAMETRO_MES)
                    Using drd As SqlDataReader = cmd.ExecuteReader
                        If drd.Read Then
                            ' Month is padded to two digits and year to four, joined by a slash,
                            ' e.g. month 3 gives "03/" followed by the four-digit year.
                            txtPeriodo.Text = Format(PARAMETRO_MES, "00") & "/" & Format(PARAMETRO_ANIO, "0000")
                            ' A NULL condition leaves the combo unselected, so the period cannot
                            ' be saved again until a condition is chosen.
                            If Not IsDBNull(drd.Item("TIPO_CONDICION_IVA")) Then txtCondicion_iva.SelectedValue = CByte(drd.Item("TIPO_CONDICION_IVA"))
                            ' A NULL flag reads as unchecked; AndAlso keeps CBool from ever seeing
                            ' DBNull.
                            chkNOCalcularIVAComputable.Checked = Not IsDBNull(drd.Item("NO_CALCULAR_IVA_COMPUTABLE")) AndAlso CBool(drd.Item("NO_CALCULAR_IVA_COMPUTABLE"))
                            txtObservaciones.Text = drd.Item("OBSERVACIONES").ToString
                        End If
                    End Using
                End Using
            End Using
        End If

    End Sub

    ''' <summary>
    ''' The default instance may be shown again after being hidden, so every showing starts as cancelled.
    ''' </summary>
    Private Sub frmLI_Movimientos_periodos_grabar_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then CANCELADO = True
    End Sub

    Private Sub txtPeriodo_GotFocus(sender As Object, e As EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtObservaciones_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtObservaciones.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click

        ' Checks run in order: period format, period not already stored, condition chosen; each
        ' failure moves focus to the offending control and returns with CANCELADO still True.
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If

        ' A new period must not exist yet; an edited one keeps its period.
        If txtPeriodo.Enabled AndAlso oLI_PERIODOS.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período ya existe.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If

        If txtCondicion_iva.SelectedIndex = -1 Then
            MessageBox.Show("Falta la condición de IVA.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCondicion_iva.Focus()
            Exit Sub
        End If

        ' Hide instead of Close keeps the instance and its controls alive, so the caller can read
        ' the entered values after the dialog returns.
        CANCELADO = False
        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

End Class
