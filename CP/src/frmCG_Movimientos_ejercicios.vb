' Lists the CG_EJERCICIOS rows of the current REGISTRO_CUIT and lets the user activate, create,
' edit, delete, block and unblock them. MostrarListView fills the list, and every handler reads
' the selected row's EJERCICIO value from SubItems(2). Activating a row saves that value in
' oConfiguracionLocalCUIT, copies it to CG_Module1 and then opens frmCG_Menu modally while this
' form is hidden. The create and edit dialogs are default instances of
' frmCG_Movimientos_ejercicios_grabar, which are disposed after each use.
Imports System.Data.SqlClient
Imports GalteMex

Public Class frmCG_Movimientos_ejercicios

    ''' <summary>
    ''' Escape goes through the exit button's handler, so both paths close the form the same way.
    ''' </summary>
    Private Sub frmCG_Movimientos_ejercicios_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                SalirToolStripButton_Click(sender, e)
        End Select

    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()

    End Sub

    Private Sub frmCG_Movimientos_ejercicios_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call MostrarListView()
    End Sub

    Private Sub ActivarToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IniciarToolStripButton1.Click
        'activa un ejercicio, dejaro ya seleccionado

        If lv.SelectedItems.Count = 0 Then
            Call Melrilia_Logger.Module1.MostrarError("Seleccione un registro.", "MOVIMIENTOS > EJERCICIOS > Activar", "", Nothing)
            Exit Sub
        End If

        ' SubItems(2) holds EJERCICIO as text, and Short.Parse throws if it is outside the Short
        ' range, for example 40000.
        GalteMex.oConfiguracionLocalCUIT.CG_EJERCICIO = Short.Parse(lv.SelectedItems(0).SubItems(2).Text)
        GalteMex.oConfiguracionLocalCUIT.Grabar()

        ' The icons are cleared first so that the arrow marks only the newly activated row.
        For Each item As ListViewItem In lv.Items
            item.ImageKey = ""
        Next
        lv.SelectedItems(0).ImageKey = "arrow_right_blue.ico"


        ' The configuration is saved before CG_Module1 and the menu's status label copy the value,
        ' so all of them show the same year.
        CG_Module1.CG_EJERCICIO = GalteMex.oConfiguracionLocalCUIT.CG_EJERCICIO
        frmCG_Menu.EjercicioToolStripStatusLabel.Text = "EJERCICIO: " & CG_Module1.CG_EJERCICIO

        ' ShowDialog blocks until the menu closes. Disposing it means the next use of frmCG_Menu
        ' gets a new default instance, and only then is this form shown again.
        Me.Hide()
        With frmCG_Menu
            .ShowDialog()
            .Dispose()
        End With
        Me.Show()

    End Sub
    Private Sub NuevoToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton1.Click
        With frmCG_Movimientos_ejercicios_grabar
            .ShowDialog()
            ' The row can be found by its text in lv.Items(...) because MostrarListView uses
            ' EJERCICIO as each item's key.
            If Not .CANCELADO Then
                Call MostrarListView()
                lv.Items(.txtEjercicio.Text).Selected = True
                lv.Items(.txtEjercicio.Text).EnsureVisible()

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' Disposing the default instance makes the next create or edit start with a fresh
            ' dialog rather than the old CANCELADO and field values.
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Rebuilds the whole list from the database, newest FECHA_DESDE first, filtered by the
    ''' parameterised REGISTRO_CUIT. A row whose EJERCICIO equals the configured one is marked with
    ''' the arrow, selected and scrolled into view.
    ''' </summary>
    Private Sub MostrarListView()
        lv.Items.Clear()

        ' Przy użyciu słowa kluczowego using, obiekt będzie usunięty, co także zamknie połączenie
        Using connection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            connection.Open()

            'Umieść tutaj swoje zapytanie
            Using SDA As New SqlDataAdapter("SELECT * FROM CG_EJERCICIOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT ORDER BY FECHA_DESDE DESC", connection)
                SDA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                Dim dbDataSet As New DataTable()
                SDA.Fill(dbDataSet)

                For i As Integer = 0 To dbDataSet.Rows.Count() - 1 Step 1
                    ' This three-string overload is Add(key, text, imageKey), so EJERCICIO becomes
                    ' the item key, the first column text is empty, and the visible value goes in
                    ' SubItems(2).
                    Dim itmx As ListViewItem = lv.Items.Add(dbDataSet.Rows(i).Item("EJERCICIO").ToString, "", "")
                    ' SubItems(1) shows "X" for a blocked row, the same value the block and
                    ' unblock handlers write directly.
                    If CBool(dbDataSet.Rows(i).Item("BLOQUEADO")) = False Then
                        itmx.SubItems.Add("")
                    Else
                        itmx.SubItems.Add("X")
                    End If


                    itmx.SubItems.Add(dbDataSet.Rows(i).Item("EJERCICIO").ToString)
                    itmx.SubItems.Add(Format(dbDataSet.Rows(i).Item("FECHA_DESDE"), "dd/MM/yyyy"))
                    itmx.SubItems.Add(Format(dbDataSet.Rows(i).Item("FECHA_HASTA"), "dd/MM/yyyy"))
                    itmx.SubItems.Add(dbDataSet.Rows(i).Item("OBSERVACIONES").ToString)

                    ' CShort turns the column value into a Short so it can be compared with the
                    ' stored configuration value.
                    If oConfiguracionLocalCUIT.CG_EJERCICIO = CShort(dbDataSet.Rows(i).Item("EJERCICIO")) Then
                        itmx.ImageKey = "arrow_right_blue.ico"
                        itmx.Selected = True
                        itmx.EnsureVisible()
                    End If
                Next
            End Using
        End Using
    End Sub

    Private Sub ModificarToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton1.Click

        If lv.SelectedItems.Count = 0 Then
            Call Melrilia_Logger.Module1.MostrarError("Seleccione un registro.", "MOVIMIENTOS > EJERCICIOS > Activar", "", Nothing)
            Exit Sub
        End If

        ' Integer.Parse is used here, while activation uses Short.Parse on the same cell.
        Dim xEJERCICIO As Integer = Integer.Parse(lv.SelectedItems(0).SubItems(2).Text)
        With frmCG_Movimientos_ejercicios_grabar
            ' Passing the selected key tells the dialog which record to edit.
            .PARAMETRO_EJERCICIO = xEJERCICIO
            .ShowDialog()
            If Not .CANCELADO Then
                ' After the reload, the selection goes to the active year, not necessarily the
                ' edited row.
                Call MostrarListView()

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            .Dispose()
        End With

    End Sub

    Private Sub BorrarToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton1.Click
        If lv.SelectedItems.Count = 0 Then
            Call Melrilia_Logger.Module1.MostrarError("Seleccione un registro.", "MOVIMIENTOS > EJERCICIOS > Activar", "", Nothing)
            Exit Sub
        End If
        ' The key is read before the confirmation box, while the selection is certain to exist.
        Dim xEJERCICIO As Integer = Integer.Parse(lv.SelectedItems(0).SubItems(2).Text)

        If MessageBox.Show("Está seguro que desea borrar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        ' Przy użyciu słowa kluczowego using, obiekt będzie usunięty, co także zamknie połączenie
        Using connection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            connection.Open()

            Dim trans As SqlTransaction
            ' The delete runs inside this transaction and is committed only if DELETE returns
            ' without an exception. If the connection is disposed without a commit, SQL Server
            ' rolls the transaction back.
            trans = connection.BeginTransaction()

            GalteMex.oCG_EJERCICIOS.DELETE(trans, xEJERCICIO)

            trans.Commit()
        End Using

        ' The item is removed locally instead of reloading the list, so the list stays in step
        ' without another query.
        lv.Items.Remove(lv.SelectedItems(0))
        MessageBox.Show("El registro ha sido borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub lv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.DoubleClick
        If lv.SelectedItems.Count = 0 Then Exit Sub
        Call ActivarToolStripButton1_Click(sender, e)
    End Sub

    Private Sub BloquearToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BloquearToolStripButton1.Click
        ' With no selection this handler exits silently, unlike edit and delete, which show an
        ' error.
        If lv.SelectedItems.Count = 0 Then Exit Sub

        If MessageBox.Show("Al bloquear el Período no podrá agregar, borrar o modificar recibos en este período." & vbNewLine & vbNewLine & "Desea bloquearlo?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        ' The block is written to the database first, then the "X" cell is updated to match what
        ' MostrarListView would show.
        GalteMex.oCG_EJERCICIOS.UPDATE_BLOQUEAR(Short.Parse(lv.SelectedItems(0).SubItems(2).Text), True)
        lv.SelectedItems(0).SubItems(1).Text = "X"

        MessageBox.Show("El ejercicio ha sido bloqueado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub DesbloquearToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DesbloquearToolStripButton1.Click
        ' The confirmation comes before the selection check, so with no row selected the user can
        ' confirm and nothing changes.
        If MessageBox.Show("Al desbloquear el ejercicio permitirá agregar, borrar o modificar registros." & vbNewLine & vbNewLine & "Desea desbloquearlo?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        If lv.SelectedItems.Count = 0 Then Exit Sub

        GalteMex.oCG_EJERCICIOS.UPDATE_BLOQUEAR(Short.Parse(lv.SelectedItems(0).SubItems(2).Text), False)
        lv.SelectedItems(0).SubItems(1).Text = ""

        MessageBox.Show("El período ha sido desbloqueado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
End Class
