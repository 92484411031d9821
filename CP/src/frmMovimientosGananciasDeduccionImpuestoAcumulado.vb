Imports System.Data.SqlClient
Imports GalteMex

Public Class frmMovimientosGananciasDeduccionImpuestoAcumulado

    Public PARAMETRO_ANIO As Short
    ''' <summary>
    ''' LEGAJO and PARAMETRO_ANIO must be set before Load, which uses them to prefill the boxes.
    ''' </summary>
    Public LEGAJO As Long
    ' Stays True unless Grabar passes every check, so closing with Cancelar or ESC reports a cancel.
    Public CANCELADO As Boolean = True

    Private Sub frmMovimientosGananciasDeduccionImpuestoAcumulado_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With an existing record the amount is shown with two decimals, so 1500 appears as
        ' "1500.00" in the current culture; with no record the boxes keep their designer values.
        If oSJ_TABLA_LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO.EXISTE(LEGAJO, PARAMETRO_ANIO) Then
            txtImporte.Text = Format(oSJ_TABLA_LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO.IMPORTE(LEGAJO, PARAMETRO_ANIO.ToString), "0.00")
            txtComentarios.Text = oSJ_TABLA_LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO.COMENTARIOS(LEGAJO, PARAMETRO_ANIO.ToString)
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        If Not IsNumeric(txtImporte.Text) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtImporte.Focus()
            Exit Sub
        End If

        ' The form saves the legajo's amount for the year itself.
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' UPDATE and INSERT both receive this transaction; if either throws, Commit is skipped
            ' and the exception leaves the handler before CANCELADO changes.
            Dim tr As SqlTransaction = cn.BeginTransaction
            ' EXISTE is asked again at save time, so the choice between UPDATE and INSERT follows
            ' the database now, not what Load saw.
            If oSJ_TABLA_LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO.EXISTE(LEGAJO, PARAMETRO_ANIO) Then
                oSJ_TABLA_LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO.UPDATE(tr, LEGAJO, PARAMETRO_ANIO, Decimal.Parse(txtImporte.Text), txtComentarios.Text)
            Else
                oSJ_TABLA_LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO.INSERT(tr, LEGAJO, PARAMETRO_ANIO, Decimal.Parse(txtImporte.Text), txtComentarios.Text)
            End If
            tr.Commit()
        End Using
        ' The confirmation appears only after the commit has succeeded.
        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    ' KeyPreview is on, so F12 accepts from any control.
    Private Sub frmMovimientosGananciasDeduccionImpuestoAcumulado_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
