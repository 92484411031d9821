Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' Dialog for one tax year's annual medical-expense cap. Unlike the other dialogs here, it inserts
''' or updates the row itself before hiding.
''' </summary>
Public Class frmSJ_Archivos_ganancias_deducciones_topes_anual_datos

    ''' <summary>
    ''' Empty means a new year. Otherwise it holds the year being edited, shown locked.
    ''' </summary>
    Public parametro_ejercicio As String = ""
    ' Stays True unless Grabar passes every check, so closing with Cancelar or ESC reports a cancel.
    Public cancelado As Boolean = True

    Private Sub frmSJ_Archivos_ganancias_deducciones_topes_anual_datos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If parametro_ejercicio <> "" Then
            txtEjercicio.Text = parametro_ejercicio
            txtEjercicio.Enabled = False
            ' The stored amount is shown with two decimals, so 1500 appears as "1500.00".
            txtGastos_medicos.Text = Format(oSJ_GANANCIAS_TOPES_ANUALES.SELECT_GASTOS_MEDICOS(parametro_ejercicio), "0.00")
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' The year must be numeric and exactly four characters: "2024" passes, while "24" and
        ' "20245" fail.
        If Not IsNumeric(txtEjercicio.Text) OrElse txtEjercicio.Text.Length <> 4 Then
            MessageBox.Show("Ejercicio incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtEjercicio.Focus()
            Exit Sub
        End If
        ' The duplicate check runs only for a new year, while the year box is still enabled.
        If txtEjercicio.Enabled AndAlso oSJ_GANANCIAS_TOPES_ANUALES.EXISTE(txtEjercicio.Text) Then
            MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtEjercicio.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtGastos_medicos.Text) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtGastos_medicos.Focus()
            Exit Sub
        End If

        ' The dialog saves the year itself; the caller only reloads its grid.
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            ' The enabled state of the year box decides between INSERT for a new year and UPDATE
            ' for an edited one.
            If txtEjercicio.Enabled Then
                oSJ_GANANCIAS_TOPES_ANUALES.INSERT(tr, txtEjercicio.Text, Single.Parse(txtGastos_medicos.Text))
            Else
                oSJ_GANANCIAS_TOPES_ANUALES.UPDATE(tr, txtEjercicio.Text, Single.Parse(txtGastos_medicos.Text))
            End If
            ' If INSERT or UPDATE throws, Commit is never reached and disposing the connection
            ' rolls back. The exception then leaves the handler with cancelado still True.
            tr.Commit()
        End Using

        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    ' KeyPreview is on, so F12 accepts from any control.
    Private Sub frmSJ_Archivos_ganancias_deducciones_topes_anual_datos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
