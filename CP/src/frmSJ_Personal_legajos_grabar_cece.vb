' Edits the CECE settings for one employee file number. The caller sets LEGAJO and shows the form.
' After the form hides, the caller reads CANCELADO to learn whether a save happened. On load, an
' existing row for the current REGISTRO_CUIT and LEGAJO fills the category, workday hours and four
' contribution check boxes. Saving validates both text boxes, then inserts or updates the row
' inside one transaction and hides the form.
Imports System.Data.SqlClient
Imports GalteMex
Imports Melrilia_Logger

Public Class frmSJ_Personal_legajos_grabar_cece
    Public LEGAJO As Integer
    ''' <summary>
    ''' Starts True, so any exit other than a completed save reports cancellation to the caller.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Private Sub frmSJ_Personal_legajos_grabar_cece_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If oSJ_TABLA_LEGAJOS_CECE.EXISTE(LEGAJO) Then
            Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                oConn.Open()
                ' The row is keyed by both the shared REGISTRO_CUIT and LEGAJO, so the same legajo
                ' under another registro is not read.
                Using oCmd As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_CECE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", oConn)
                    oCmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    oCmd.Parameters.AddWithValue("@LEGAJO", LEGAJO)
                    Dim oRD As SqlDataReader = oCmd.ExecuteReader
                    oRD.Read()
                    txtCategoria.Text = oRD.Item("CATEGORIA").ToString
                    txtHoras_jornada.Text = oRD.Item("HORAS_JORNADA").ToString
                    chkAp1.Checked = CBool(oRD.Item("APORTE1"))
                    chkAp2.Checked = CBool(oRD.Item("APORTE2"))
                    chkAp3.Checked = CBool(oRD.Item("APORTE3"))
                    chkAp4.Checked = CBool(oRD.Item("APORTE4"))
                    oRD.Close()
                End Using
            End Using
        End If
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Me.CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        Dim id_categoria As Integer
        ' Integer.TryParse rejects empty or non-numeric text, such as "12a", before any database
        ' work, and focus returns to the bad field.
        If Not Integer.TryParse(txtCategoria.Text, id_categoria) Then
            MostrarError("Código de categoría inválido.", "ARCHIVOS > PERSONAL > LEGAJOS > CECE", "", Nothing)
            txtCategoria.Focus()
            Exit Sub
        End If

        Dim jornada As Decimal
        If Not Decimal.TryParse(txtHoras_jornada.Text, jornada) Then
            MostrarError("Horas de jornada inválidas.", "ARCHIVOS > PERSONAL > LEGAJOS > CECE", "", Nothing)
            txtHoras_jornada.Focus()
            Exit Sub
        End If

        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            Dim oTran As SqlTransaction = oConn.BeginTransaction
            ' Existence decides INSERT versus UPDATE. Both calls take oTran, so the write becomes
            ' visible only at Commit.
            If Not oSJ_TABLA_LEGAJOS_CECE.EXISTE(LEGAJO) Then
                oSJ_TABLA_LEGAJOS_CECE.INSERT(oTran, LEGAJO, jornada, id_categoria, chkAp1.Checked, chkAp2.Checked, chkAp3.Checked, chkAp4.Checked)
            Else
                oSJ_TABLA_LEGAJOS_CECE.UPDATE(oTran, LEGAJO, jornada, id_categoria, chkAp1.Checked, chkAp2.Checked, chkAp3.Checked, chkAp4.Checked)
            End If
            oTran.Commit()
        End Using
        MostrarInformacion("El registro ha sido grabado.", "ARCHIVOS > PERSONAL > LEGAJOS > CECE")
        ' Reached only after the commit, so the caller sees False only when the row was written.
        Me.CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub txtId_categoria_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCategoria.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtJornada_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtHoras_jornada.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
End Class
