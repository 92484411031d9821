' A Windows form that shows and maintains, for one year typed into txtEjercicio, a fixed
' twelve-row grid of monthly amounts in the MINIMO, CONYUGE, HIJO, FAMILIAR and ESPECIAL columns.
' Rows are keyed by a period string of the year text, a slash and the two-digit month. The
' constructor builds the month table once and binds it to dg through a BindingSource. Loading the
' form and leaving the year box refill the amounts through oSJ_GANANCIAS_DEDUCCIONES. Editing
' opens a separate dialog, and copying the previous year rewrites the table with SQL; both then
' refill the grid.
Imports GalteMex
Imports TellaNo

Public Class frmSJ_Archivos_ganancias_deducciones_personales

    ''' <summary>
    ''' Holds exactly one row per month, 1 to 12, created once in the constructor. Later code only
    ''' overwrites the amount columns and never adds or removes rows.
    ''' </summary>
    Dim dtDatos As DataTable

    Dim bsDatos As BindingSource

    Public Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        dtDatos = New DataTable
        ' Columns are declared in upper case but read elsewhere in lower case, which works because
        ' DataRow lookup by column name ignores case when the name is unique.
        dtDatos.Columns.Add("MES", GetType(Int16))
        dtDatos.Columns.Add("DESCRIPCION_MES", GetType(String))
        dtDatos.Columns.Add("MINIMO", GetType(Decimal))
        dtDatos.Columns.Add("CONYUGE", GetType(Decimal))
        dtDatos.Columns.Add("HIJO", GetType(Decimal))
        dtDatos.Columns.Add("FAMILIAR", GetType(Decimal))
        dtDatos.Columns.Add("ESPECIAL", GetType(Decimal))

        For i As Integer = 1 To 12
            Dim rowDatos As DataRow

            rowDatos = dtDatos.NewRow
            rowDatos("mes") = i
            ' For i = 3 the text is "03 - " followed by the description that oTIPOS_MES returns
            ' for month 3.
            rowDatos("descripcion_mes") = Format(i, "00") + " - " & GalteMex.oTIPOS_MES.SELECT_DESCRIPCION(CByte(i))
            ' Amounts start as DBNull, so the cells stay blank until a year is loaded.
            rowDatos("minimo") = DBNull.Value
            rowDatos("conyuge") = DBNull.Value
            rowDatos("hijo") = DBNull.Value
            rowDatos("familiar") = DBNull.Value
            rowDatos("especial") = DBNull.Value
            dtDatos.Rows.Add(rowDatos)
        Next

        bsDatos = New BindingSource
        bsDatos.DataSource = dtDatos
        ' The grid uses its designer-defined columns, including dgcNumero_mes, which
        ' cmdModificarRenglon_Click reads.
        dg.AutoGenerateColumns = False
        dg.DataSource = bsDatos

    End Sub

    Private Sub frmSJ_Archivos_ganancias_deducciones_personales_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' ******************************************************************************************************
        ' * Objetivo: Procedimiento orientado al manejo del evento KeyDown
        ' * --------------------------------------------------------------------------------------------
        ' * Parámetros: sender = Instancia del objeto que invoca al procedimiento; 
        ' *             e - instancia de la clase KeyEventArgs que contiene los datos del evento
        ' * --------------------------------------------------------------------------------------------
        ' * Devuelve: -
        ' ******************************************************************************************************

        If e.KeyCode = Keys.Escape Then
            ' Escape closes the form through the same handler as the exit button.
            cmdSalir_Click(sender, e)
        End If

    End Sub

    Private Sub frmArchivosGananciasDeduccionesPersonales_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0

        ' Short.MinValue marks that no year is active, so the year box stays blank and nothing is
        ' loaded.
        If SJ_ANIO_ACTIVADO <> Short.MinValue Then
            txtEjercicio.Text = SJ_ANIO_ACTIVADO.ToString
            MostrarDataGrid()
        End If

    End Sub

    Private Sub txtEjercicio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEjercicio.LostFocus
        ' Reloads every time the box loses focus, even if its text has not changed.
        MostrarDataGrid()
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub txtEjercicio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEjercicio.GotFocus
        txtEjercicio.SelectAll()
    End Sub

    Private Sub txtEjercicio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEjercicio.KeyPress
        ' ******************************************************************************************************
        ' * [txtEjercicio_KeyPress] | Suprime cualquier caracter que no sea un número
        ' ******************************************************************************************************
        ' * Objetivo: Suprime cualquier caracter que no sea un número
        ' * --------------------------------------------------------------------------------------------
        ' * Parámetros: sender = Instancia del objeto que invoca al procedimiento; 
        ' *             e - instancia de la clase KeyPressEventArgs que contiene los datos del evento
        ' * --------------------------------------------------------------------------------------------
        ' * Devuelve: -
        ' ******************************************************************************************************
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub MostrarDataGrid()

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            For Each rowDatos As DataRow In dtDatos.Rows
                ' The key is the raw year text plus "/" plus the month padded to two digits, so
                ' month 4 gives "<year>/04". When no record exists, the row is reset to DBNull so
                ' amounts from a previously shown year do not remain.
                If oSJ_GANANCIAS_DEDUCCIONES.EXISTE(txtEjercicio.Text + "/" + Format(rowDatos("mes"), "00")) Then
                    ' Each amount is fetched by its own lookup on the same period key.
                    rowDatos("minimo") = oSJ_GANANCIAS_DEDUCCIONES.SELECT_MINIMO(txtEjercicio.Text + "/" + Format(rowDatos("mes"), "00"))
                    rowDatos("conyuge") = oSJ_GANANCIAS_DEDUCCIONES.SELECT_CONYUGE(txtEjercicio.Text + "/" + Format(rowDatos("mes"), "00"))
                    rowDatos("hijo") = oSJ_GANANCIAS_DEDUCCIONES.SELECT_HIJO(txtEjercicio.Text + "/" + Format(rowDatos("mes"), "00"))
                    rowDatos("familiar") = oSJ_GANANCIAS_DEDUCCIONES.SELECT_FAMILIAR(txtEjercicio.Text + "/" + Format(rowDatos("mes"), "00"))
                    rowDatos("especial") = oSJ_GANANCIAS_DEDUCCIONES.SELECT_ESPECIAL(txtEjercicio.Text + "/" + Format(rowDatos("mes"), "00"))
                Else
                    rowDatos("minimo") = DBNull.Value
                    rowDatos("conyuge") = DBNull.Value
                    rowDatos("hijo") = DBNull.Value
                    rowDatos("familiar") = DBNull.Value
                    rowDatos("especial") = DBNull.Value
                End If

            Next

        End Using

    End Sub

    ''' <summary>
    ''' Blanks every amount column while keeping the twelve month rows and their descriptions.
    ''' </summary>
    Private Sub LimpiarDataGrid()

        For Each rowDatos As DataRow In dtDatos.Rows
            rowDatos("minimo") = DBNull.Value
            rowDatos("conyuge") = DBNull.Value
            rowDatos("hijo") = DBNull.Value
            rowDatos("familiar") = DBNull.Value
            rowDatos("especial") = DBNull.Value
        Next

    End Sub

    Private Sub cmdModificarRenglon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdModificarRenglon.Click

        Dim ejercicio As Integer
        ' The parsed integer is used only as a check, and the period key is still built from the
        ' text as typed.
        If Int32.TryParse(txtEjercicio.Text, ejercicio) <> True Then
            MessageBox.Show("Ejercicio incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("No ha seleccionado el mes.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        ' The month number is saved before the dialog opens so that the same row can be reselected
        ' after the grid is refilled.
        Dim numeroMes As Short = CShort(dg.CurrentRow.Cells("dgcNumero_mes").Value)

        Dim form As frmSJ_Archivos_ganancias_deducciones_personales_datos
        ' Uses the form's default instance. Disposing it afterwards means the next access creates
        ' a fresh instance.
        form = frmSJ_Archivos_ganancias_deducciones_personales_datos
        form.parametro_mes = txtEjercicio.Text + "/" + Format(dg.CurrentRow.Cells("dgcNumero_mes").Value, "00")
        form.ShowDialog()
        ' When cancelado is False, the dialog was not cancelled, so the grid is refilled and the
        ' cursor moves back to the row whose MES matches numeroMes.
        If form.cancelado = False Then
            MostrarDataGrid()
            Me.bsDatos.Position = Me.bsDatos.Find("MES", numeroMes)
        End If
        form.Dispose()

    End Sub

    Private Sub cmdCopiarEjercicioAnterior_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCopiarEjercicioAnterior.Click

        ' If the user lacks the add permission for this module, the method returns without showing
        ' any message of its own.
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "GANANCIAS - DEDUCCIONES PERSONALES") = False Then Exit Sub

        Dim ejercicio As Integer
        If Int32.TryParse(txtEjercicio.Text, ejercicio) <> True Then
            MessageBox.Show("Ejercicio incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        ' The default button is No, so pressing Enter does not start the overwrite.
        If MessageBox.Show("Este proceso reemplazará cualquier dato existente en el ejercicio." + vbCrLf + vbCrLf + "Continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' A year N copies from N - 1, month by month.
        Dim ejercicioAnterior As Integer = ejercicio - 1

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            For i As Integer = 1 To 12
                ' For each month, the current period's rows are deleted and then replaced with a
                ' copy of the same month from the previous year. If the previous year has no row
                ' for that month, the month is left empty. The statements do not run in a
                ' transaction, so an exception partway through leaves the earlier months already
                ' replaced.
                Using cmd As New SqlClient.SqlCommand("DELETE FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO", cnn)
                    cmd.Parameters.AddWithValue("@PERIODO", txtEjercicio.Text + "/" + Format(i, "00"))
                    cmd.ExecuteNonQuery()
                End Using


                Using cmd As New SqlClient.SqlCommand("INSERT SJ_GANANCIAS_DEDUCCIONES (PERIODO, MINIMO, CONYUGE, HIJO, FAMILIAR, ESPECIAL) SELECT @PERIODO, MINIMO, CONYUGE, HIJO, FAMILIAR, ESPECIAL FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO_ANTERIOR", cnn)
                    cmd.Parameters.AddWithValue("@PERIODO", txtEjercicio.Text + "/" + Format(i, "00"))
                    ' The previous period is built from the parsed integer, while the target
                    ' period at 188 uses the raw year text.
                    cmd.Parameters.AddWithValue("@PERIODO_ANTERIOR", LTrim(ejercicioAnterior.ToString) + "/" + Format(i, "00"))
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using

        ' Refills the grid from the stored data so that the copied values are shown.
        MostrarDataGrid()
        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
End Class
