' Collects optional filters for searching accounting entries (date range, number range and a
' description fragment) and turns them into a SQL WHERE condition on CG_ASIENTOS. Aceptar
' validates every filled field first and stops at the first bad one, focusing it. It then appends
' one " AND ..." clause per filled field, strips the leading connector, and stores the result in
' SQL_WHERE. CANCELADO and SQL_WHERE are public so they stay readable after the form hides itself.
Imports GalteMex.mLI_CONS

Public Class frmCG_Buscar_asientos1
    ''' <summary>
    ''' Starts True, so the form counts as cancelled unless Aceptar finishes validation; only
    ''' cmdAceptar_Click sets it False.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Holds the condition without the WHERE keyword; it is rebuilt on every successful Aceptar.
    ''' </summary>
    Public SQL_WHERE As String = ""

    Private Sub txtDescripcion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNumero_desde_GotFocus(sender As Object, e As EventArgs) Handles txtNumero_desde.GotFocus
        txtNumero_desde.SelectAll()
    End Sub

    Private Sub txtNumero_desde_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Dim _desde As Date
        Dim _hasta As Date
        Dim _num As Integer

        ' _num is only a TryParse target, so number text is checked as an integer here and later
        ' concatenated into the SQL unchanged.
        If txtNumero_desde.Text <> "" AndAlso Not Integer.TryParse(txtNumero_desde.Text, _num) Then
            MessageBox.Show("Número incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_desde.Focus()
            Exit Sub
        End If

        If txtNumero_hasta.Text <> "" AndAlso Not Integer.TryParse(txtNumero_hasta.Text, _num) Then
            MessageBox.Show("Número incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_hasta.Focus()
            Exit Sub
        End If

        ' "  /  /" is the text of an empty date mask, so it counts as no filter and is not parsed.
        If txtFecha_desde.Text <> "  /  /" AndAlso Not Date.TryParse(txtFecha_desde.Text, _desde) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_desde.Focus()
            Exit Sub
        End If

        If txtFecha_hasta.Text <> "  /  /" AndAlso Not Date.TryParse(txtFecha_hasta.Text, _hasta) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_hasta.Focus()
            Exit Sub
        End If

        SQL_WHERE = ""

        If IsDate(txtFecha_desde.Text) Then
            ' Dates are written as eight digits, year first, inside quotes; both bounds are
            ' inclusive.
            SQL_WHERE = SQL_WHERE & " AND CG_ASIENTOS.FECHA >= '" & Date.Parse(txtFecha_desde.Text).ToString("yyyyMMdd") & "'"
        End If
        If IsDate(txtFecha_hasta.Text) Then
            SQL_WHERE = SQL_WHERE & " AND CG_ASIENTOS.FECHA <= '" & Date.Parse(txtFecha_hasta.Text).ToString("yyyyMMdd") & "'"
        End If
        If txtNumero_desde.Text <> "" Then
            SQL_WHERE = SQL_WHERE & " AND CG_ASIENTOS.NUMERO >= " & txtNumero_desde.Text
        End If
        If txtNumero_hasta.Text <> "" Then
            SQL_WHERE = SQL_WHERE & " AND CG_ASIENTOS.NUMERO <= " & txtNumero_hasta.Text
        End If
        If txtDescripcion.Text <> "" Then
            ' Doubling each apostrophe keeps a quote in the description from ending the SQL
            ' literal.
            SQL_WHERE = SQL_WHERE & " AND CG_ASIENTOS.DESCRIPCION LIKE '%" & txtDescripcion.Text.Replace("'", "''") & "%'"
        End If

        ' Substring(5) drops the first " AND " (five characters), so " AND CG_ASIENTOS.NUMERO >=
        ' 10" becomes "CG_ASIENTOS.NUMERO >= 10".
        If SQL_WHERE <> "" Then
            SQL_WHERE = SQL_WHERE.Substring(5)
        Else
            ' With no filters at all, CONST_WHERE_NULO is stored instead of an empty string.
            SQL_WHERE = CONST_WHERE_NULO
        End If

        CANCELADO = False
        ' Hide keeps the instance alive, so both public fields can still be read.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub txtFecha_contable_desde_GotFocus1(sender As Object, e As EventArgs) Handles txtFecha_desde.GotFocus
        txtFecha_desde.SelectAll()
    End Sub

    Private Sub txtFecha_contable_desde_KeyPress1(sender As Object, e As KeyPressEventArgs) Handles txtFecha_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_contable_hasta_GotFocus1(sender As Object, e As EventArgs) Handles txtFecha_hasta.GotFocus
        txtFecha_hasta.SelectAll()
    End Sub

    Private Sub txtFecha_contable_hasta_KeyPress1(sender As Object, e As KeyPressEventArgs) Handles txtFecha_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub frmBuscar_compras_factura1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            ' F12 runs the same validation and build path as clicking Aceptar.
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub txtNumero_hasta_GotFocus(sender As Object, e As EventArgs) Handles txtNumero_hasta.GotFocus
        txtNumero_hasta.SelectAll()
    End Sub

    Private Sub txtNumero_hasta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
End Class
