' Copies pay slip concept lines of the open payroll period into one of four per-employee concept
' tables: include flags, amounts, percentages or validity rows. For the concept types the user
' picks, it replaces what those tables already hold. Each routine follows the same order:
' permission check, input checks, a dialog to pick concept types, a Yes/No confirmation, one
' transaction that deletes and re-inserts per type, then a grid reload. All statements take their
' company, year, month and run keys from REGISTRO_CUIT and from txtPeriodo, which GetAnioPeriodo,
' GetMesPeriodo and GetLiquidacionPeriodo split. In every routine
' SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS is only read.
Imports System.Data.SqlClient
Imports GalteMex
Imports TellaNo

Partial Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR from the pay slip lines and sets INCLUIR to
    ''' the constant 1 on each copied row.
    ''' </summary>
    Private Sub ImportarDesdeReciboIncluir()
        ' When AGREGAR returns False, the routine exits without showing any message of its own.
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub
        If PeriodoOk(Me.txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.txtPeriodo.Focus()
            Exit Sub
        End If
        ' TryParse with Nothing only tests that the text parses, and the next check parses it
        ' again. The code only gates the import, because the statements below filter by period and
        ' type, not by this code.
        If Integer.TryParse(txtCodigo.Text, Nothing) = False Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        If oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        ' Runs after PeriodoOk, so a well-formed period is still rejected while its description
        ' box is empty.
        If txtDescripcion_periodo.Text = "" Then
            MessageBox.Show("No indicó el período.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPeriodo.Focus()
            Exit Sub
        End If

        ' Holds the chosen type numbers. If nothing is checked, the list stays empty: the loop
        ' never runs, the commit writes nothing and no table changes.
        Dim tipos As New List(Of Integer)
        ' The dialog is reached through its default form instance. After the Dispose below, the
        ' next access gets a new instance, so checks from an earlier import are not carried over.
        With frmSJ_Periodos_liquidacion_legajos_conceptos_tipos_concepto
            .ShowDialog()
            ' The cancel decision is copied to a local so that it survives the Dispose, which runs
            ' on both the cancel path and the accept path.
            Dim Cancela_importacion As Boolean
            If Not .cancelado Then
                Cancela_importacion = False
                For Each Item As ListViewItem In .ListView1.CheckedItems
                    ' A row's position becomes its type number. The first row (index 0) gives type
                    ' 1 and the third row (index 2) gives type 3, so the dialog's rows must stay
                    ' in type order.
                    tipos.Add(Item.Index + 1)
                Next
            Else
                Cancela_importacion = True
            End If
            .Dispose()
            If Cancela_importacion = True Then Exit Sub
        End With

        ' Button2 (No) is the default, so pressing Enter cancels the replacement.
        If MessageBox.Show("Este proceso reemplaza todos los registros cargados con anterioridad." & ControlChars.CrLf & ControlChars.CrLf & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' All deletes and inserts share one connection and one transaction. If any statement
        ' throws, leaving the Using disposes the uncommitted transaction, and SQL Server rolls
        ' back every type already processed.
        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            Dim T As SqlTransaction
            T = oConn.BeginTransaction
            ' Each chosen type is replaced on its own: its rows for the period are deleted, then
            ' copied again from the pay slips. Rows of types left unchecked stay as they are.
            For Each tipo As Integer In tipos
                '--- borra todos los registros existentes

                Using oCmdDelete As New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND EXISTS (SELECT * FROM SJ_TABLA_CONCEPTOS WHERE CODIGO =  SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.CODIGO AND TIPO = " & tipo & ")", T.Connection, T)
                    ' The target table has no type column. The delete therefore finds each row's
                    ' type through the matching CODIGO in SJ_TABLA_CONCEPTOS, while the insert
                    ' reads TIPO directly from the pay slip rows.
                    oCmdDelete.ExecuteNonQuery()
                End Using

                '--- inserta registros
                Dim Sql As String = "INSERT INTO SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, INCLUIR, COMENTARIOS, F_ALTA, USUARIO) " & _
                            "SELECT REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, 1, 'Importado desde recibo', '" & Format(Date.Today, "yyyyMMdd") & "', @USUARIO " & _
                            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                            "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND TIPO = " & tipo
                ' Copies every pay slip concept of this type for the same company, year, month and
                ' run. F_ALTA gets today as a yyyyMMdd literal, a form SQL Server reads the same
                ' under any language setting.
                Using oCmdInsertSelect As New SqlCommand(Sql, T.Connection, T)
                    ' A Nothing USUARIO is stored as an empty string, so the parameter always has
                    ' a value.
                    oCmdInsertSelect.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                    oCmdInsertSelect.ExecuteNonQuery()
                End Using
            Next
            ' Commits only after the last type, so that a failure in any type leaves all of them
            ' as they were.
            T.Commit()
        End Using

        '-- vuelve a cargar la planilla
        Me.FillDataGrids()
    End Sub

    ''' <summary>
    ''' Fills SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO and copies each pay slip line's MONTO
    ''' unchanged. Before the type dialog, this routine checks only the period, not txtCodigo.
    ''' </summary>
    Private Sub ImportarDesdeReciboMonto()
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub
        If PeriodoOk(Me.txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.txtPeriodo.Focus()
            Exit Sub
        End If
        ' As in the include import, an empty period description stops the routine before any
        ' dialog opens.
        If txtDescripcion_periodo.Text = "" Then
            MessageBox.Show("No indicó el período.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPeriodo.Focus()
            Exit Sub
        End If

        Dim tipos As New List(Of Integer)
        ' Same selection rule as the include import: the checked row index plus one gives the type
        ' number.
        With frmSJ_Periodos_liquidacion_legajos_conceptos_tipos_concepto
            .ShowDialog()
            Dim Cancela_importacion As Boolean
            If Not .cancelado Then
                Cancela_importacion = False
                For Each Item As ListViewItem In .ListView1.CheckedItems
                    tipos.Add(Item.Index + 1)
                Next
            Else
                Cancela_importacion = True
            End If
            ' Disposed before the cancel exit, so the dialog is released on both paths.
            .Dispose()
            If Cancela_importacion = True Then Exit Sub
        End With

        ' Defaults to No, because confirming deletes the amounts already loaded for the chosen
        ' types.
        If MessageBox.Show("Este proceso reemplaza todos los registros cargados con anterioridad." & ControlChars.CrLf & ControlChars.CrLf & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' One transaction covers every chosen type, and it is rolled back if any statement throws
        ' before the commit.
        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            Dim T As SqlTransaction
            T = oConn.BeginTransaction
            For Each tipo As Integer In tipos
                '--- borra todos los registros existentes

                Using oCmdDelete As New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND EXISTS (SELECT * FROM SJ_TABLA_CONCEPTOS WHERE CODIGO =  SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.CODIGO AND TIPO = " & tipo & ")", T.Connection, T)
                    ' The delete filters by type through SJ_TABLA_CONCEPTOS, because amount rows
                    ' carry only CODIGO.
                    oCmdDelete.ExecuteNonQuery()
                End Using

                '--- inserta registros
                Dim Sql As String = "INSERT INTO SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, MONTO, COMENTARIOS, F_ALTA, USUARIO) " & _
                            "SELECT REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, MONTO, 'Importado desde recibo', '" & Format(Date.Today, "yyyyMMdd") & "', @USUARIO " & _
                            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                            "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND TIPO = " & tipo
                ' MONTO is taken as stored on the pay slip line; nothing is recalculated here.
                Using oCmdInsertSelect As New SqlCommand(Sql, T.Connection, T)
                    oCmdInsertSelect.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                    oCmdInsertSelect.ExecuteNonQuery()
                End Using
            Next
            ' No commit happens when an earlier statement fails, so the amount table keeps its
            ' previous rows.
            T.Commit()
        End Using

        '-- vuelve a cargar la planilla
        Me.FillDataGrids()
    End Sub

    ''' <summary>
    ''' Fills SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE with each pay slip line's PORCENTAJE. It
    ''' runs the same permission, period, code and type checks as the include import.
    ''' </summary>
    Private Sub ImportarDesdeReciboPorcentaje()
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub
        If PeriodoOk(Me.txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.txtPeriodo.Focus()
            Exit Sub
        End If
        If Integer.TryParse(txtCodigo.Text, Nothing) = False Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        ' The code must exist in SJ_TABLA_CONCEPTOS, but the copy below does not filter by it.
        If oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        If txtDescripcion_periodo.Text = "" Then
            MessageBox.Show("No indicó el período.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPeriodo.Focus()
            Exit Sub
        End If

        Dim tipos As New List(Of Integer)
        With frmSJ_Periodos_liquidacion_legajos_conceptos_tipos_concepto
            .ShowDialog()
            Dim Cancela_importacion As Boolean
            If Not .cancelado Then
                Cancela_importacion = False
                For Each Item As ListViewItem In .ListView1.CheckedItems
                    ' Type number equals row index plus one, so the dialog's row order decides
                    ' which types are replaced.
                    tipos.Add(Item.Index + 1)
                Next
            Else
                Cancela_importacion = True
            End If
            .Dispose()
            If Cancela_importacion = True Then Exit Sub
        End With

        ' Defaults to No, because confirming deletes the percentages already loaded for the chosen
        ' types.
        If MessageBox.Show("Este proceso reemplaza todos los registros cargados con anterioridad." & ControlChars.CrLf & ControlChars.CrLf & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            Dim T As SqlTransaction
            T = oConn.BeginTransaction
            ' For each type, the delete runs before the insert, so re-running the import does not
            ' duplicate rows.
            For Each tipo As Integer In tipos
                '--- borra todos los registros existentes

                Using oCmdDelete As New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND EXISTS (SELECT * FROM SJ_TABLA_CONCEPTOS WHERE CODIGO =  SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.CODIGO AND TIPO = " & tipo & ")", T.Connection, T)
                    ' Only percentage rows whose concept has this TIPO in SJ_TABLA_CONCEPTOS are
                    ' removed.
                    oCmdDelete.ExecuteNonQuery()
                End Using

                '--- inserta registros
                Dim Sql As String = "INSERT INTO SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, PORCENTAJE, COMENTARIOS, F_ALTA, USUARIO) " & _
                            "SELECT REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, PORCENTAJE, 'Importado desde recibo', '" & Format(Date.Today, "yyyyMMdd") & "', @USUARIO " & _
                            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                            "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND TIPO = " & tipo
                ' The percentage value comes straight from the pay slip line, together with its
                ' description and the fixed comment.
                Using oCmdInsertSelect As New SqlCommand(Sql, T.Connection, T)
                    oCmdInsertSelect.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                    oCmdInsertSelect.ExecuteNonQuery()
                End Using
            Next
            ' All types are committed together, and FillDataGrids runs only after the commit.
            T.Commit()
        End Using

        '-- vuelve a cargar la planilla
        Me.FillDataGrids()
    End Sub

    ''' <summary>
    ''' Imports validity flags: every copied pay slip concept of the chosen types gets a row,
    ''' which makes it valid.
    ''' </summary>
    Private Sub ImportarDesdeReciboValido()
        ' The same AGREGAR permission as the other three imports gates this one.
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub
        If PeriodoOk(Me.txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.txtPeriodo.Focus()
            Exit Sub
        End If
        If Integer.TryParse(txtCodigo.Text, Nothing) = False Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        ' A missing code stops the import here, before the type dialog is shown.
        If oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        If txtDescripcion_periodo.Text = "" Then
            MessageBox.Show("No indicó el período.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPeriodo.Focus()
            Exit Sub
        End If

        Dim tipos As New List(Of Integer)
        With frmSJ_Periodos_liquidacion_legajos_conceptos_tipos_concepto
            .ShowDialog()
            Dim Cancela_importacion As Boolean
            If Not .cancelado Then
                Cancela_importacion = False
                For Each Item As ListViewItem In .ListView1.CheckedItems
                    ' The first checked row, at index 0, yields type 1.
                    tipos.Add(Item.Index + 1)
                Next
            Else
                Cancela_importacion = True
            End If
            .Dispose()
            If Cancela_importacion = True Then Exit Sub
        End With

        ' Defaults to No, because confirming deletes the validity rows already loaded for the
        ' chosen types.
        If MessageBox.Show("Este proceso reemplaza todos los registros cargados con anterioridad." & ControlChars.CrLf & ControlChars.CrLf & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            Dim T As SqlTransaction
            T = oConn.BeginTransaction
            ' Each chosen type is cleared and then refilled inside the shared transaction.
            For Each tipo As Integer In tipos
                '--- borra todos los registros existentes

                Using oCmdDelete As New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND EXISTS (SELECT * FROM SJ_TABLA_CONCEPTOS WHERE CODIGO =  SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.CODIGO AND TIPO = " & tipo & ")", T.Connection, T)
                    ' Validity rows are matched to their type through CODIGO in
                    ' SJ_TABLA_CONCEPTOS.
                    oCmdDelete.ExecuteNonQuery()
                End Using

                '--- inserta registros
                Dim Sql As String = "INSERT INTO SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, COMENTARIOS, F_ALTA, USUARIO) " & _
                            "SELECT REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, 'Importado desde recibo', '" & Format(Date.Today, "yyyyMMdd") & "', @USUARIO " & _
                            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                            "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND TIPO = " & tipo
                ' Unlike the other imports, this insert copies no value column, only the keys,
                ' description, comment, date and user.
                Using oCmdInsertSelect As New SqlCommand(Sql, T.Connection, T)
                    oCmdInsertSelect.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                    oCmdInsertSelect.ExecuteNonQuery()
                End Using
            Next
            ' Nothing is committed unless the delete and insert of every chosen type succeed.
            T.Commit()
        End Using

        '-- vuelve a cargar la planilla
        Me.FillDataGrids()
    End Sub
End Class
