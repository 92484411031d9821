' A dialog that creates or edits one CG_EJERCICIOS row, keyed by REGISTRO_CUIT and the year
' number. The caller sets PARAMETRO_EJERCICIO before the form loads: zero means a new row, and any
' other value loads that year for editing. cmdGrabar_Click validates the text boxes, checks the
' licence against the start date, and then inserts or updates inside one transaction. The form
' hides rather than closes, so the caller can read CANCELADO afterwards.
Imports System.Data.SqlClient
Imports GalteMex

Public Class frmCG_Movimientos_ejercicios_grabar
    ''' <summary>
    ''' Starts True so that any exit without a successful save reports a cancel. Only
    ''' cmdGrabar_Click sets it to False.
    ''' </summary>
    Public CANCELADO As Boolean = True 'CAMBIO EN EL RESULTADO DE LA PANTALLA.
    Public PARAMETRO_EJERCICIO As Integer = 0

    Private Sub frmCG_Movimientos_ejercicios_grabar_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' In edit mode the year box is locked, so the year that is saved always equals the loaded
        ' PARAMETRO_EJERCICIO.
        If PARAMETRO_EJERCICIO <> 0 Then
            txtEjercicio.Enabled = False
            Using cn As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Using cm As New SqlCommand("SELECT * FROM CG_EJERCICIOS WHERE REGISTRO_CUIT =  @REGISTRO_CUIT AND EJERCICIO =  @EJERCICIO", cn)
                    cm.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
                    cm.Parameters.AddWithValue("@EJERCICIO", PARAMETRO_EJERCICIO)
                    Dim dr As SqlDataReader
                    dr = cm.ExecuteReader()
                    dr.Read()
                    txtEjercicio.Text = PARAMETRO_EJERCICIO.ToString.Trim
                    ' Dates are written as dd/MM/yyyy text, which is the same text that
                    ' cmdGrabar_Click later parses back with Date.TryParse.
                    txtFecha_desde.Text = Format(dr("FECHA_DESDE"), "dd/MM/yyyy")
                    txtFecha_hasta.Text = Format(dr("FECHA_HASTA"), "dd/MM/yyyy")
                    txtObservaciones.Text = dr("OBSERVACIONES").ToString

                    dr.Close()
                End Using
            End Using
        End If
    End Sub

    Private Sub dtpFecha_desde_CloseUp(sender As Object, e As EventArgs) Handles dtpFecha_desde.CloseUp
        ' Copies the picked date into the text box, then focuses it and sends TAB so the cursor
        ' moves on to the next control.
        txtFecha_desde.Text = Format(dtpFecha_desde.Value, "dd/MM/yyyy")
        txtFecha_desde.Focus()
        SendKeys.Send("{TAB}")
    End Sub
    Private Sub dtpFecha_contable_CloseUp(sender As Object, e As EventArgs) Handles dtpFecha_hasta.CloseUp
        txtFecha_hasta.Text = Format(dtpFecha_hasta.Value, "dd/MM/yyyy")
        txtFecha_hasta.Focus()
        SendKeys.Send("{TAB}")
    End Sub

    Private Sub txtEjercicio_GotFocus(sender As Object, e As EventArgs) Handles txtEjercicio.GotFocus
        txtEjercicio.SelectAll()
    End Sub
    Private Sub txtEjercicio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEjercicio.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtFecha_desde_GotFocus(sender As Object, e As EventArgs) Handles txtFecha_desde.GotFocus
        txtFecha_desde.SelectAll()
    End Sub
    Private Sub txtFecha_desde_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtFecha_hasta_GotFocus(sender As Object, e As EventArgs) Handles txtFecha_hasta.GotFocus
        txtFecha_hasta.SelectAll()
    End Sub
    Private Sub txtFecha_hasta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtObservaciones_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtObservaciones.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub
    ''' <summary>
    ''' Trimming on leave means the saved observations carry no leading or trailing spaces.
    ''' </summary>
    Private Sub txtObservaciones_LostFocus(sender As Object, e As EventArgs) Handles txtObservaciones.LostFocus
        txtObservaciones.Text = txtObservaciones.Text.Trim
    End Sub

    ''' <summary>
    ''' Checks run in order: year, then start date, then end date. The first failure shows an error,
    ''' focuses that box and exits before any database work, leaving CANCELADO unchanged.
    ''' </summary>
    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        Dim res As Integer
        If Not Integer.TryParse(txtEjercicio.Text, res) Then
            Melrilia_Logger.Module1.MostrarError("Ejercicio inválido.", "MOVIMIENTOS > EJERCICIOS > Grabar", "", Nothing)
            txtEjercicio.Focus()
            Exit Sub
        End If

        Dim fecha_desde As Date
        If Not Date.TryParse(txtFecha_desde.Text, fecha_desde) Then
            Melrilia_Logger.Module1.MostrarError("Fecha desde inválida.", "MOVIMIENTOS > EJERCICIOS > Grabar", "", Nothing)
            txtFecha_desde.Focus()
            Exit Sub
        End If

        Dim fecha_hasta As Date
        If Not Date.TryParse(txtFecha_hasta.Text, fecha_hasta) Then
            Melrilia_Logger.Module1.MostrarError("Fecha hasta inválida.", "MOVIMIENTOS > EJERCICIOS > Grabar", "", Nothing)
            txtFecha_hasta.Focus()
            Exit Sub
        End If

        ' The save runs only when the licence check on the start date returns True. Otherwise the
        ' form stays open and nothing is written.
        If oControlLicencia.CONTROL_LICENCIA(fecha_desde) Then

            Using cn As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Dim ts As SqlTransaction
                ' Insert and update share this transaction. If either call throws, Commit is
                ' skipped and the Using block disposes the connection, so nothing is committed.
                ts = cn.BeginTransaction

                ' Insert or update is chosen by PARAMETRO_EJERCICIO, not by the typed year.
                If PARAMETRO_EJERCICIO = 0 Then
                    GalteMex.oCG_EJERCICIOS.INSERT(ts, res, fecha_desde, fecha_hasta, txtObservaciones.Text)
                Else
                    GalteMex.oCG_EJERCICIOS.UPDATE(ts, res, fecha_desde, fecha_hasta, txtObservaciones.Text)
                End If

                ts.Commit()

            End Using

            CANCELADO = False
            ' Hide keeps the instance alive so the caller can read CANCELADO after the dialog
            ' returns.
            Me.Hide()
        End If

    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub frmCG_Movimientos_ejercicios_grabar_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape takes the same path as the Cancel button.
        If e.KeyCode = Keys.Escape Then
            cmdCancelar_Click(sender, e)
        End If
    End Sub

End Class
