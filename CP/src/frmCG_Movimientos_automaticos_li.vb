Imports GalteMex
Imports System.Data.SqlClient
Imports GalteMex.mCG_TIPOS

Public Class frmCG_Movimientos_automaticos_li
	''' <summary>
	''' Holds the rows shown in the grid; its columns come from the constructor, and every load,
	''' search, import and delete works on this one table.
	''' </summary>
	Dim dtREGISTROS As New DataTable
	''' <summary>
	''' Sits between dtREGISTROS and the grid and stays sorted by CLAVE_UNICA, so the import handler
	''' can use Find on that column.
	''' </summary>
	Dim bsREGISTROS As New BindingSource

	Public Sub New()

		' Llamada necesaria para el diseñador.
		InitializeComponent()

		' Agregue cualquier inicialización después de la llamada a InitializeComponent().
		If oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(GalteMex.Module1.USUARIO, "SUPERVISORES") Then
			' The columns dgcF_alta, dgcF_modi and dgcUsuario are shown only when the current user
			' belongs to the SUPERVISORES group.
			dgcF_alta.Visible = True
			dgcF_modi.Visible = True
			dgcUsuario.Visible = True
		Else
			dgcF_alta.Visible = False
			dgcF_modi.Visible = False
			dgcUsuario.Visible = False
		End If

		' cargamos la estructura en la grilla 
		Using da As New SqlDataAdapter(oCG_AUTOMATICOS_LI.SQL & " WHERE 1 = 0", CADENA_CONEXION_SQLSERVER)
			' The "WHERE 1 = 0" condition returns no rows, so Fill only creates the columns; this
			' lets the Sort on CLAVE_UNICA be set before any data is loaded.
			da.Fill(dtREGISTROS)
		End Using
		bsREGISTROS.DataSource = dtREGISTROS
		bsREGISTROS.Sort = "CLAVE_UNICA"


		' Only the columns defined in the designer appear; the table's other fields stay hidden.
		dg.AutoGenerateColumns = False
		dg.DataSource = bsREGISTROS

	End Sub

	Private Sub frmCG_Movimientos_asientos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		' Posicionar arriba a la izquierda.
		Me.Top = 0
		Me.Left = 0

		' Maximizar al cargar.
		Me.WindowState = FormWindowState.Maximized

		' On opening, the list is limited to the current REGISTRO_CUIT and the exercise in
		' CG_EJERCICIO.
		Dim SQL As String = oCG_AUTOMATICOS_LI.SQL & " WHERE CG_AUTOMATICOS_LI.REGISTRO_CUIT = @REGISTRO_CUIT AND CG_AUTOMATICOS_LI.EJERCICIO = @EJERCICIO"
		Using DA As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
			DA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
			DA.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CInt(CG_EJERCICIO))
			' Clearing before Fill stops a reload from adding the same rows a second time.
			dtREGISTROS.Rows.Clear()
			DA.Fill(dtREGISTROS)
			TOTALIZA()
		End Using

		TOTALIZA()
	End Sub

	Private Sub TOTALIZA()

		' The count comes from the grid rows, which follow bsREGISTROS, so it reflects whatever
		' the last load, search, import or delete left in view.
		Me.RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count.ToString

	End Sub

	Private Sub ImportarToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImportarIVAToolStripButton.Click

		' The dialog collects the period; only when it is not cancelled are the entries saved and
		' the new summary rows pulled into the list.
		With My.Forms.frmCG_Movimientos_automaticos_iva_grabar

			.ShowDialog()

			If Not .CANCELADO Then
				oCG_Movimientos_automaticos_iva.GRABAR_ASIENTOS()

				For Each ROW_RESUMEN As DataSetCG_Movimientos_automaticos_iva_grabar.ASIENTOSRow In oCG_Movimientos_automaticos_iva.dsASIENTOS_RESUMIDO.ASIENTOS

					' Each generated entry is fetched again by its type plus the year and month
					' taken from the dialog's txtPeriodo, rather than by exercise.
					Dim SQL As String = oCG_AUTOMATICOS_LI.SQL & " WHERE CG_AUTOMATICOS_LI.REGISTRO_CUIT = @REGISTRO_CUIT AND CG_AUTOMATICOS_LI.TIPO = @TIPO AND CG_AUTOMATICOS_LI.ANIO = @ANIO AND CG_AUTOMATICOS_LI.MES = @MES"
					Using da As New SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
						da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
						da.SelectCommand.Parameters.AddWithValue("@TIPO", ROW_RESUMEN.TIPO_AUTOMATICO)
						da.SelectCommand.Parameters.AddWithValue("@ANIO", GalteMex.Module1.GetAnioPeriodo(.txtPeriodo.Text))
						da.SelectCommand.Parameters.AddWithValue("@MES", GalteMex.Module1.GetMesPeriodo(.txtPeriodo.Text))
						Dim dtLINEAS As New DataTable
						da.Fill(dtLINEAS)
						' Only the first returned row is imported, and Rows(0) needs the query to
						' return at least one row for that type and period.
						dtREGISTROS.ImportRow(dtLINEAS.Rows(0))
						' The key is built from zero-padded parts; for example, TIPO 5, ANIO 2 and
						' MES 11 give "05" & "0002" & "11" = "05000211", and the grid moves to
						' that row.
						bsREGISTROS.Position = bsREGISTROS.Find("CLAVE_UNICA", Format(ROW_RESUMEN.TIPO_AUTOMATICO, "00") & Format(ROW_RESUMEN.ANIO, "0000") & Format(ROW_RESUMEN.MES, "00"))
					End Using

				Next

				Dim mensaje As String = "Los asientos han sido generados."
				MessageBox.Show(mensaje, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

			End If

			' Disposing the default instance makes the next My.Forms access create a new dialog
			' with reset fields.
			.Dispose()

		End With

	End Sub

	Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click
		Dim TIPO As mCG_TIPOS.CG_TiposAsientoAutomaticoENUM
		Dim ANIO As Int16
		Dim MES As Int16
		Dim NUMERO_ASIENTO As Integer


		' Type, year and month are read from the current row, so without a selected row nothing
		' can be deleted.
		If dg.CurrentRow Is Nothing Then
			Melrilia_Logger.Module1.MostrarError("Seleccione un registro.", "MOVIMIENTOS > ASIENTOS > Modificar", "", Nothing)
			Exit Sub
		End If


		TIPO = dg.CurrentRow.Cells("dgcTipo").Value
		ANIO = dg.CurrentRow.Cells("dgcAnio").Value
		MES = dg.CurrentRow.Cells("dgcMes").Value

		Dim mensaje As String = "Está seguro que desea borrar el registro?"
		' Button2 makes "No" the default answer, so pressing Enter does not delete.
		Dim answer As Int32 = MessageBox.Show(mensaje, "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
		If answer = DialogResult.No Then
			Exit Sub
		End If

		' The entry number is fetched before the deletes, using the same TIPO, ANIO and MES key as
		' the row removed next.
		NUMERO_ASIENTO = oCG_AUTOMATICOS_LI.SELECT_REGISTRO_ASIENTO(TIPO, ANIO, MES)

		Using SQLCONEXION As New SqlConnection(CADENA_CONEXION_SQLSERVER)
			SQLCONEXION.Open()

			' Both deletes share one transaction and are committed together.
			Dim SQLTRAN As SqlTransaction = SQLCONEXION.BeginTransaction
			oCG_AUTOMATICOS_LI.DELETE(SQLTRAN, TIPO, ANIO, MES)
			oCG_ASIENTOS.DELETE(SQLTRAN, NUMERO_ASIENTO)
			SQLTRAN.Commit()

		End Using
		' The row is dropped from the grid, and AcceptChanges then clears the pending deletion
		' from dtREGISTROS, since the database change is already done.
		dg.Rows.Remove(dg.CurrentRow)
		dtREGISTROS.AcceptChanges()
		TOTALIZA()
		mensaje = "El registro ha sido borrado."
		MessageBox.Show(mensaje, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)


	End Sub

	Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
		Me.Close()

	End Sub

	Private Sub frmCG_Movimientos_asientos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		' Pressing Escape goes through the same path as the exit button.
		If e.KeyCode = Keys.Escape Then
			SalirToolStripButton_Click(sender, e)

		End If
	End Sub

	Private Sub EsteEjercicioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsteEjercicioToolStripMenuItem.Click

		' Reloads the current exercise like the Load handler does, and also tells the user when
		' nothing is found.
		Dim SQL As String = oCG_AUTOMATICOS_LI.SQL & " WHERE CG_AUTOMATICOS_LI.REGISTRO_CUIT = @REGISTRO_CUIT AND CG_AUTOMATICOS_LI.EJERCICIO = @EJERCICIO"
		Using DA As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
			DA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
			DA.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CInt(CG_EJERCICIO))
			dtREGISTROS.Rows.Clear()
			DA.Fill(dtREGISTROS)
			TOTALIZA()
			If dg.Rows.Count = 0 Then

				Dim mensaje As String = "No se encontraron registros."
				MessageBox.Show(mensaje, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
			End If
		End Using
	End Sub

	Private Sub BúsquedaPersonalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BúsquedaPersonalToolStripMenuItem.Click
		With My.Forms.frmCG_Buscar_asientos_automaticos_li1
			.ShowDialog()
			If .CANCELADO = False Then
				dtREGISTROS.Rows.Clear()

				Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
					con.Open()

					' The search dialog supplies the SQL_WHERE text, which is joined after an AND;
					' only the CUIT and the exercise are passed as parameters.
					Dim SQL As String = oCG_AUTOMATICOS_LI.SQL & " WHERE CG_AUTOMATICOS_LI.REGISTRO_CUIT = @REGISTRO_CUIT AND CG_AUTOMATICOS_LI.EJERCICIO = @ANIO AND " & .SQL_WHERE
					Using DA As New SqlClient.SqlDataAdapter(SQL, con)
						DA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
						DA.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(CG_EJERCICIO))
						dtREGISTROS.Rows.Clear()
						DA.Fill(dtREGISTROS)
						TOTALIZA()
						If dg.Rows.Count = 0 Then
							Dim mensaje As String = "No se encontraron registros."
							MessageBox.Show(mensaje, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
						End If
					End Using
				End Using
			End If
			' The dialog is disposed whether the search ran or was cancelled.
			.Dispose()
		End With
	End Sub


End Class
