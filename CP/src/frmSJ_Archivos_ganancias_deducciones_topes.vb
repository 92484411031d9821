' Shows and edits the monthly deduction caps of one fiscal year, typed into txtEjercicio. The
' constructor builds a fixed 12-row DataTable and binds it to the grid through a BindingSource.
' MostrarDataGrid fills each row's six amounts from oSJ_GANANCIAS_TOPES_DEDUCCIONES using a period
' key of year, slash and two-digit month, and LimpiarDataGrid blanks them. Editing a month opens a
' detail dialog. Copying the previous year rewrites the SQL table month by month. Both actions
' pass the MODIFICAR permission check first and reload the grid afterwards.
Imports System

Imports System.Drawing.Printing
Imports GalteMex
Imports GalteMex.Module1
Imports GalteMex.SJ_Module1
Imports TellaNo.oSeguridad
Imports System.Data.SqlClient

Public Class frmSJ_Archivos_ganancias_deducciones_topes
    ''' <summary>
    ''' Holds exactly one row per month, created once in the constructor; later methods only
    ''' overwrite cell values, so the grid's rows never change.
    ''' </summary>
    Dim dtDatos As DataTable
    Dim bsDatos As BindingSource

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Columns are declared in upper case while later code uses lower-case names; DataTable
        ' name lookup ignores case when there is no exact match, so row("mes") reaches "MES".
        dtDatos = New DataTable()
        dtDatos.Columns.Add("MES", GetType(Short))
        dtDatos.Columns.Add("DESCRIPCION_MES", GetType(String))
        dtDatos.Columns.Add("CUOTAS_MEDICAS", GetType(Decimal))
        dtDatos.Columns.Add("DONACIONES", GetType(Decimal))
        dtDatos.Columns.Add("SEGURO_VIDA", GetType(Decimal))
        dtDatos.Columns.Add("GASTOS_SEPELIO", GetType(Decimal))
        dtDatos.Columns.Add("INTERESES_HIPOTECARIOS", GetType(Decimal))
        dtDatos.Columns.Add("PERSONAL_DOMESTICO", GetType(Decimal))

        ' For mes = 3 the description becomes "03 - " followed by the text oTIPOS_MES returns for
        ' 3.
        For mes As Integer = 1 To 12
            Dim row As DataRow = dtDatos.NewRow()
            row("mes") = mes
            row("descripcion_mes") = Format(mes, "00") & " - " & oTIPOS_MES.SELECT_DESCRIPCION(CByte(mes))
            ' Amounts start as DBNull so the grid shows empty cells until a year is loaded.
            row("cuotas_medicas") = DBNull.Value
            row("donaciones") = DBNull.Value
            row("seguro_vida") = DBNull.Value
            row("gastos_sepelio") = DBNull.Value
            row("intereses_hipotecarios") = DBNull.Value
            row("personal_domestico") = DBNull.Value

            dtDatos.Rows.Add(row)
        Next

        ' The BindingSource between table and grid is what lets the edit handler locate and
        ' reselect a month by its MES value after reloading.
        bsDatos = New BindingSource()
        bsDatos.DataSource = dtDatos
        dg.DataSource = bsDatos

    End Sub

    Private Sub frmSJ_Archivos_ganancias_deducciones_topes_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' Escape goes through the same handler as the exit button, so both close the form the same
        ' way.
        If e.KeyCode = Keys.Escape Then
            cmdSalir_Click(sender, e)
        End If

    End Sub

    Private Sub frmArchivosGananciasDeduccionesPersonales_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0 : Me.Left = 0

        ' Short.MinValue marks that no active year is set; otherwise that year is put in the box
        ' and loaded at once.
        If SJ_ANIO_ACTIVADO <> Short.MinValue Then
            txtEjercicio.Text = SJ_ANIO_ACTIVADO.ToString
            MostrarDataGrid()
        End If
    End Sub
    Private Sub txtEjercicio_LostFocus(sender As Object, e As EventArgs) Handles txtEjercicio.LostFocus
        ' A year that does not parse as an integer blanks the amounts instead of querying, so
        ' stale figures from the last valid year are not left on screen.
        If Not Integer.TryParse(txtEjercicio.Text, Nothing) Then
            LimpiarDataGrid()
            Return
        End If

        MostrarDataGrid()
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Close()
    End Sub

    Private Sub txtEjercicio_GotFocus(sender As Object, e As EventArgs) Handles txtEjercicio.GotFocus
        txtEjercicio.SelectAll()
    End Sub

    Private Sub txtEjercicio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEjercicio.KeyPress
        Module1.KeyPressed(e, Module1.KeyPressedEnum.Entero)
    End Sub

    Private Sub MostrarDataGrid()

        Using sqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlConnection.Open()

            ' For year "2024" and mes 7 the key is "2024/07"; each month costs one EXISTE call
            ' plus six separate SELECT calls.
            For Each row As DataRow In dtDatos.Rows
                Dim periodo As String = txtEjercicio.Text & "/" & Format(row("mes"), "00")

                If oSJ_GANANCIAS_TOPES_DEDUCCIONES.EXISTE(periodo) Then
                    row("descripcion_mes") = Format(row("mes"), "00") & " - " & oTIPOS_MES.SELECT_DESCRIPCION(CByte(row("mes")))
                    row("cuotas_medicas") = oSJ_GANANCIAS_TOPES_DEDUCCIONES.SELECT_CUOTAS_MEDICAS(periodo)
                    row("donaciones") = oSJ_GANANCIAS_TOPES_DEDUCCIONES.SELECT_DONACIONES(periodo)
                    row("seguro_vida") = oSJ_GANANCIAS_TOPES_DEDUCCIONES.SELECT_SEGURO_VIDA(periodo)
                    row("gastos_sepelio") = oSJ_GANANCIAS_TOPES_DEDUCCIONES.SELECT_SEPELIO(periodo)
                    row("intereses_hipotecarios") = oSJ_GANANCIAS_TOPES_DEDUCCIONES.SELECT_HIPOTECARIOS(periodo)
                    row("personal_domestico") = oSJ_GANANCIAS_TOPES_DEDUCCIONES.SELECT_DOMESTICO(periodo)
                Else
                    ' Months with no record are reset to DBNull so they do not keep values left
                    ' over from a previously shown year.
                    row("descripcion_mes") = Format(row("mes"), "00") & " - " & oTIPOS_MES.SELECT_DESCRIPCION(CByte(row("mes")))
                    row("cuotas_medicas") = DBNull.Value
                    row("donaciones") = DBNull.Value
                    row("seguro_vida") = DBNull.Value
                    row("gastos_sepelio") = DBNull.Value
                    row("intereses_hipotecarios") = DBNull.Value
                    row("personal_domestico") = DBNull.Value
                End If
            Next
        End Using

    End Sub

    ''' <summary>
    ''' Only the amount columns are cleared; MES and the month description stay as set in the
    ''' constructor.
    ''' </summary>
    Private Sub LimpiarDataGrid()

        For Each row As DataRow In dtDatos.Rows
            row("cuotas_medicas") = DBNull.Value
            row("donaciones") = DBNull.Value
            row("seguro_vida") = DBNull.Value
            row("gastos_sepelio") = DBNull.Value
            row("intereses_hipotecarios") = DBNull.Value
            row("personal_domestico") = DBNull.Value
        Next
    End Sub

    Private Sub cmdModificarRenglon_Click(sender As Object, e As EventArgs) Handles cmdModificarRenglon.Click

        ' When the permission check fails the handler does nothing and shows no message.
        If MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "GANANCIAS - DEDUCCIONES GENERALES TOPES") Then

            Dim ejercicio As Integer

            If Not Integer.TryParse(txtEjercicio.Text, ejercicio) Then
                MessageBox.Show("Ejercicio incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            If dg.CurrentRow Is Nothing Then
                MessageBox.Show("No ha seleccionado el mes.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            ' The month number is kept so the same row can be reselected after the grid is
            ' reloaded.
            Dim mes As Short = dg.CurrentRow.Cells("dgcNumero_mes").Value

            With frmSJ_Archivos_ganancias_deducciones_topes_datos

                ' The dialog receives the same year/month key used by MostrarDataGrid, e.g.
                ' "2024/07".
                .parametro_mes = txtEjercicio.Text & "/" & Format(dg.CurrentRow.Cells("dgcNumero_mes").Value, "00")
                .ShowDialog()

                ' Reload only when the dialog reports it was not cancelled; a cancelled edit
                ' leaves the grid as it was.
                If .cancelado = False Then
                    MostrarDataGrid()
                    ' Find returns the index of the row whose MES equals the edited month, and
                    ' setting Position moves the grid selection back to it.
                    bsDatos.Position = bsDatos.Find("MES", mes)
                End If
                .Dispose()

            End With

        End If

    End Sub

    Private Sub cmdCopiarEjercicioAnterior_Click(sender As Object, e As EventArgs) Handles cmdCopiarEjercicioAnterior.Click

        If MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "GANANCIAS - DEDUCCIONES GENERALES TOPES") Then

            Dim ejercicio As Integer
            If Not Integer.TryParse(txtEjercicio.Text, ejercicio) Then
                MessageBox.Show("Ejercicio incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            Dim resp As DialogResult

            ' Button2 makes No the default, so pressing Enter does not overwrite the year.
            resp = MessageBox.Show("Este proceso reemplazará cualquier dato existente en el ejercicio." & vbNewLine & vbNewLine & "Continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            If resp = Windows.Forms.DialogResult.No Then
                Return
            End If

            ' With ejercicio 2024 each month copies from "2023/MM" into "2024/MM".
            Dim ejercicio_anterior As Integer = ejercicio - 1
            Using sqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                sqlConnection.Open()

                For mes As Integer = 1 To 12

                    ' Deleting before inserting keeps one row per period. If the previous year has
                    ' no row for a month, that month ends up empty in the target year.
                    Using cmd As SqlCommand = New SqlCommand("DELETE FROM SJ_GANANCIAS_TOPES_DEDUCCIONES WHERE PERIODO = @PERIODO",
                                                              sqlConnection)
                        cmd.Parameters.AddWithValue("@PERIODO", txtEjercicio.Text & "/" & Format(mes, "00"))
                        cmd.ExecuteNonQuery()

                    End Using

                    ' INSERT ... SELECT copies the six amounts on the server under the new period
                    ' key. Each statement runs on its own, so an error partway leaves earlier
                    ' months already replaced.
                    Using cmdInsert = New SqlCommand("INSERT SJ_GANANCIAS_TOPES_DEDUCCIONES (PERIODO, CUOTAS_MEDICAS, DONACIONES, SEGURO_VIDA, GASTOS_SEPELIO, INTERESES_HIPOTECARIOS, PERSONAL_DOMESTICO) " &
                                                     "SELECT @PERIODO, CUOTAS_MEDICAS, DONACIONES, SEGURO_VIDA, GASTOS_SEPELIO, INTERESES_HIPOTECARIOS, PERSONAL_DOMESTICO " &
                                                     "FROM SJ_GANANCIAS_TOPES_DEDUCCIONES WHERE PERIODO = @PERIODO_ANTERIOR",
                                                     sqlConnection)
                        cmdInsert.Parameters.AddWithValue("@PERIODO", txtEjercicio.Text & "/" & Format(mes, "00"))
                        cmdInsert.Parameters.AddWithValue("@PERIODO_ANTERIOR", LTrim(ejercicio_anterior.ToString) & "/" & Format(mes, "00"))
                        cmdInsert.ExecuteNonQuery()
                    End Using
                Next
            End Using

            ' Reload so the grid shows the copied values before the completion message.
            MostrarDataGrid()
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub

End Class
