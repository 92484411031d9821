' Maintains the jurisdiction list for the current REGISTRO_CUIT: a grid lists the rows, and
' toolbar buttons add, edit or delete them. Each button first asks oSeguridad for permission and
' opens the frmLI_Archivos_jurisdicciones_cm_grabar dialog where one is needed. It then writes
' through oLI_TABLA_JURISDICCIONES_CM inside its own transaction. After that it updates the local
' DataTable instead of reloading the whole grid. Totaliza refreshes the record count after every
' change to the grid.
Imports System.Data.SqlClient
Imports GalteMex
Imports TellaNo
Public Class frmLI_Archivos_jurisdicciones_cm
    ''' <summary>
    ''' Local copy of the rows, filled once on load and patched row by row after each insert, update
    ''' or delete.
    ''' </summary>
    Private dtDATAGRID As New DataTable
    ''' <summary>
    ''' Sits between the table and the grid so that sorting by CODIGO and Find work on the bound
    ''' view.
    ''' </summary>
    Private bsDATAGRID As New BindingSource
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Only members of the SUPERVISORES group see the dgcf_alta, dgcf_modi and dgcUsuario
        ' columns; everyone else has them hidden.
        If oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") Then
            Me.dgcf_alta.Visible = True
            Me.dgcf_modi.Visible = True
            Me.dgcUsuario.Visible = True
        Else
            Me.dgcf_alta.Visible = False
            Me.dgcf_modi.Visible = False
            Me.dgcUsuario.Visible = False
        End If

    End Sub

    Private Sub frmLI_Archivos_jurisdicciones_cm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized
        Using CNX As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CNX.Open()
            ' Appends the filter and order to the base query from oLI_TABLA_JURISDICCIONES_CM, so
            ' the grid has the same columns that the single-row refreshes later import.
            Dim sql = oLI_TABLA_JURISDICCIONES_CM.SQL & " WHERE LI_TABLA_JURISDICCIONES_CM.REGISTRO_CUIT = @REGISTRO_CUIT ORDER BY LI_TABLA_JURISDICCIONES_CM.CODIGO"
            Using da As New SqlClient.SqlDataAdapter(sql, CNX)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.Fill(dtDATAGRID)
                bsDATAGRID.DataSource = dtDATAGRID
                ' Keeps the view sorted by CODIGO, so rows imported later appear in code order
                ' rather than at the end.
                bsDATAGRID.Sort = "CODIGO"
                ' Turning off generated columns means only the columns defined in the designer are
                ' shown.
                dg.AutoGenerateColumns = False
                dg.DataSource = bsDATAGRID
            End Using
        End Using
        Call Totaliza()
    End Sub


    Private Sub NuevoToolStripButton_Click(sender As Object, e As EventArgs) Handles NuevoToolStripButton.Click
        If oSeguridad.AGREGAR(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "JURISDICCIONES SIFERE") = False Then Exit Sub
        ' Uses the dialog's default instance; the Using block disposes it when it closes, so each
        ' click gets a fresh dialog.
        Using frm As frmLI_Archivos_jurisdicciones_cm_grabar = frmLI_Archivos_jurisdicciones_cm_grabar
            frm.ShowDialog()
            If frm.CANCELADO = False Then


                Using CNX As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    CNX.Open()
                    Using TRA As SqlClient.SqlTransaction = CNX.BeginTransaction
                        ' The code typed in the dialog is parsed to Short and becomes the key; the
                        ' selected type is cast to the enum that INSERT expects.
                        oLI_TABLA_JURISDICCIONES_CM.INSERT(TRA, Short.Parse(frm.txtCodigo.Text), CType(frm.txtTipo.SelectedValue, mLI_TIPOS.LI_TiposJurisdiccionCMENUM))
                        TRA.Commit()
                    End Using
                End Using

                ' Reads the stored row back so the grid shows what the database holds, including
                ' any columns the base query adds.
                Dim sql = oLI_TABLA_JURISDICCIONES_CM.SQL & " WHERE LI_TABLA_JURISDICCIONES_CM.REGISTRO_CUIT = @REGISTRO_CUIT AND LI_TABLA_JURISDICCIONES_CM.CODIGO = @CODIGO"
                Using da As New SqlClient.SqlDataAdapter(sql, CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", Short.Parse(frm.txtCodigo.Text))
                    Dim dt As New DataTable
                    da.Fill(dt)
                    ' Takes the first returned row; the key filter on REGISTRO_CUIT and CODIGO
                    ' selects at most one.
                    dtDATAGRID.ImportRow(dt.Rows(0))
                    ' Find returns the row's index in the sorted view, so the new row becomes the
                    ' current one.
                    bsDATAGRID.Position = bsDATAGRID.Find("CODIGO", Short.Parse(frm.txtCodigo.Text))
                    Call Totaliza()
                End Using

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
        End Using

    End Sub

    Private Sub ModificarToolStripButton_Click(sender As Object, e As EventArgs) Handles ModificarToolStripButton.Click
        If oSeguridad.MODIFICAR(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "JURISDICCIONES SIFERE") = False Then Exit Sub

        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The key is taken from the selected row before the dialog opens and is passed to it as
        ' PARAMETRO_CODIGO.
        Dim COD As Int16 = dg.CurrentRow.Cells("dgcCodigo").Value
        Using frm As frmLI_Archivos_jurisdicciones_cm_grabar = frmLI_Archivos_jurisdicciones_cm_grabar
            frm.PARAMETRO_CODIGO = COD
            frm.ShowDialog()
            If frm.CANCELADO = False Then
                Using CNX As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    CNX.Open()
                    Using TRA As SqlClient.SqlTransaction = CNX.BeginTransaction
                        oLI_TABLA_JURISDICCIONES_CM.UPDATE(TRA, Short.Parse(frm.txtCodigo.Text), CType(frm.txtTipo.SelectedValue, mLI_TIPOS.LI_TiposJurisdiccionCMENUM))
                        TRA.Commit()
                    End Using
                End Using
                ' Removes the old grid row so that importing the refreshed copy below does not
                ' leave two rows with the same code.
                dg.Rows.Remove(dg.CurrentRow)
                Dim sql = oLI_TABLA_JURISDICCIONES_CM.SQL & " WHERE LI_TABLA_JURISDICCIONES_CM.REGISTRO_CUIT = @REGISTRO_CUIT AND LI_TABLA_JURISDICCIONES_CM.CODIGO = @CODIGO"
                Using da As New SqlClient.SqlDataAdapter(sql, CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", Short.Parse(frm.txtCodigo.Text))
                    Dim dt As New DataTable
                    da.Fill(dt)
                    dtDATAGRID.ImportRow(dt.Rows(0))
                    bsDATAGRID.Position = bsDATAGRID.Find("CODIGO", Short.Parse(frm.txtCodigo.Text))
                    Call Totaliza()
                End Using

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
    End Sub

    Private Sub BorrarToolStripButton_Click(sender As Object, e As EventArgs) Handles BorrarToolStripButton.Click
        If oSeguridad.BORRAR(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "JURISDICCIONES SIFERE") = False Then Exit Sub

        If IsNothing(dg.CurrentRow) Then
            MessageBox.Show("No seleccionó el registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The code is read before the confirmation, while the selection is still known.
        Dim COD As Int16 = dg.CurrentRow.Cells("dgcCodigo").Value

        ' Button2 makes No the default answer, so pressing Enter cancels the delete.
        If MessageBox.Show("Ha seleccionado Borrar el registro." & vbNewLine & vbNewLine &
                           "Está seguro?",
                           "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        Using CNX As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CNX.Open()
            Using TRA As SqlClient.SqlTransaction = CNX.BeginTransaction
                oLI_TABLA_JURISDICCIONES_CM.DELETE(TRA, COD)
                TRA.Commit()
            End Using
        End Using
        dg.Rows.Remove(dg.CurrentRow)
        ' Removing the bound grid row only marks the DataRow as deleted; AcceptChanges removes it
        ' from the table, because the database is already updated.
        dtDATAGRID.AcceptChanges()

        Totaliza()
        MessageBox.Show("El registro se ha borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        ' Delegates to the close button handler so both exits behave the same way.
        Call cmdSalir_Click(sender, e)
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub Totaliza()
        ' Counts grid rows, so it must run after the table and grid have been updated.
        Me.RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count
    End Sub

End Class
