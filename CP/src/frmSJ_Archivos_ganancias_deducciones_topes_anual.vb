' Shows the annual caps table in dg: the constructor loads it once into dtDatos, exposed through
' bsDatos sorted by year, newest first. The New and Modify buttons check a permission, open the
' detail dialog and, unless it was cancelled, reload the same table in place and move to the year
' typed in the dialog. Delete checks permission, asks for confirmation, deletes the selected year
' inside a transaction and then drops that row from dg. Escape closes the form the same way as the
' exit button.
Imports System.Data.SqlClient
Imports TellaNo.oSeguridad
Imports GalteMex
Public Class frmSJ_Archivos_ganancias_deducciones_topes_anual

    ''' <summary>
    ''' Refreshes clear and refill this same instance rather than replacing it, so bsDatos and dg
    ''' stay bound without being rewired.
    ''' </summary>
    Dim dtDatos As System.Data.DataTable
    Dim bsDatos As BindingSource

    Public Sub New()

        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using da As New SqlDataAdapter("SELECT * FROM SJ_GANANCIAS_TOPES_ANUALES", cnn)
                dtDatos = New System.Data.DataTable
                da.Fill(dtDatos)

                bsDatos = New BindingSource
                bsDatos.DataSource = dtDatos
                ' Find later searches this sorted view, so its result is a position in descending
                ' year order.
                bsDatos.Sort = "EJERCICIO DESC"

                dg.DataSource = bsDatos
            End Using
        End Using
    End Sub

    Private Sub NuevoToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton1.Click
        If AGREGAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "GANANCIAS - TOPES ANUALES") = False Then Exit Sub

        With My.Forms.frmSJ_Archivos_ganancias_deducciones_topes_anual_datos
            .ShowDialog()
            If .cancelado Then
            Else
                Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    Using da As New SqlDataAdapter("SELECT * FROM SJ_GANANCIAS_TOPES_ANUALES", cnn)
                        ' Without clearing, Fill would append a second copy of every row, since
                        ' the table has no key to match them on. The adapter opens and closes cnn
                        ' itself because it is not opened here.
                        dtDatos.Rows.Clear()
                        da.Fill(dtDatos)
                    End Using
                End Using
                ' Find returns the index of the row whose EJERCICIO equals the dialog's year text,
                ' or -1 if no row matches.
                bsDatos.Position = bsDatos.Find("EJERCICIO", .txtEjercicio.Text)

            End If
            ' Disposing makes My.Forms build a fresh dialog next time, so no year or flag carries
            ' over between uses.
            .Dispose()
        End With
    End Sub

    Private Sub ModificarToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton2.Click
        If MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "GANANCIAS - TOPES ANUALES") = False Then Exit Sub

        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("No ha seleccionado el registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        With My.Forms.frmSJ_Archivos_ganancias_deducciones_topes_anual_datos
            ' The year tells the dialog which record to edit; New never sets it, so its fresh
            ' instance starts with the default value.
            .parametro_ejercicio = dg.CurrentRow.Cells("dgcEjercicio").Value.ToString
            .ShowDialog()
            If .cancelado Then
            Else
                Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    Using da As New SqlDataAdapter("SELECT * FROM SJ_GANANCIAS_TOPES_ANUALES", cnn)
                        dtDatos.Rows.Clear()
                        da.Fill(dtDatos)
                    End Using
                End Using
                bsDatos.Position = bsDatos.Find("EJERCICIO", .txtEjercicio.Text)

            End If
            .Dispose()
        End With
    End Sub

    Private Sub BorrarToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton3.Click
        If BORRAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "GANANCIAS - TOPES ANUALES") = False Then Exit Sub

        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("No ha seleccionado el registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Button2 is the default, so pressing Enter answers No.
        If MessageBox.Show("Está seguro que desea borrar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()
            Dim trn As SqlTransaction
            ' If DELETE throws, Commit is skipped and disposing the connection rolls the
            ' transaction back.
            trn = cnn.BeginTransaction()

            oSJ_GANANCIAS_TOPES_ANUALES.DELETE(trn, dg.CurrentRow.Cells("dgcEjercicio").Value.ToString)

            trn.Commit()

        End Using

        ' Updates the screen directly instead of reloading the table from the database.
        dg.Rows.Remove(dg.CurrentRow)

        MessageBox.Show("El registro ha sido borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub SalirToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton4.Click
        Me.Close()
    End Sub

    Private Sub frmSJ_Archivos_ganancias_deducciones_topes_anual_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            SalirToolStripButton4_Click(sender, e)
        End If
    End Sub

End Class
