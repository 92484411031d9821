' Lets the user assign a digital payroll book (LSD) code to each payroll concept for the current
' REGISTRO_CUIT, editing the codes in a grid. On load, every concept is read into a typed dataset
' along with its current code, and the grid is bound to that table through a binding source. Edits
' and blanked codes stay in memory until Grabar rewrites all mappings in one transaction. Saving
' also clears the dataset's change tracking, which the closing prompt relies on to detect unsaved
' edits.
Imports GalteMex
Imports Melrilia_Logger

Public Class frmListados_movimientos_lsd_codigos
    Dim ds As New DataSetListados_movimientos_lsd
    Dim bsTABLA As New BindingSource

    Private Sub frmListados_movimientos_lsd_codigos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The correlated subquery returns NULL for CODIGO_LSD when the concept has no mapping for
        ' this REGISTRO_CUIT. The LEFT JOIN keeps concepts whose type has no description row.
        Dim SQL As String = "SELECT " & _
        "SJ_TABLA_CONCEPTOS.CODIGO, " & _
        "SJ_TABLA_CONCEPTOS.DESCRIPCION, " & _
        "SJ_TIPOS_CONCEPTO.DESCRIPCION AS DESCRIPCION_TIPO, " & _
        "(SELECT CODIGO_LSD FROM SJ_TABLA_CONCEPTOS_LSD WHERE SJ_TABLA_CONCEPTOS_LSD.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_CONCEPTOS_LSD.CODIGO = SJ_TABLA_CONCEPTOS.CODIGO) AS CODIGO_LSD, " & _
        "SJ_TABLA_CONCEPTOS.TIPO * 10000 AS TIPO_10000 " & _
        "FROM SJ_TABLA_CONCEPTOS LEFT JOIN SJ_TIPOS_CONCEPTO ON SJ_TIPOS_CONCEPTO.TIPO = SJ_TABLA_CONCEPTOS.TIPO"

        Using _dataadapter As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
            _dataadapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            _dataadapter.Fill(ds.TABLA_CONCEPTOS)
        End Using

        ' carga datos en la grilla
        Me.bsTABLA.DataSource = Me.ds.TABLA_CONCEPTOS
        ' Sorting on TIPO*10000 groups the rows by concept type, so type 1 (10000) sorts before
        ' type 2 (20000).
        Me.bsTABLA.Sort = "TIPO_10000"
        dg.AutoGenerateColumns = False
        Me.dg.DataSource = bsTABLA
    End Sub

    Private Sub SalirToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton4.Click
        Me.Close()
    End Sub

    Private Sub dg_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dg.CellValidating
        If Me.dg.Columns(e.ColumnIndex) Is Me.dgcCodigo_lsd Then
            ' Validar que el código no esté asignado a otro concepto.
            If e.FormattedValue.ToString() <> "" Then
                ' This is the concept code of the row being edited, used to tell its own existing
                ' assignment apart from another concept's.
                Dim WCodigo_registro As Integer = CInt(Me.dg.CurrentRow.Cells(Me.dgcCodigo.Name).Value)
                Dim WCodigo_lsd As String = e.FormattedValue.ToString.Trim

                ' Con esto averiguo si el código esta asignado a algún registro de la tabla.
                If oSJ_TABLA_CONCEPTOS_LSD.SELECT_CODIGO(WCodigo_lsd) <> Integer.MinValue AndAlso WCodigo_registro <> oSJ_TABLA_CONCEPTOS_LSD.SELECT_CODIGO(WCodigo_lsd) Then
                    If MostrarPregunta("El código ya fue asignado.Ignorar y continuar?", "LISTADOS > MOVIMIENTOS > Libro de sueldos digital", MessageBoxDefaultButton.Button2) = DialogResult.No Then
                        ' Cancelling keeps focus in the cell until the user changes or clears the
                        ' value.
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            Else
                e.Cancel = False
            End If
        End If
    End Sub

    Private Sub GrabarToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrabarToolStripButton2.Click
        Using oCONEXCION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oCONEXCION.Open()
            Dim oTRAN As SqlClient.SqlTransaction = oCONEXCION.BeginTransaction
            ' All stored mappings are removed first, so the loop below rebuilds the table purely
            ' from the grid's current values.
            oSJ_TABLA_CONCEPTOS_LSD.DELETE_ALL(oTRAN)

            For i = 0 To ds.TABLA_CONCEPTOS.Count - 1
                ' Rows with an empty code get no record, so a code blanked by Borrar disappears
                ' once the save runs.
                If ds.TABLA_CONCEPTOS(i).CODIGO_LSD <> "" Then
                    If oSJ_TABLA_CONCEPTOS_LSD.EXISTE(oTRAN, ds.TABLA_CONCEPTOS(i).CODIGO) = False Then
                        oSJ_TABLA_CONCEPTOS_LSD.INSERT(oTRAN, ds.TABLA_CONCEPTOS(i).CODIGO, ds.TABLA_CONCEPTOS(i).CODIGO_LSD)
                    Else
                        oSJ_TABLA_CONCEPTOS_LSD.UPDATE(oTRAN, ds.TABLA_CONCEPTOS(i).CODIGO, ds.TABLA_CONCEPTOS(i).CODIGO_LSD)
                    End If
                End If
            Next i

            oTRAN.Commit()
        End Using

        ' Clearing pending changes after the commit keeps FormClosing from warning about edits
        ' that are already saved.
        ds.TABLA_CONCEPTOS.AcceptChanges()

        MostrarInformacion("Los registros han sido grabados.",
                       "LISTADOS > MOVIMIENTOS > LIBRO DE SUELDOS DIGITAL > Borrar")
    End Sub

    Private Sub BorrarToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton2.Click
        If Me.dg.SelectedRows.Count = 0 Then
            If Me.Dg.CurrentRow Is Nothing Then
                MostrarError("Seleccione un renglón.", "LISTADOS > MOVIMIENTOS > LIBRO DE SUELDOS DIGITAL > Borrar", "", Nothing)
                Exit Sub
            Else
                ' With nothing selected, the current row is selected so the loop below clears it
                ' too.
                Me.dg.CurrentRow.Selected = True
            End If
        End If
        Dim vcodigo As Integer = CInt(Me.Dg.CurrentRow.Cells(dgcCodigo.Name).Value)


        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Dim tr As SqlClient.SqlTransaction
            tr = cn.BeginTransaction

            For i = 0 To Me.Dg.SelectedRows.Count - 1
                ' Only the bound grid value is cleared here; the database keeps the mapping until
                ' Grabar runs.
                Me.Dg.SelectedRows(i).Cells(dgcCodigo_lsd.Index).Value = ""
            Next i

            tr.Commit()

        End Using

        MostrarInformacion("El o los registros han sido marcados para eliminar.",
                       "LISTADOS > MOVIMIENTOS > LIBRO DE SUELDOS DIGITAL > Borrar")

    End Sub

    Private Sub ModificarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton1.Click
        If Me.dg.CurrentRow Is Nothing Then
            MostrarError("Seleccione un renglón.", "LISTADOS > MOVIMIENTOS > LIBRO DE SUELDOS DIGITAL > Borrar", "", Nothing)
            Exit Sub
        Else
            ' Marks the current row's LSD code cell and makes it the current cell, so the user can
            ' type the new code straight away.
            Me.dg.CurrentRow.Cells(Me.dgcCodigo_lsd.Name).Selected = True
        End If
        Me.dg.CurrentCell = Me.dg.CurrentRow.Cells(Me.dgcCodigo_lsd.Index)
    End Sub

    Private Sub frmListados_movimientos_lsd_codigos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape follows the same path as the Salir button, so the unsaved-changes prompt in
            ' FormClosing still applies.
            SalirToolStripButton4_Click(sender, e)
        End If
    End Sub

    Private Sub frmListados_movimientos_lsd_codigos_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' GetChanges returns Nothing when there are no edits, which is why it is tested before
        ' reading the row count.
        If ds.TABLA_CONCEPTOS.GetChanges IsNot Nothing AndAlso Me.ds.TABLA_CONCEPTOS.GetChanges.Rows.Count > 0 Then
            If MostrarPregunta("Existen cambios no grabados." & vbNewLine & vbNewLine &
                               "Salir sin grabar ?", "LISTADOS > MOVIMIENTOS > LIBRO DE SUELDOS DIGITAL > Códigos",
                               MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                ' Answering No cancels the close and keeps the unsaved edits in the grid.
                e.Cancel = True
            End If
        End If
    End Sub
End Class
