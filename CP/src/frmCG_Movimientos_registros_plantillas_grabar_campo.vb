Imports Melrilia_Logger.Module1

''' <summary>
''' Edits the amount of one template field of a template record. The caller sets PARAMETRO_DATATABLE_CAMPOS and
''' PARAMETRO_NOMBRE, and reads CANCELADO, txtNombre and txtImporte after ShowDialog.
''' </summary>
Public Class frmCG_Movimientos_registros_plantillas_grabar_campo
    Public CANCELADO As Boolean = True
    Public PARAMETRO_DATATABLE_CAMPOS As DataSetCG_Movimientos_registros_plantillas.CAMPOSDataTable
    Public PARAMETRO_NOMBRE As String = ""

    Private Sub frmCG_Movimientos_registros_plantillas_grabar_campo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' FindByNOMBRE looks up the row by its primary key. A name that is not in the table
        ' returns Nothing and the next line throws, so the caller must pass a name that exists.
        Dim row As DataSetCG_Movimientos_registros_plantillas.CAMPOSRow = PARAMETRO_DATATABLE_CAMPOS.FindByNOMBRE(PARAMETRO_NOMBRE)
        txtNombre.Text = row.NOMBRE
        ' The value is read through the indexer and ToString, so a DBNull amount shows as an empty
        ' box instead of throwing.
        txtImporte.Text = row("IMPORTE_CARGADO").ToString
        txtImporte.Focus()
    End Sub

    Private Sub txtImporte_GotFocus(sender As Object, e As EventArgs) Handles txtImporte.GotFocus
        txtImporte.SelectAll()
    End Sub

    Private Sub txtImporte_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImporte.KeyPress
        ' Typing is limited to decimal input, but pasted text is not, which is why Aceptar parses
        ' the box again.
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Dim importe As Decimal
        ' The text is parsed with the current culture. An empty or malformed box is rejected and
        ' the dialog stays open.
        If Not Decimal.TryParse(txtImporte.Text, importe) Then
            MostrarError("Importe inválido.", "MOVIMIENTOS > REGISTROS DE PLANTILLA > CAMPO > Aceptar", "", Nothing)
            txtImporte.Focus()
            Exit Sub
        End If
        ' The box is rewritten with exactly two decimals, since the caller reads the text, not a
        ' number. For example 12.5 becomes 12.50 and 3.456 becomes 3.46.
        txtImporte.Text = Format(importe, "0.00")
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
