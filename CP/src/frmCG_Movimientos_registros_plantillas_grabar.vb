' A Windows Forms dialog for entering an accounting entry from a template: a template name, a
' date, a description and one amount per template field. The constructor binds the grid to an
' empty CAMPOS table. Load then fills it with the template's fields. For a new entry each field
' starts at its initial amount; for an edit, the amounts stored for the entry are used. Callers
' set the public parameters before showing the form, and read CANCELADO and the dataset after it
' hides. The shown code writes nothing back to the database.
Imports System.Data.SqlClient
Imports Melrilia_Logger.Module1
Imports GalteMex
Imports GalteMex.Module1
Imports CP.Module1
Imports GalteMex.CG_Module1

Public Class frmCG_Movimientos_registros_plantillas_grabar

    ''' <summary>
    ''' Starts True, so leaving the dialog by any route except a successful Grabar reads as a cancel
    ''' to the caller.
    ''' </summary>
    Public CANCELADO As Boolean = True

    ''' <summary>
    ''' For a new entry the caller must set this before Load. When editing, Load overwrites it with
    ''' the template stored with the entry.
    ''' </summary>
    Public PARAMETRO_REGISTRO_TABLA_PLANTILLA As Integer
    ''' <summary>
    ''' Zero means a new entry. Any other value is the entry number in CG_REGISTROS_PLANTILLA to
    ''' edit, within the current REGISTRO_CUIT and fiscal year.
    ''' </summary>
    Public PARAMETRO_MOVIMIENTO_PLANTILLAS_REGISTRO As Integer = 0
    ''' <summary>
    ''' Public so the caller can read the field rows and their amounts after the dialog hides.
    ''' </summary>
    Public DATASET_MOVIMIENTOS_REGISTROS_PLANILLAS As DataSetCG_Movimientos_registros_plantillas = _
        New DataSetCG_Movimientos_registros_plantillas
    Private bsREGISTROS As BindingSource = New BindingSource

    Private orden As Integer = 0

    Public Sub New()
        InitializeComponent()
        ' The WHERE 1 = 0 filter returns no rows, so CAMPOS stays empty until Load fills it.
        Using oAdapter As New SqlDataAdapter(oCG_TABLA_PLANTILLAS.SQL & " WHERE 1 = 0", CADENA_CONEXION_SQLSERVER)
            oAdapter.Fill(DATASET_MOVIMIENTOS_REGISTROS_PLANILLAS.CAMPOS)
        End Using
        bsREGISTROS.DataSource = DATASET_MOVIMIENTOS_REGISTROS_PLANILLAS.CAMPOS
        ' Sorting on ORDEN shows fields in template order, whatever order the rows were loaded in.
        bsREGISTROS.Sort = "ORDEN"
        ' Only the designer columns are shown, including dgcNombre and dgcImporte_cargado, which
        ' other handlers look up by name.
        dg.AutoGenerateColumns = False
        dg.DataSource = bsREGISTROS
    End Sub

    Private Sub frmCG_Archivos_plantillas_grabar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through the Cancelar handler so CANCELADO is set the same way as with the
        ' button.
        If e.KeyCode = Keys.Escape Then
            cmdCancelar_Click(sender, e)
        End If
    End Sub

    Private Sub frmCG_Archivos_plantillas_grabar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtNombre_plantilla.Text = oCG_TABLA_PLANTILLAS.SELECT_NOMBRE(PARAMETRO_REGISTRO_TABLA_PLANTILLA)
        Using oAdapter As New SqlDataAdapter(oCG_TABLA_PLANTILLAS_CAMPOS.SQL & _
                                            " WHERE REGISTRO_CUIT = @REGISTRO_CUIT" & _
                                            " AND REGISTRO = @REGISTRO", _
                                             CADENA_CONEXION_SQLSERVER)
            oAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            oAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO", PARAMETRO_REGISTRO_TABLA_PLANTILLA)
            oAdapter.Fill(DATASET_MOVIMIENTOS_REGISTROS_PLANILLAS.CAMPOS)
        End Using
        ' Edit path: the entry's own template, date and description replace what was just loaded.
        If PARAMETRO_MOVIMIENTO_PLANTILLAS_REGISTRO <> 0 Then    'Editando un registro

            Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                oConn.Open()
                Dim oCmd As New SqlCommand("SELECT * " & vbCrLf & _
                                            "FROM CG_REGISTROS_PLANTILLA " & vbCrLf & _
                                            "WHERE " & vbCrLf & _
                                            "REGISTRO_CUIT = @REGISTRO_CUIT AND " & vbCrLf & _
                                            "EJERCICIO = @EJERCICIO AND " & vbCrLf & _
                                            "REGISTRO = @REGISTRO", oConn)
                oCmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                oCmd.Parameters.AddWithValue("@EJERCICIO", CInt(CG_EJERCICIO))
                oCmd.Parameters.AddWithValue("@REGISTRO", PARAMETRO_MOVIMIENTO_PLANTILLAS_REGISTRO)
                Dim oReader As SqlDataReader = oCmd.ExecuteReader
                oReader.Read()
                ' Later field queries use this template, so the grid matches the template stored
                ' with the entry rather than the one the caller passed.
                PARAMETRO_REGISTRO_TABLA_PLANTILLA = oReader("REGISTRO_PLANTILLA")
                txtNombre_plantilla.Text = oCG_TABLA_PLANTILLAS.SELECT_NOMBRE(PARAMETRO_REGISTRO_TABLA_PLANTILLA)
                ' Same dd/MM/yyyy format the date picker writes into this box.
                txtFecha.Text = Format(oReader("FECHA"), "dd/MM/yyyy")
                txtDescripcion.Text = oReader("DESCRIPCION").ToString
                oReader.Close()
            End Using

            ' The fields are reloaded from the template stored with the entry.
            DATASET_MOVIMIENTOS_REGISTROS_PLANILLAS.CAMPOS.Clear()
            Using oAdapter As New SqlDataAdapter(oCG_TABLA_PLANTILLAS_CAMPOS.SQL & _
                                                " WHERE REGISTRO_CUIT = @REGISTRO_CUIT" & _
                                                " AND REGISTRO = @REGISTRO", _
                                                 CADENA_CONEXION_SQLSERVER)
                oAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                oAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO", PARAMETRO_REGISTRO_TABLA_PLANTILLA)
                oAdapter.Fill(DATASET_MOVIMIENTOS_REGISTROS_PLANILLAS.CAMPOS)
            End Using

            ' Every field is zeroed first. Template fields with no stored amount for this entry
            ' then show 0.00 instead of an empty cell.
            For i = 0 To DATASET_MOVIMIENTOS_REGISTROS_PLANILLAS.CAMPOS.Count - 1
                DATASET_MOVIMIENTOS_REGISTROS_PLANILLAS.CAMPOS.Rows(i)("IMPORTE_CARGADO") = Format$(0, "###,###,##0.00")
            Next

            ' Stored amounts for this entry, matched to the template's fields by NOMBRE below.
            Dim sSQL As String = "SELECT * " & vbCrLf & _
                                "FROM CG_REGISTROS_PLANTILLA_CAMPOS " & vbCrLf & _
                                "WHERE " & vbCrLf & _
                                "REGISTRO_CUIT = @REGISTRO_CUIT AND " & vbCrLf & _
                                "EJERCICIO = @EJERCICIO AND " & vbCrLf & _
                                "REGISTRO = @REGISTRO " & vbCrLf & _
                                "ORDER BY ORDEN"
            Using oAdapter As New SqlDataAdapter(sSQL, CADENA_CONEXION_SQLSERVER)
                oAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                oAdapter.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                oAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO", PARAMETRO_MOVIMIENTO_PLANTILLAS_REGISTRO)
                Dim oDt As DataTable = New DataTable
                oAdapter.Fill(oDt)
                For i = 0 To oDt.Rows.Count - 1
                    Dim oRowREG As DataRow = oDt.Rows(i)
                    ' FindByNOMBRE looks up by the table's key. A stored field whose name is not
                    ' in the template returns Nothing and is skipped.
                    Dim oRowDS As DataSetCG_Movimientos_registros_plantillas.CAMPOSRow = _
                        DATASET_MOVIMIENTOS_REGISTROS_PLANILLAS.CAMPOS.FindByNOMBRE(oRowREG("NOMBRE").ToString)
                    If Not oRowDS Is Nothing Then
                        ' Uses "0.00" without group separators, unlike the zeroed and initial
                        ' values. A stored 1234.5 shows as 1234.50.
                        oRowDS.IMPORTE_CARGADO = Format(oRowREG("IMPORTE_CARGADO"), "0.00")
                    End If
                Next
            End Using

        Else

            ' New entry path: amounts start from the template's defaults.
            Dim sSQL As String = oCG_TABLA_PLANTILLAS_CAMPOS.SQL & " " & vbCrLf & _
                            "WHERE " & vbCrLf & _
                            "REGISTRO_CUIT = @REGISTRO_CUIT AND " & vbCrLf & _
                            "REGISTRO = @REGISTRO"
            Using oAdapter As New SqlDataAdapter(sSQL, CADENA_CONEXION_SQLSERVER)
                oAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                oAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO", PARAMETRO_REGISTRO_TABLA_PLANTILLA)
                oAdapter.Fill(DATASET_MOVIMIENTOS_REGISTROS_PLANILLAS)
            End Using

            ' Each field starts at its template's initial amount. For example, 1500 becomes
            ' 1,500.00 where the culture groups with commas and uses a dot for decimals.
            For i = 0 To DATASET_MOVIMIENTOS_REGISTROS_PLANILLAS.CAMPOS.Rows.Count - 1
                DATASET_MOVIMIENTOS_REGISTROS_PLANILLAS.CAMPOS.Rows(i)("IMPORTE_CARGADO") = _
                    Format$(DATASET_MOVIMIENTOS_REGISTROS_PLANILLAS.CAMPOS.Rows(i)("IMPORTE_INICIAL"), "###,###,##0.00")
            Next

        End If


        ' A template with no fields leaves the grid without a current row, so there is no cell to
        ' focus.
        If dg.CurrentRow Is Nothing Then
            Exit Sub
        End If
        ' Places the cursor on the amount column so the user can type amounts straight away.
        dg.CurrentCell = dg.CurrentRow.Cells("dgcImporte_cargado")
    End Sub

    Private Sub ModificarToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton.Click
        If dg.CurrentRow Is Nothing Then
            MostrarError("Seleccione un registro.", "ARCHIVOS > PLANTILLAS > CAMPOS > Modificar.", "", Nothing)
            Exit Sub
        End If

        ' The row is found through the name shown in the grid. This relies on NOMBRE identifying
        ' one field.
        Dim oRow As DataSetCG_Movimientos_registros_plantillas.CAMPOSRow = _
            DATASET_MOVIMIENTOS_REGISTROS_PLANILLAS.CAMPOS.FindByNOMBRE(dg.CurrentRow.Cells("dgcNombre").Value.ToString)

        ' My.Forms returns the default instance. After the Dispose below, the next access builds a
        ' fresh one.
        Dim oForm As frmCG_Movimientos_registros_plantillas_grabar_campo = _
            My.Forms.frmCG_Movimientos_registros_plantillas_grabar_campo
        oForm.PARAMETRO_DATATABLE_CAMPOS = DATASET_MOVIMIENTOS_REGISTROS_PLANILLAS.CAMPOS
        oForm.PARAMETRO_NOMBRE = oRow.NOMBRE
        oForm.ShowDialog()
        ' Values are copied back only when the field dialog was accepted. Its name may also
        ' change, which changes the row's lookup key.
        If oForm.CANCELADO = False Then
            oRow.NOMBRE = oForm.txtNombre.Text
            oRow.IMPORTE_CARGADO = oForm.txtImporte.Text
        End If
        oForm.Dispose()
        oForm = Nothing
    End Sub

    Private Sub txtDescripcion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Dim iFecha As DateTime
        ' TryParse follows the current culture. The dd/MM/yyyy text written by the picker is read
        ' correctly only where the culture reads the day first.
        If Not DateTime.TryParse(txtFecha.Text, iFecha) Then
            MostrarError("Fecha inválida.", "MOVIMIENTOS > ASIENTOS > Grabar", "", Nothing)
            txtFecha.Focus()
            Exit Sub
        End If

        ' Only a completely empty description is rejected; spaces alone pass.
        If txtDescripcion.Text = "" Then
            MostrarError("Falta la descripcion.", "ARCHIVOS > PLANTILLAS > Grabar", "", Nothing)
            txtDescripcion.Focus()
            Exit Sub
        End If

        ' Hiding rather than closing ends ShowDialog while keeping the form and its dataset
        ' available to the caller.
        CANCELADO = False
        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
    Private Sub dtpFecha_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFecha.CloseUp
        txtFecha.Text = Format$(dtpFecha.Value, "dd/MM/yyyy")
        txtFecha.Focus()
        ' The Tab keystroke moves focus on from the date field once the picker closes.
        SendKeys.Send("{TAB}")
    End Sub

    Private Sub txtFecha_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFecha.GotFocus
        txtFecha.SelectAll()
    End Sub

    Private Sub txtFecha_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        ' Enter on the grid opens the same field dialog as the Modificar button.
        If e.KeyCode = Keys.Enter Then
            ModificarToolStripButton_Click(sender, e)
        End If
    End Sub

    Private Sub dg_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dg.RowValidating
        ' RowValidating runs when leaving a row, and e.ColumnIndex is the cell that had focus. The
        ' amount is normalized only when the cursor was in the amount column.
        If Me.dg.Columns(e.ColumnIndex).Name = "dgcImporte_cargado" Then
            ' Only the first dot is replaced by the culture's decimal separator. With a comma
            ' culture, "12.5" becomes "12,5", parses to 12.5 and is written back as "12,50". Where
            ' the separator is a dot, the text is unchanged.
            Dim sAuxiliar As String = Replace(Me.dg.Rows(e.RowIndex).Cells("dgcImporte_cargado").Value.ToString, ".", Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator, 1)
            Dim dAuxiliar As Decimal
            ' Text that does not parse is left in the cell as typed.
            If Decimal.TryParse(sAuxiliar, dAuxiliar) Then
                sAuxiliar = Format(dAuxiliar, "0.00")
                Me.dg.Rows(e.RowIndex).Cells("dgcImporte_cargado").Value = sAuxiliar
            End If
        End If
    End Sub
End Class
