' Lists the opening automatic journal entries for the current REGISTRO_CUIT and CG_EJERCICIO, and
' lets the user generate or delete them. Mostrar fills the grid when the form is built and again
' after a save. The opening button refuses to run if an opening entry already exists. Otherwise it
' has the shared oCG_Movimientos_asientos_automaticos object calculate the entries, shows a
' confirmation dialog, and saves them only if that dialog is not cancelled.
Imports System.Data.SqlClient
Imports GalteMex
Imports Melrilia_Logger

Public Class frmCG_Movimientos_asientos_automaticos_apertura

    Private dtREGISTROS As New DataTable
    Private bsREGISTROS As New BindingSource

    ''' <summary>
    ''' The audit columns are shown only to members of the SUPERVISORES group. The grid is loaded
    ''' before the form is maximized.
    ''' </summary>
    Sub New()

        InitializeComponent()

        ' REVISAR PERMISOS ///////////////////
        If oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") Then
            dgcF_alta.Visible = True
            dgcF_modi.Visible = True
            dgcUsuario.Visible = True
        Else
            dgcF_alta.Visible = False
            dgcF_modi.Visible = False
            dgcUsuario.Visible = False
        End If

        Mostrar()
        Me.WindowState = FormWindowState.Maximized

    End Sub

    Private Sub RefundicionToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AperturaToolStripButton.Click

        Using dbCON As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            dbCON.Open()

            Using dbCMD As New SqlClient.SqlCommand("SELECT * FROM CG_ASIENTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND TIPO_AUTOMATICO = @TIPO_AUTOMATICO", dbCON)
                dbCMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                dbCMD.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                dbCMD.Parameters.AddWithValue("@TIPO_AUTOMATICO", mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.Apertura)
                ' ExecuteScalar returns the first column of the first matching row. With no match
                ' it yields Nothing, which converts to 0 and lets generation go on. Any positive
                ' value stops a second opening entry for the same year.
                Dim n As Integer = dbCMD.ExecuteScalar()
                If n > 0 Then
                    MostrarError("Asiento de apertura encotrado.", "MOVIMIENTOS > ASIENTOS DE CIERRE > saldos", "", Nothing)
                    Exit Sub
                End If
            End Using
        End Using

        ' The calculation must succeed and produce entries in dsASIENTOS before the dialog is
        ' offered. On failure, the object's LAST_ERROR is shown.
        If oCG_Movimientos_asientos_automaticos.CalcularApertura() = False Then MostrarError(oCG_Movimientos_asientos_automaticos.LAST_ERROR, "MOVIMIENTOS > ASIENTOS DE APERTURA > Saldos", "", Nothing) : Exit Sub
        If oCG_Movimientos_asientos_automaticos.dsASIENTOS.ASIENTOS.Count = False Then MostrarError("No se generaron asientos de apertura.", "MOVIMIENTOS > ASIENTOS DE APERTURA > Saldos", "", Nothing) : Exit Sub

        Dim gFRM As frmCG_Movimientos_automaticos_grabar = frmCG_Movimientos_automaticos_grabar
        gFRM.ShowDialog()

        ' GRABAR_ASIENTOS is called only when the dialog leaves CANCELADO False. The grid is then
        ' reloaded so the saved entries appear.
        If gFRM.CANCELADO = False Then
            oCG_Movimientos_asientos_automaticos.GRABAR_ASIENTOS()

            Mostrar()
            MostrarInformacion("Los asientos han sido grabados.", "MOVIMIENTOS > ASIENTOS DE CIERRE > Saldos")
        End If

        gFRM.Dispose()

    End Sub


    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click

        Me.Close()

    End Sub

    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click

        If dg.CurrentRow Is Nothing Then MostrarError("Seleccione un registro.", "MOVIMIENTOS > ASIENTOS > Borrar", "", Nothing) : Exit Sub

        If MostrarPregunta("Está seguro que desea borrar el registro?", "MOVIMIENTOS > ASIENTOS > Borrar", MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' The record number is read before the grid row is removed further down.
        Dim REGISTRO As Integer = dg.CurrentRow.Cells("dgcRegistro").Value
        Using dbcon As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            dbcon.Open()
            Dim dbTRN As SqlClient.SqlTransaction = dbcon.BeginTransaction
            oCG_ASIENTOS.DELETE(dbTRN, REGISTRO)
            dbTRN.Commit()
        End Using

        ' After the commit, the row is removed from the grid instead of reloading. AcceptChanges
        ' keeps that removal from staying as a pending change in dtREGISTROS.
        dg.Rows.Remove(dg.CurrentRow)
        dtREGISTROS.AcceptChanges()

        MostrarInformacion("El registro ha sido borrado.", "MOVIMIENTOS > ASIENTOS > Borrar")

    End Sub


    Private Sub Mostrar()

        ' The table is cleared first so repeated calls replace its rows rather than adding to
        ' them.
        dtREGISTROS.Clear()

        ' Crear dataset
        Using dbAdapter As New SqlClient.SqlDataAdapter(oCG_ASIENTOS.SQL(Integer.MinValue) & " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND TIPO_AUTOMATICO = @TIPO_AUTOMATICO", CADENA_CONEXION_SQLSERVER)
            dbAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            dbAdapter.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            dbAdapter.SelectCommand.Parameters.AddWithValue("@TIPO_AUTOMATICO", mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.Apertura)
            dbAdapter.Fill(dtREGISTROS)
        End Using

        Dim bsClientes As New BindingSource
        bsClientes.DataSource = dtREGISTROS
        bsClientes.Sort = "NUMERO"
        dg.AutoGenerateColumns = False
        dg.DataSource = bsClientes


    End Sub


End Class
