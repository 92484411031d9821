' Lets the user create or edit one accounting entry: a header with number, date and description,
' plus debit and credit lines kept in the in-memory RENGLONES table. On load, a PARAMETRO_REGISTRO
' of 0 proposes the next free number and a date. Otherwise the load reads the stored header and
' its lines. Line edits go through the frmCG_Movimientos_asientos_grabar_renglon dialog, and each
' change calls TOTALIZA to refresh the debit, credit and difference totals. Saving validates the
' entry, can shift later entry numbers, and writes everything in one transaction. CANCELADO and
' PARAMETRO_REGISTRO tell the caller the outcome.
Imports System.Data.SqlClient
Imports GalteMex.CG_Module1
Imports GalteMex
Imports Melrilia_Logger

Public Class frmCG_Movimientos_asientos_grabar
    ''' <summary>
    ''' Starts as True, so closing the form any way other than a successful save reports a
    ''' cancellation. Only cmdGrabar_Click sets it to False.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' 0 means a new entry. Any other value is the key of the entry to load and update. It must be
    ''' set before the form loads, because Load branches on it. After a successful insert it holds
    ''' the key returned by oCG_ASIENTOS.INSERT.
    ''' </summary>
    Public PARAMETRO_REGISTRO As Integer = 0

    Private ds As New DataSetCG_Movimientos_asientos_grabar
    Private bs As New BindingSource
    ''' <summary>
    ''' Set only when an existing entry is loaded, and passed back unchanged to oCG_ASIENTOS.UPDATE.
    ''' A new entry uses its own date as the origin date instead.
    ''' </summary>
    Private FECHA_ORIGEN As Date
    ''' <summary>
    ''' Highest ORDEN in RENGLONES so far. Each added line takes ORDEN + 1, so ORDEN values stay
    ''' unique even after lines are removed.
    ''' </summary>
    Private ORDEN As Short = 0
    Private SQL_SELECT As String = "1=0"
    ''' <summary>
    ''' Set by cmdGrabar_Click when another entry in the same CUIT and period already has the chosen
    ''' number. It then decides whether later entries are renumbered before saving.
    ''' </summary>
    Public EXISTE As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' The grid shows RENGLONES through a BindingSource sorted on ORDEN. Changing ORDEN values,
        ' as the Up and Down buttons do, therefore reorders the visible lines.
        bs.DataSource = ds.RENGLONES
        bs.Sort = "ORDEN"
        dg.AutoGenerateColumns = False
        dg.DataSource = bs
    End Sub

    Private Sub frmCG_Movimientos_asientos_grabar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' New entry: propose the number and date from the existing entries of the current CUIT and
        ' period.
        If PARAMETRO_REGISTRO = 0 Then
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()

                ' Buscar el número máximo
                Dim numero As Integer

                Dim sql_numero = "SELECT MAX(NUMERO) FROM CG_ASIENTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO"
                Using cmd As New SqlClient.SqlCommand(sql_numero, cn)
                    cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cmd.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                    Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
                    If dr.Read Then
                        ' MAX returns NULL when the period has no entries yet, so numbering starts
                        ' at 1. Otherwise it continues from the maximum; for example, a maximum of
                        ' 41 gives 42, shown as "00000042".
                        If dr.Item(0) IsNot DBNull.Value Then
                            numero = CInt(dr.Item(0)) + 1
                        Else
                            numero = 1
                        End If
                    Else
                        numero = 1
                    End If
                    dr.Close()
                End Using

                txtNumero.Text = Format(numero, "00000000")

                ' Buscar la fecha máxima
                Dim fecha As Date

                Using cmd As New SqlClient.SqlCommand("SELECT MAX(FECHA) FROM CG_ASIENTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO", cn)
                    cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cmd.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                    Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
                    If dr.Read Then
                        If dr.Item(0) IsNot DBNull.Value Then
                            ' Defaults to the latest date already used in the period, falling back
                            ' to today when there are no entries.
                            fecha = dr.Item(0)
                        Else
                            fecha = Date.Today
                        End If
                    Else
                        fecha = Date.Today
                    End If
                End Using

                txtFecha.Text = Format(fecha, "dd/MM/yyyy")
            End Using

        Else
            ' Edit mode: load the stored header and then its lines. The code assumes the key
            ' exists, since Read is called without checking the result.
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Using cmd As New SqlClient.SqlCommand("SELECT * FROM CG_ASIENTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", cn)
                    cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cmd.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                    cmd.Parameters.AddWithValue("@REGISTRO", PARAMETRO_REGISTRO)
                    Dim sdr = cmd.ExecuteReader
                    sdr.Read()
                    txtFecha.Text = Format(sdr.Item("FECHA"), "dd/MM/yyyy")
                    txtNumero.Text = Format(sdr.Item("NUMERO"), "00000000")
                    txtDescripcion.Text = sdr.Item("DESCRIPCION").ToString
                    FECHA_ORIGEN = sdr.Item("FECHA_ORIGEN")
                    sdr.Close()
                End Using

                ' The join brings in each account's description, and the rows arrive ordered by
                ' RENGLON. RENGLON becomes the in-memory ORDEN.
                Using da As New SqlClient.SqlDataAdapter("SELECT CG_ASIENTOS_IMPUTACIONES.*," & _
                                                                   " CG_TABLA_CUENTAS.DESCRIPCION AS DESCRIPCION_CUENTA" & _
                                                            " FROM CG_ASIENTOS_IMPUTACIONES" & _
                                                           " INNER JOIN CG_TABLA_CUENTAS ON CG_TABLA_CUENTAS.REGISTRO_CUIT = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT" & _
                                                                                      " AND CG_TABLA_CUENTAS.EJERCICIO = CG_ASIENTOS_IMPUTACIONES.EJERCICIO" & _
                                                                                      " AND CG_TABLA_CUENTAS.REGISTRO = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUENTA" & _
                                                           " WHERE CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT = @REGISTRO_CUIT" & _
                                                             " AND CG_ASIENTOS_IMPUTACIONES.EJERCICIO = @EJERCICIO" & _
                                                             " AND CG_ASIENTOS_IMPUTACIONES.REGISTRO = @REGISTRO" & _
                                                           " ORDER BY CG_ASIENTOS_IMPUTACIONES.RENGLON", cn)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO", PARAMETRO_REGISTRO)
                    Dim tabla As New DataTable
                    da.Fill(tabla)
                    For r As Integer = 0 To tabla.Rows.Count - 1
                        Dim row As DataSetCG_Movimientos_asientos_grabar.RENGLONESRow = ds.RENGLONES.NewRENGLONESRow
                        row.ORDEN = tabla.Rows(r).Item("RENGLON")
                        ' Stored lines reference the account by key, but the grid and the save
                        ' path work with the account code. oCG_TABLA_CUENTAS converts the key to
                        ' the code here, and back again when saving.
                        row.CODIGO_CUENTA = oCG_TABLA_CUENTAS.SELECT_CODIGO(tabla.Rows(r).Item("REGISTRO_CUENTA"))
                        row.DESCRIPCION_CUENTA = tabla.Rows(r).Item("DESCRIPCION_CUENTA").ToString
                        ' Exactly one amount column is filled per in-memory line. A nonzero debit
                        ' goes to IMPORTE_DEBE, and anything else goes to IMPORTE_HABER, so a line
                        ' with both amounts at zero is treated as a credit of 0.
                        If CDec(tabla.Rows(r).Item("IMPORTE_DEBE")) <> 0 Then
                            row.IMPORTE_DEBE = tabla.Rows(r).Item("IMPORTE_DEBE")
                        Else
                            row.IMPORTE_HABER = tabla.Rows(r).Item("IMPORTE_HABER")
                        End If
                        row.DESCRIPCION = tabla.Rows(r).Item("DESCRIPCION").ToString
                        ds.RENGLONES.AddRENGLONESRow(row)
                        ' Keeps ORDEN at the highest loaded line number, so lines added later sort
                        ' after the existing ones.
                        If ORDEN < row.ORDEN Then ORDEN = row.ORDEN
                    Next
                End Using
            End Using
        End If
        ' Runs in both modes, so the totals boxes are filled even for an empty new entry (0.00
        ' each).
        TOTALIZA()
    End Sub

    Private Sub frmCG_Movimientos_asientos_grabar_KeyDown(ByVal sender As Object, _
                                                      ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Escape behaves like the Cancel button: CANCELADO becomes True and the form hides.
        If e.KeyCode = Keys.Escape Then
            cmdCancelar_Click(sender, e)
        End If
    End Sub

    Private Sub txtNumero_KeyPress(ByVal sender As Object, _
                                   ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtNumero_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero.GotFocus
        txtNumero.SelectAll()
    End Sub

    Private Sub txtFecha_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFecha.GotFocus
        txtFecha.SelectAll()
    End Sub

    Private Sub txtFecha_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDescripcion_KeyPress(ByVal sender As Object, _
                                        ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcion.KeyPress
        ' Description keystrokes are passed through KeyPressed in its Mayusculas mode. Number and
        ' date keystrokes use the Entero mode.
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub DebeToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DebeToolStripButton1.Click
        ' Opens the line dialog preset to debit (index 0). The user can still switch the side, so
        ' the amount column is chosen from the dialog's final SelectedIndex, not from the button
        ' pressed.
        With frmCG_Movimientos_asientos_grabar_renglon
            .txtImputacion.SelectedIndex = 0
            .ShowDialog()
            If Not .CANCELADO Then
                ORDEN += 1
                Dim row As DataSetCG_Movimientos_asientos_grabar.RENGLONESRow = ds.RENGLONES.NewRENGLONESRow
                row.ORDEN = ORDEN
                row.CODIGO_CUENTA = .txtCodigo_cuenta.Text
                row.DESCRIPCION_CUENTA = .txtDescripcion_cuenta.Text
                If .txtImputacion.SelectedIndex = 0 Then
                    row.IMPORTE_DEBE = Decimal.Parse(.txtImporte.Text)
                Else
                    row.IMPORTE_HABER = Decimal.Parse(.txtImporte.Text)
                End If
                row.DESCRIPCION = .txtDescripcion.Text
                ds.RENGLONES.AddRENGLONESRow(row)
                ' Moves the grid selection to the new line by looking up its ORDEN in the sorted
                ' binding source.
                bs.Position = bs.Find("ORDEN", ORDEN)
                TOTALIZA()
            End If
            ' The dialog is disposed after each use, so every opening starts from a fresh instance
            ' with empty fields.
            .Dispose()
        End With
    End Sub

    Private Sub HaberToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HaberToolStripButton1.Click
        With frmCG_Movimientos_asientos_grabar_renglon
            ' Same as the debit button but preset to credit (index 1). The side is again taken
            ' from the dialog's final choice.
            .txtImputacion.SelectedIndex = 1
            .ShowDialog()
            If Not .CANCELADO Then
                ORDEN += 1
                Dim row As DataSetCG_Movimientos_asientos_grabar.RENGLONESRow = ds.RENGLONES.NewRENGLONESRow
                row.ORDEN = ORDEN
                row.CODIGO_CUENTA = .txtCodigo_cuenta.Text
                row.DESCRIPCION_CUENTA = .txtDescripcion_cuenta.Text
                If .txtImputacion.SelectedIndex = 0 Then
                    row.IMPORTE_DEBE = Decimal.Parse(.txtImporte.Text)
                Else
                    row.IMPORTE_HABER = Decimal.Parse(.txtImporte.Text)
                End If
                row.DESCRIPCION = .txtDescripcion.Text
                ds.RENGLONES.AddRENGLONESRow(row)
                TOTALIZA()
            End If
            .Dispose()
        End With
    End Sub

    Private Sub ModificarToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton.Click
        If dg.CurrentRow Is Nothing Then
            MostrarError("Seleccione un renglón.", "MOVIMIENTOS > ASIENTOS > ASIENTO > Modificar", "", Nothing)
            Exit Sub
        End If
        ' The selected line is found by its ORDEN value, read from the grid's dgcOrden cell. This
        ' relies on ORDEN being unique within RENGLONES.
        Dim row_ORDEN As Short = dg.CurrentRow.Cells!dgcOrden.Value
        Dim row As DataSetCG_Movimientos_asientos_grabar.RENGLONESRow = _
            ds.RENGLONES.Select("ORDEN = " & row_ORDEN)(0)
        With frmCG_Movimientos_asientos_grabar_renglon
            .txtCodigo_cuenta.Text = row.CODIGO_CUENTA
            .txtDescripcion_cuenta.Text = row.DESCRIPCION_CUENTA
            ' Fills the dialog from whichever amount column is set. A null debit means the line is
            ' a credit.
            If Not row.IsIMPORTE_DEBENull Then
                .txtImporte.Text = Format(row.IMPORTE_DEBE, "0.00")
                .txtImputacion.SelectedIndex = 0
            Else
                .txtImporte.Text = Format(row.IMPORTE_HABER, "0.00")
                .txtImputacion.SelectedIndex = 1
            End If
            .txtDescripcion.Text = row.DESCRIPCION
            .ShowDialog()
            If Not .CANCELADO Then
                ' On confirmation the line is replaced rather than edited in place. The bound grid
                ' row is removed, and AcceptChanges drops the deleted row from the table so
                ' TOTALIZA never reads it. A new row with the same ORDEN is then added, so the
                ' line keeps its position.
                dg.Rows.Remove(dg.CurrentRow)
                ds.RENGLONES.AcceptChanges()
                row = ds.RENGLONES.NewRENGLONESRow
                row.ORDEN = row_ORDEN
                row.CODIGO_CUENTA = .txtCodigo_cuenta.Text
                row.DESCRIPCION_CUENTA = .txtDescripcion_cuenta.Text
                If .txtImputacion.SelectedIndex = 0 Then
                    row.IMPORTE_DEBE = Decimal.Parse(.txtImporte.Text)
                Else
                    row.IMPORTE_HABER = Decimal.Parse(.txtImporte.Text)
                End If
                row.DESCRIPCION = .txtDescripcion.Text
                ds.RENGLONES.AddRENGLONESRow(row)
                bs.Position = bs.Find("ORDEN", row_ORDEN)
                TOTALIZA()
            End If
            .Dispose()
        End With
    End Sub

    Private Sub QuitarToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuitarToolStripButton.Click
        If dg.CurrentRow Is Nothing Then
            MostrarError("Seleccione un renglón.", "MOVIMIENTOS > ASIENTOS > ASIENTO > Quitar", "", Nothing)
            Exit Sub
        End If
        ' Read before the confirmation prompt, while the grid row is still current.
        Dim row_ORDEN As Integer = dg.CurrentRow.Cells!dgcOrden.Value
        If MessageBox.Show("Está seguro que desea borrar el renglón?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                           MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Removing the bound grid row deletes the underlying RENGLONES row. AcceptChanges then
        ' discards it from the table before the totals are recalculated.
        dg.Rows.Remove(dg.CurrentRow)
        ds.RENGLONES.AcceptChanges()
        TOTALIZA()
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Dim fecha As Date
        ' Date.TryParse uses the current culture, so the "dd/MM/yyyy" text produced elsewhere in
        ' this form must match that culture's date order.
        If Not Date.TryParse(txtFecha.Text, fecha) Then
            MostrarError("Fecha inválida.", "MOVIMIENTOS > ASIENTOS > Grabar", "", Nothing)
            txtFecha.Focus()
            Exit Sub
        End If
        Dim numero As Integer
        If Not Integer.TryParse(txtNumero.Text, numero) Then
            MostrarError("Número inválido.", "MOVIMIENTOS > ASIENTOS > Grabar", "", Nothing)
            txtNumero.Focus()
            Exit Sub
        End If
        ' The balance check parses the formatted total boxes back into decimals. For example,
        ' totals of "1,500.00" and "1,500.00" pass, while a one-cent difference stops the save.
        If Decimal.Parse(txtTotal_debe.Text) <> Decimal.Parse(txtTotal_haber.Text) Then
            MostrarError("No balancea.", "MOVIMIENTOS > ASIENTOS > Grabar", "", Nothing)
            Exit Sub
        End If

        '------------------------------------------------------------------------------------
        'Controla que no esté cargado el número
        '------------------------------------------------------------------------------------
        Dim sql = "SELECT COUNT(*) FROM CG_ASIENTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND NUMERO = @NUMERO AND REGISTRO <> @REGISTRO"
        Using cn As SqlClient.SqlConnection = New SqlClient.SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(sql, cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                cmd.Parameters.AddWithValue("@NUMERO", numero)
                cmd.Parameters.AddWithValue("@REGISTRO", Me.PARAMETRO_REGISTRO)
                EXISTE = cmd.ExecuteScalar > 0
            End Using
        End Using

        If EXISTE Then
            ' If the user accepts, every entry in the period numbered at or above the chosen
            ' number moves up by one before this entry is written. For example, choosing 5 when 5,
            ' 6 and 7 exist turns them into 6, 7 and 8, and this entry takes 5.
            If MostrarPregunta("El número de asiento ya fue utlizado, si continúa se correrán todos los números desde este en adelante antes de grabar.", _
                               "MOVIMIENTOS > ASIENTOS > GRABAR", MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' Lines are copied in ORDEN order and renumbered 1, 2, 3… into RENGLON, so gaps left by
        ' removed lines disappear. For example, ORDEN values 1, 3 and 4 are saved as RENGLON 1, 2
        ' and 3.
        Dim a_sa As DataSetCG_Movimientos_asientos_grabar.RENGLONESRow() = ds.RENGLONES.Select("1=1", "ORDEN")
        Dim RENGLON_MAX As Short = 0
        Dim dsCG_ASIENTOS As New DataSetCG_ASIENTOS
        For Each row As DataSetCG_Movimientos_asientos_grabar.RENGLONESRow In a_sa
            RENGLON_MAX += 1
            Dim rowCG_ASIENTOS_IMPUTACIONES As DataSetCG_ASIENTOS.CG_ASIENTOS_IMPUTACIONESRow = dsCG_ASIENTOS.CG_ASIENTOS_IMPUTACIONES.NewCG_ASIENTOS_IMPUTACIONESRow
            rowCG_ASIENTOS_IMPUTACIONES.RENGLON = RENGLON_MAX
            ' Converts the account code back to its account key for storage.
            rowCG_ASIENTOS_IMPUTACIONES.REGISTRO_CUENTA = oCG_TABLA_CUENTAS.REGISTRO(row.CODIGO_CUENTA)
            ' The stored row always receives both columns: the filled side keeps its amount, and
            ' the other side is set explicitly to 0.
            If Not row.IsIMPORTE_DEBENull Then
                rowCG_ASIENTOS_IMPUTACIONES.IMPORTE_DEBE = row.IMPORTE_DEBE
                rowCG_ASIENTOS_IMPUTACIONES.IMPORTE_HABER = 0D
            End If
            If Not row.IsIMPORTE_HABERNull Then
                rowCG_ASIENTOS_IMPUTACIONES.IMPORTE_DEBE = 0D
                rowCG_ASIENTOS_IMPUTACIONES.IMPORTE_HABER = row.IMPORTE_HABER
            End If
            rowCG_ASIENTOS_IMPUTACIONES.DESCRIPCION = row.DESCRIPCION
            dsCG_ASIENTOS.CG_ASIENTOS_IMPUTACIONES.AddCG_ASIENTOS_IMPUTACIONESRow(rowCG_ASIENTOS_IMPUTACIONES)
        Next

        ' A failed license check ends the save silently. The form stays open and CANCELADO keeps
        ' its value.
        If oControlLicencia.CONTROL_LICENCIA(Date.Today) = False Then Exit Sub
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' The renumbering and the insert or update share one transaction, so they commit
            ' together at ts.Commit. If an exception occurs before that, disposing the connection
            ' rolls the pending transaction back.
            Dim ts As SqlTransaction = cn.BeginTransaction
            If EXISTE Then
                Using cmd As New SqlCommand("UPDATE CG_ASIENTOS" & _
                                             " SET NUMERO = NUMERO + 1" & _
                                           " WHERE REGISTRO_CUIT = @REGISTRO_CUIT" & _
                                             " AND EJERCICIO = @EJERCICIO" & _
                                             " AND NUMERO >= @NUMERO", _
                                            ts.Connection, _
                                            ts)
                    cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cmd.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                    cmd.Parameters.AddWithValue("@NUMERO", numero)
                    cmd.ExecuteNonQuery()
                End Using
            End If

            ' A new entry uses its own date as both the entry date and the origin date, and the
            ' returned key is stored in PARAMETRO_REGISTRO. An existing entry keeps the
            ' FECHA_ORIGEN read at load time.
            If PARAMETRO_REGISTRO = 0 Then
                PARAMETRO_REGISTRO = oCG_ASIENTOS.INSERT(ts, _
                                                         numero, _
                                                         fecha, txtDescripcion.Text(), _
                                                         mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.Manual, _
                                                         fecha, _
                                                         dsCG_ASIENTOS)
            Else
                oCG_ASIENTOS.UPDATE(ts, _
                                    PARAMETRO_REGISTRO, _
                                    numero, _
                                    fecha, txtDescripcion.Text(), _
                                    mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.Manual, _
                                    FECHA_ORIGEN, _
                                    dsCG_ASIENTOS)
            End If
            ts.Commit()
        End Using

        CANCELADO = False
        ' The form is hidden, not closed, so the caller can still read CANCELADO and
        ' PARAMETRO_REGISTRO afterward.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub UpToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpToolStripButton1.Click
        If dg.CurrentRow Is Nothing Then Exit Sub
        Dim a_sa As DataSetCG_Movimientos_asientos_grabar.RENGLONESRow() = ds.RENGLONES.Select("1=1", "ORDEN")
        Dim sa_ORDEN As Short = dg.CurrentRow.Cells!dgcOrden.Value
        For r = 0 To a_sa.Count - 1
            If a_sa(r).ORDEN = sa_ORDEN Then
                If r > 0 Then
                    Dim orden_columna As Short = a_sa(r - 1).ORDEN
                    a_sa(r - 1).ORDEN = a_sa(r).ORDEN
                    a_sa(r).ORDEN = orden_columna
                End If
            End If
        Next
    End Sub

    Private Sub DownToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DownToolStripButton2.Click
        If dg.CurrentRow Is Nothing Then Exit Sub
        Dim a_sa As DataSetCG_Movimientos_asientos_grabar.RENGLONESRow() = ds.RENGLONES.Select("1=1", "ORDEN")
        Dim sa_ORDEN As Short = dg.CurrentRow.Cells!dgcOrden.Value
        ' Mirror of the Up button: swaps ORDEN with the next line in order. The last line stays
        ' where it is.
        For r = 0 To a_sa.Count - 1
            If a_sa(r).ORDEN = sa_ORDEN Then
                If r < a_sa.Count - 1 Then
                    Dim orden_columna As Short = a_sa(r + 1).ORDEN
                    a_sa(r + 1).ORDEN = a_sa(r).ORDEN
                    a_sa(r).ORDEN = orden_columna
                End If
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sums every line's debit and treats any line without a debit as a credit. It then writes both
    ''' totals and their difference (debit minus credit), for example 1,000.00 − 800.00 = 200.00.
    ''' The save step parses these texts back for its balance check.
    ''' </summary>
    Private Sub TOTALIZA()
        Dim debe As Decimal = 0
        Dim haber As Decimal = 0
        For Each row As DataSetCG_Movimientos_asientos_grabar.RENGLONESRow In ds.RENGLONES
            If Not row.IsIMPORTE_DEBENull Then
                debe += row.IMPORTE_DEBE
            Else
                haber += row.IMPORTE_HABER
            End If
        Next
        txtTotal_debe.Text = Format(debe, "###,###,##0.00")
        txtTotal_haber.Text = Format(haber, "###,###,##0.00")
        txtImporte_balanceo.Text = Format(debe - haber, "###,###,##0.00")
    End Sub

    Private Sub dtpFecha_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFecha.CloseUp
        ' Copies the picked date into the text box in the same "dd/MM/yyyy" form used elsewhere.
        ' It then sends TAB so focus moves on from the date field.
        txtFecha.Text = Format(dtpFecha.Value, "dd/MM/yyyy")
        txtFecha.Focus()
        System.Windows.Forms.SendKeys.Send("{TAB}")
    End Sub

    Private Sub dg_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.GotFocus
        ' The border appears only while the grid has focus. dg_LostFocus removes it.
        dg.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        ' Keyboard shortcuts for the grid: Insert adds a debit line, Delete removes the selected
        ' line, and Enter edits it. Insert is marked handled before the dialog opens so the grid
        ' does not also process the key.
        If e.KeyCode = Keys.Insert Then
            e.Handled = True
            DebeToolStripButton1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            QuitarToolStripButton_Click(sender, e)
        ElseIf e.KeyCode = Keys.Enter Then
            ModificarToolStripButton_Click(sender, e)
        End If
    End Sub

    Private Sub dg_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.LostFocus
        dg.BorderStyle = BorderStyle.None
    End Sub

    Private Sub dtpFecha_ValueChanged(sender As Object, e As EventArgs) Handles dtpFecha.ValueChanged

    End Sub
End Class
