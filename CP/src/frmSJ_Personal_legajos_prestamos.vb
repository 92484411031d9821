' Lists and edits the loans recorded for one employee file number held in LEGAJO, shown in grid dg
' through the BindingSource bs. FillDataGrid reloads the grid from
' SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO joined to SJ_TABLA_LEGAJOS, and it runs on load and after each
' successful write. The new and edit buttons open frmSJ_Personal_legajos_prestamos_nuevo as a
' modal dialog, read its text boxes back unless it was cancelled, and pass the values to
' GalteMex.oSJ_TABLA_LEGAJOS_PRESTAMOS_MACRO. Delete, activate and deactivate work straight from
' the current grid row. The new, edit and activate handlers then find the affected loan number in
' the rebuilt grid and select it again.
Imports System.Data.SqlClient
Imports GalteMex

Public Class frmSJ_Personal_legajos_prestamos

    ''' <summary>
    ''' Set this before the form loads. Load calls FillDataGrid, which filters on it, and every
    ''' insert, update and delete is keyed by it. If it is never set, it keeps its default of 0.
    ''' </summary>
    Public LEGAJO As Long

    ''' <summary>
    ''' The same BindingSource is reused on every reload. Only its DataSource is swapped, so the
    ''' grid stays bound to one object.
    ''' </summary>
    Private bs As New BindingSource

    Private Sub frmPersonalLegajosPrestamos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillDataGrid()
    End Sub


    Private Sub NuevoToolStripButton_Click(sender As Object, e As EventArgs) Handles NuevoToolStripButton.Click
        Dim frm As frmSJ_Personal_legajos_prestamos_nuevo
        Dim FECHA_BAJA As Date
        Dim LEGAJO_SUSTITUTO As Long

        ' This is the VB default instance of the dialog. Because it is closed and disposed at the
        ' end of the handler, the next access creates a fresh form with empty fields.
        frm = frmSJ_Personal_legajos_prestamos_nuevo
        frm.legajo = LEGAJO
        frm.ShowDialog()

        ' cancelado is read from the dialog after ShowDialog returns. When it is true, nothing is
        ' written and the form is just disposed.
        If Not frm.cancelado Then
            If frm.txtLegajo_pagador.Text <> "" Then
                LEGAJO_SUSTITUTO = Long.Parse(frm.txtLegajo_pagador.Text)
            Else
                ' Long.MinValue is passed when the payer box is empty. For example, a blank
                ' txtLegajo_pagador sends Long.MinValue instead of a file number.
                LEGAJO_SUSTITUTO = Long.MinValue
            End If


            ' Despite its name, FECHA_BAJA holds the entry date typed in txtFecha_alta. Text that
            ' IsDate rejects, such as the empty mask shown on edit, becomes Date.MinValue.
            If IsDate(frm.txtFecha_alta.Text) Then
                FECHA_BAJA = Date.Parse(frm.txtFecha_alta.Text)
            Else
                FECHA_BAJA = Date.MinValue
            End If

            Try
                Using oConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    oConexion.Open()
                    Using oTransaccion As SqlTransaction = oConexion.BeginTransaction
                        GalteMex.oSJ_TABLA_LEGAJOS_PRESTAMOS_MACRO.INSERT(LEGAJO, frm.txtNumero_prestamo.Text, FECHA_BAJA, LEGAJO_SUSTITUTO, True, frm.txtComentarios.Text)
                        Using oComando As New SqlCommand("SELECT * FROM PLANILLAS_PRESTAMOS_MACRO WHERE PRESTAMO = @PRESTAMO", oConexion)
                            oComando.Parameters.AddWithValue("@PRESTAMO", frm.txtNumero_prestamo.Text)
                            oComando.Transaction = oTransaccion
                        End Using
                        oTransaccion.Commit()
                    End Using
                End Using

                ' The reload replaces the grid's data. The loop below therefore searches the new
                ' rows by loan number to restore the selection. It does not stop at the first hit,
                ' so the last matching row ends up selected.
                FillDataGrid()

                For Each row As DataGridViewRow In dg.Rows
                    If row.Cells("dgcNumero_prestamo").Value.ToString = frm.txtNumero_prestamo.Text Then
                        dg.CurrentCell = row.Cells("dgcNumero_prestamo")
                    End If
                Next

                MessageBox.Show("El registro ha sido actgualizado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If


        frm.Close()
        frm.Dispose()
        frm = Nothing

    End Sub

    Private Sub ModificarToolStripButton_Click(sender As Object, e As EventArgs) Handles ModificarToolStripButton.Click
        Dim frm As frmSJ_Personal_legajos_prestamos_nuevo
        Dim FECHA_BAJA As Date
        Dim LEGAJO_SUSTITUTO As Long

        If IsNothing(dg.CurrentRow) Then
            Exit Sub
        End If

        frm = frmSJ_Personal_legajos_prestamos_nuevo
        frm.legajo = LEGAJO
        ' The dialog is pre-filled from the current row so the user edits the existing values.
        frm.txtNumero_prestamo.Text = dg.CurrentRow.Cells("dgcNumero_prestamo").Value.ToString
        If IsDate(dg.CurrentRow.Cells("dgcFecha_alta").Value) Then
            frm.txtFecha_alta.Text = Format(CDate(dg.CurrentRow.Cells("dgcFecha_alta").Value), "dd/MM/yyyy")
        Else
            ' "__/__/____" is an empty date mask. IsDate rejects it after the dialog closes, so an
            ' untouched date is written as Date.MinValue.
            frm.txtFecha_alta.Text = "__/__/____"
        End If

        If Not IsDBNull(dg.CurrentRow.Cells("dgcLegajo_pagador").Value) Then
            frm.txtLegajo_pagador.Text = dg.CurrentRow.Cells("dgcLegajo_pagador").Value.ToString
            ' A payer file number is present, so its name is looked up for display. A DBNull payer
            ' clears both boxes instead.
            frm.txtNombre_pagador.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(dg.CurrentRow.Cells("dgcLegajo_pagador").Value)
        Else
            frm.txtLegajo_pagador.Text = ""
            frm.txtNombre_pagador.Text = ""
        End If

        ' The loan number is locked because it identifies the record. The UPDATE below also takes
        ' the number from the grid row, not from the dialog.
        frm.txtNumero_prestamo.Enabled = False
        frm.txtComentarios.Text = dg.CurrentRow.Cells("dgcComentarios").Value.ToString
        frm.ShowDialog()

        If Not frm.cancelado Then
            If frm.txtLegajo_pagador.Text <> "" Then
                LEGAJO_SUSTITUTO = CLng(frm.txtLegajo_pagador.Text)
            Else
                LEGAJO_SUSTITUTO = Long.MinValue
            End If


            If IsDate(frm.txtFecha_alta.Text) Then
                FECHA_BAJA = CDate(frm.txtFecha_alta.Text)
            Else
                FECHA_BAJA = Date.MinValue
            End If
            Try
                ' Activo is copied unchanged from the current row. This call must read
                ' dg.CurrentRow before FillDataGrid rebinds the grid and moves the current row.
                GalteMex.oSJ_TABLA_LEGAJOS_PRESTAMOS_MACRO.UPDATE(LEGAJO, dg.CurrentRow.Cells("dgcNumero_prestamo").Value.ToString, FECHA_BAJA, LEGAJO_SUSTITUTO, CBool(dg.CurrentRow.Cells("dgcActivo").Value), frm.txtComentarios.Text)
                FillDataGrid()
                For Each row As DataGridViewRow In dg.Rows
                    If row.Cells("dgcNumero_prestamo").Value.ToString = frm.txtNumero_prestamo.Text Then
                        dg.CurrentCell = row.Cells("dgcNumero_prestamo")
                    End If
                Next
                MessageBox.Show("El registro ha sido actualizado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        frm.Close()
        frm.Dispose()
        frm = Nothing
    End Sub


    Private Sub BorrarToolStripButton_Click(sender As Object, e As EventArgs) Handles BorrarToolStripButton.Click
        If IsNothing(dg.CurrentRow) Then Exit Sub

        Using oConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConexion.Open()
            ' A loan that already has movements in PLANILLAS_PRESTAMOS_MACRO cannot be deleted.
            ' Exit Sub inside the Using blocks still disposes the command and the connection.
            Using oComando As New SqlCommand("SELECT COUNT(*) FROM PLANILLAS_PRESTAMOS_MACRO WHERE NUMERO_PRESTAMO = @NUMERO_PRESTAMO", oConexion)
                oComando.Parameters.AddWithValue("@NUMERO_PRESTAMO", dg.CurrentRow.Cells("dgcNumero_prestamo").Value.ToString)
                If CLng(oComando.ExecuteScalar) > 0 Then
                    MessageBox.Show("No se puede eliminar el registro, se encontraron movimientos de prestamos con este número de operación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End Using
        End Using

        ' Button2 makes No the default answer, so pressing Enter cancels the delete.
        If MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        GalteMex.oSJ_TABLA_LEGAJOS_PRESTAMOS_MACRO.DELETE(LEGAJO, dg.CurrentRow.Cells("dgcNumero_prestamo").Value.ToString)
        FillDataGrid()
        MessageBox.Show("El registro ha sido borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub

    Private Sub ActivarToolStripButton1_Click(sender As Object, e As EventArgs) Handles ActivarToolStripButton1.Click
        Dim NUMERO_PRESTAMO As String
        Dim FECHA_BAJA As Date
        Dim LEGAJO_SUSTITUTO As Long
        Dim ACTIVO As Boolean

        If IsNothing(dg.CurrentRow) Then Exit Sub

        ' A DBNull date turns into an empty string through ToString. IsDate rejects that, so the
        ' date becomes Date.MinValue.
        If IsDate(dg.CurrentRow.Cells("dgcFecha_alta").Value.ToString) Then
            FECHA_BAJA = CDate(dg.CurrentRow.Cells("dgcFecha_alta").Value)
        Else
            FECHA_BAJA = Date.MinValue
        End If
        If Not IsDBNull(dg.CurrentRow.Cells("dgcLegajo_pagador").Value) Then
            ' The cell value is converted to Long by implicit conversion.
            LEGAJO_SUSTITUTO = dg.CurrentRow.Cells("dgcLegajo_pagador").Value
        Else
            LEGAJO_SUSTITUTO = Long.MinValue
        End If
        ' The button toggles the current state. For example, a row with Activo True is written as
        ' False, and one with False is written as True.
        If CBool(dg.CurrentRow.Cells("dgcActivo").Value) Then
            ACTIVO = False
        Else
            ACTIVO = True
        End If

        ' A confirmation is asked only when switching a loan off. The message warns that
        ' deductions for it will stop. Switching a loan on goes ahead with no prompt.
        If Not ACTIVO Then
            If MessageBox.Show("Esta acción hará que ya no se hagan descuentos del prestamo seleccionado." & vbCrLf & vbCrLf & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        Try
            ' The loan number is saved before FillDataGrid, because after the reload CurrentRow no
            ' longer points at this loan.
            NUMERO_PRESTAMO = dg.CurrentRow.Cells("dgcNumero_prestamo").Value.ToString
            GalteMex.oSJ_TABLA_LEGAJOS_PRESTAMOS_MACRO.UPDATE(LEGAJO, dg.CurrentRow.Cells("dgcNumero_prestamo").Value.ToString, FECHA_BAJA, LEGAJO_SUSTITUTO, ACTIVO, _
                                                             dg.CurrentRow.Cells("dgcComentarios").Value.ToString)
            FillDataGrid()
            For Each row As DataGridViewRow In dg.Rows
                If row.Cells("dgcNumero_prestamo").Value.ToString = NUMERO_PRESTAMO Then
                    dg.CurrentCell = row.Cells("dgcNumero_prestamo")
                End If
            Next
            MessageBox.Show("El registro ha sido actualizado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub FillDataGrid()
        Using oConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConexion.Open()
            ' The LEFT JOIN keeps loans that have no payer, with NOMBRE_PAGADOR left null. LEGAJO
            ' is a Long, so it is joined into the text as digits.
            Using oAdaptador As New SqlDataAdapter("SELECT " & _
                                                   "SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO.NUMERO_PRESTAMO, " & _
                                                   "SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO.ACTIVO, " & _
                                                   "SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO.FECHA_ALTA, " & _
                                                   "SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO.LEGAJO_PAGADOR, " & _
                                                   "SJ_TABLA_LEGAJOS.NOMBRE AS NOMBRE_PAGADOR, " & _
                                                   "SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO.COMENTARIOS " & _
                                                   "FROM SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO " & _
                                                   "LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO.LEGAJO_PAGADOR " & _
                                                   "WHERE SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO.LEGAJO = " & LEGAJO & " " & _
                                                   "ORDER BY FECHA_ALTA DESC", oConexion)
                Dim dt As New DataTable
                oAdaptador.Fill(dt)
                bs.DataSource = dt
                ' Setting Sort on the BindingSource orders the rows by NUMERO_PRESTAMO. That
                ' replaces the FECHA_ALTA DESC order from the query.
                bs.Sort = "NUMERO_PRESTAMO"
                dg.DataSource = bs
            End Using
        End Using
    End Sub

    Private Sub DesactivarToolStripButton1_Click(sender As Object, e As EventArgs) Handles DesactivarToolStripButton1.Click
        Dim NUMERO_PRESTAMO As String
        Dim FECHA_BAJA As Date
        Dim LEGAJO_SUSTITUTO As Long

        If IsNothing(dg.CurrentRow) Then Exit Sub

        If IsDate(dg.CurrentRow.Cells("dgcFecha_alta").Value.ToString) Then
            FECHA_BAJA = CDate(dg.CurrentRow.Cells("dgcFecha_alta").Value)
        Else
            FECHA_BAJA = Date.MinValue
        End If
        If Not IsDBNull(dg.CurrentRow.Cells("dgcLegajo_pagador").Value) Then
            LEGAJO_SUSTITUTO = dg.CurrentRow.Cells("dgcLegajo_pagador").Value
        Else
            LEGAJO_SUSTITUTO = Long.MinValue
        End If
        NUMERO_PRESTAMO = dg.CurrentRow.Cells("dgcNumero_prestamo").Value.ToString

        ' Unlike the toggle, this always writes Activo False, with no prompt and no Try block. The
        ' other fields are written back as they stand in the row. After the reload, the loan is
        ' not selected again.
        GalteMex.oSJ_TABLA_LEGAJOS_PRESTAMOS_MACRO.UPDATE(LEGAJO, dg.CurrentRow.Cells("dgcNumero_prestamo").Value.ToString, FECHA_BAJA, LEGAJO_SUSTITUTO, False, _
                                                         dg.CurrentRow.Cells("dgcComentarios").Value.ToString)
        FillDataGrid()
        MessageBox.Show("El registro ha sido actualizado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)


    End Sub

End Class
