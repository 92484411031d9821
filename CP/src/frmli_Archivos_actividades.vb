' Lists the activity records of the current REGISTRO_CUIT in a grid and lets the user add, modify
' or delete them. At load, the rows are read once into a DataTable bound through a BindingSource.
' Each add or edit opens the same dialog and writes inside a transaction. It then re-reads only
' that record and imports it into the local table instead of reloading the whole list. Every
' action first passes the matching oSeguridad permission check, and Totaliza refreshes the record
' count shown in the status bar.
Imports GalteMex
Imports TellaNo

Public Class frmli_Archivos_actividades
    ''' <summary>
    ''' Holds every row read at load; later inserts and edits import single rows into it, so it
    ''' stays the grid's only data store.
    ''' </summary>
    Private dtDATAGRID As New DataTable
    ''' <summary>
    ''' Sits between the table and the grid; its REGISTRO sort and its Find by REGISTRO are what let
    ''' a saved row be selected again.
    ''' </summary>
    Private bsDATAGRID As New BindingSource

    Public Sub New()
        InitializeComponent()

        ' Only members of the SUPERVISORES group see the dgcf_alta, dgcf_modi and dgcUsuario
        ' columns; for everyone else all three are hidden.
        If GalteMex.oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") Then
            'ES SUPERVISOR
            dgcf_alta.Visible = True
            dgcf_modi.Visible = True
            dgcUsuario.Visible = True
        Else
            'NO ES SUPERVISOR
            dgcf_alta.Visible = False
            dgcf_modi.Visible = False
            dgcUsuario.Visible = False
        End If
    End Sub
    Private Sub frmArchivos_actividades_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized

        Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CN.Open()

            ' The REGISTRO_CUIT filter keeps the list to the current one; the ORDER BY CODIGO is
            ' superseded for display by the BindingSource sort below.
            Dim SQL As String = oLI_TABLA_ACTIVIDADES.SQL & " WHERE LI_TABLA_ACTIVIDADES.REGISTRO_CUIT = " & REGISTRO_CUIT & " ORDER BY LI_TABLA_ACTIVIDADES.CODIGO"
            Using dapTabla As New SqlClient.SqlDataAdapter(SQL, CN)

                dapTabla.Fill(dtDATAGRID)

                bsDATAGRID.DataSource = dtDATAGRID
                bsDATAGRID.Sort = "REGISTRO"
                ' With auto-generation off, the grid shows only its designer columns, so any extra
                ' column in the query stays hidden.
                dg.AutoGenerateColumns = False
                dg.DataSource = bsDATAGRID

            End Using

        End Using

        Totaliza()

    End Sub
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        If oSeguridad.AGREGAR(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "ACTIVIDADES") = False Then Exit Sub

        ' The dialog is used through its default instance and disposed on both the cancel and save
        ' paths, so each use starts with a fresh form.
        With frmLI_Archivos_actividades_grabar
            .ShowDialog()

            If .CANCELADO Then
                .Dispose()
                Exit Sub
            End If

            Dim NUEVO_REGISTRO As Integer
            Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                CN.Open()

                Using TR As SqlClient.SqlTransaction = CN.BeginTransaction
                    ' INSERT returns the new REGISTRO, which is needed below to fetch the row
                    ' back; Decimal.Parse throws on text that is not a number in the current
                    ' culture.
                    NUEVO_REGISTRO = oLI_TABLA_ACTIVIDADES.INSERT(TR, .txtDescripcion.Text, CShort(.txtTipo_regimen_iibb.SelectedValue), Decimal.Parse(.txtPorcentaje_iibb_inscripto.Text), Decimal.Parse(.txtPorcentaje_iibb_otros.Text), .txtCodigo.Text)
                    TR.Commit()
                End Using

            End Using

            Dim SQL As String
            ' Fetches just the new record, so the grid gets the values as stored rather than what
            ' was typed.
            SQL = oLI_TABLA_ACTIVIDADES.SQL & " WHERE LI_TABLA_ACTIVIDADES.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_TABLA_ACTIVIDADES.REGISTRO = " & NUEVO_REGISTRO

            Using dapTabla As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
                Dim dt As New DataTable
                dapTabla.Fill(dt)
                ' dt.Rows(0) requires the query to return the row; ImportRow copies it into
                ' dtDATAGRID, and Find then moves the selection onto it.
                dtDATAGRID.ImportRow(dt.Rows(0))
                bsDATAGRID.Position = bsDATAGRID.Find("REGISTRO", NUEVO_REGISTRO)
                Totaliza()
            End Using

            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            .Dispose()
        End With

    End Sub

    Private Sub ModificarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton.Click
        If oSeguridad.MODIFICAR(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "ACTIVIDADES") = False Then Exit Sub

        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        MessageBox.Show("Esta acción permite establecer alícuotas para los períodos nuevos que serán generados." & vbCrLf & vbCrLf & "Los períodos existentes y el activo deben actualizarse por MOVIMIENTOS > ACTIVIDADES.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' The record key comes from the grid cell dgcRegistro and is reused for the dialog, the
        ' UPDATE and the re-read.
        Dim REGISTRO As Integer = dg.CurrentRow.Cells("dgcRegistro").Value
        With frmLI_Archivos_actividades_grabar
            ' Set before ShowDialog so the dialog opens on the chosen record instead of a blank
            ' one.
            .PARAMETRO_REGISTRO = REGISTRO
            .ShowDialog()

            If .CANCELADO Then
                .Dispose()
                Exit Sub
            End If

            Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                CN.Open()

                Using TR As SqlClient.SqlTransaction = CN.BeginTransaction
                    oLI_TABLA_ACTIVIDADES.UPDATE(TR, REGISTRO, .txtDescripcion.Text, CShort(.txtTipo_regimen_iibb.SelectedValue), Decimal.Parse(.txtPorcentaje_iibb_inscripto.Text), Decimal.Parse(.txtPorcentaje_iibb_otros.Text), .txtCodigo.Text)
                    TR.Commit()
                End Using

            End Using

            ' Removing the bound grid row deletes it from dtDATAGRID; the fresh copy imported
            ' below takes its place, so the count is unchanged and Totaliza is not needed.
            dg.Rows.Remove(dg.CurrentRow)

            Dim SQL As String
            SQL = oLI_TABLA_ACTIVIDADES.SQL & " WHERE LI_TABLA_ACTIVIDADES.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_TABLA_ACTIVIDADES.REGISTRO = " & REGISTRO

            Using dapTabla As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
                Dim dt As New DataTable
                dapTabla.Fill(dt)
                dtDATAGRID.ImportRow(dt.Rows(0))
                bsDATAGRID.Position = bsDATAGRID.Find("REGISTRO", REGISTRO)
            End Using

            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            .Dispose()
        End With
    End Sub

    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click
        If oSeguridad.BORRAR(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "ACTIVIDADES") = False Then Exit Sub

        If IsNothing(dg.CurrentRow) Then
            MessageBox.Show("No seleccionó el registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim REGISTRO As Integer

        REGISTRO = dg.CurrentRow.Cells("dgcRegistro").Value

        Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CN.Open()
            ' Counts the concepts of the same REGISTRO_CUIT that point at this activity; any count
            ' above zero blocks the delete before the user is even asked.
            Using cmdValida As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_TABLA_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND REGISTRO_ACTIVIDAD = " & REGISTRO, CN)
                If CInt(cmdValida.ExecuteScalar) > 0 Then
                    MessageBox.Show("No se puede borrar el registro porque hay registros relacionados en la tabla de conceptos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End Using
        End Using

        ' Button2 makes No the default, so pressing Enter does not delete.
        If MessageBox.Show("Ha seleccionado Borrar el registro. Está seguro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CN.Open()

            Dim TR As SqlClient.SqlTransaction = CN.BeginTransaction
            ' DELETE runs inside the transaction and takes effect only at Commit.
            oLI_TABLA_ACTIVIDADES.DELETE(TR, REGISTRO)
            TR.Commit()

        End Using

        ' Removing the grid row only marks the DataRow as deleted; AcceptChanges then drops it
        ' from the table for good.
        dg.Rows.Remove(dg.CurrentRow)

        dtDATAGRID.AcceptChanges()
        Totaliza()

        MessageBox.Show("El registro se ha borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        ' The toolbar exit button reuses the close button's handler.
        cmdSalir_Click(sender, e)
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub Totaliza()
        ' Counts the grid's rows, so the label matches what is displayed after each load, insert
        ' or delete.
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count
    End Sub
End Class
