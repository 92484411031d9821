Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' Edit dialog for a named formula. It writes nothing to the database. When CANCELADO is False, the
''' typed name and formula are left in txtNombre and txtFormula for the form that opened it.
''' </summary>
Public Class frmSJ_Archivos_conceptos_formulas_datos

    ''' <summary>
    ''' Empty means a new formula. Otherwise it holds the name being edited, which Grabar also uses
    ''' to let that record keep its own name.
    ''' </summary>
    Public PARAMETRO_NOMBRE As String = ""
    ' Stays True unless Grabar passes every check, so closing with Cancelar or ESC reports a cancel.
    Public CANCELADO As Boolean = True

    ' An edit comes with PARAMETRO_NOMBRE set: the stored formula is shown.
    Private Sub frmSJ_Archivos_conceptos_formulas_datos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A MaxLength of 0 lifts the text box length limit, and AcceptsReturn makes Enter add a
        ' new line instead of triggering the form's accept button.
        txtFormula.MaxLength = 0
        txtFormula.ScrollBars = ScrollBars.Both
        txtFormula.AcceptsReturn = True
        txtNombre.Text = PARAMETRO_NOMBRE
        If PARAMETRO_NOMBRE <> "" Then
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Using cm As New SqlCommand("SELECT FORMULA FROM SJ_TABLA_FORMULAS WHERE NOMBRE = @NOMBRE", cn)
                    cm.Parameters.AddWithValue("@NOMBRE", PARAMETRO_NOMBRE)
                    ' A NULL FORMULA comes back as DBNull, whose ToString is empty text.
                    txtFormula.Text = cm.ExecuteScalar().ToString
                End Using
            End Using
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        If txtNombre.Text.Trim = "" Then
            MessageBox.Show("Falta el nombre.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNombre.Focus()
            Exit Sub
        End If
        ' If the name is unchanged, the duplicate check is skipped. The comparison is exact, so
        ' changing only the letter case (for example "Neto" to "NETO") still calls EXISTE.
        If txtNombre.Text <> PARAMETRO_NOMBRE AndAlso oSJ_TABLA_FORMULAS.EXISTE(txtNombre.Text) Then
            MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNombre.Focus()
            Exit Sub
        End If
        If txtFormula.Text.Trim = "" Then
            MessageBox.Show("Falta la fórmula.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFormula.Focus()
            Exit Sub
        End If

        CANCELADO = False
        ' Hide keeps the instance alive, so its fields and text boxes can still be read after
        ' ShowDialog returns.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' This is reset so that an instance shown again after an accepted Grabar still reports a
        ' cancel.
        CANCELADO = True
        Me.Hide()
    End Sub

    ' KeyPreview is on, so F12 accepts from any control.
    Private Sub frmSJ_Archivos_conceptos_formulas_datos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
