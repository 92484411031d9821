Imports GalteMex
Imports System.Data.SqlClient
Imports Melrilia_Logger
Imports TellaNo

''' <summary>
''' Lists the templates stored for the current REGISTRO_CUIT in a grid and lets the user search,
''' add, modify and delete them. Rows are loaded from oCG_TABLA_PLANTILLAS.SQL into dtREGISTROS,
''' which reaches the grid through bsREGISTROS sorted by NOMBRE. Add and modify open the
''' frmCG_Archivos_plantillas_grabar dialog and write the change in a transaction. Afterwards they
''' re-read only the saved row and import it into dtREGISTROS, so the rest of the list is not
''' reloaded. Each action first checks permissions through oSeguridad, and TOTALIZA refreshes the
''' row count after each change to the list.
''' </summary>
Public Class frmCG_Archivos_plantillas
    Dim dtREGISTROS As New DataTable
    Dim bsREGISTROS As New BindingSource
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Three grid columns are visible only to members of the SUPERVISORES group and hidden for
        ' everyone else.
        If oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") = True Then
            dgcF_alta.Visible = True
            dgcF_modi.Visible = True
            dgcUsuario.Visible = True
        Else
            dgcF_alta.Visible = False
            dgcF_modi.Visible = False
            dgcUsuario.Visible = False
        End If

        Dim SQL As String
        ' Only rows whose REGISTRO_CUIT equals the global value are loaded. Fill opens and closes
        ' its own connection from the connection string.
        SQL = oCG_TABLA_PLANTILLAS.SQL & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT
        Using SDA As New SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
            SDA.Fill(dtREGISTROS)
        End Using

        bsREGISTROS.DataSource = dtREGISTROS
        ' Sorting by NOMBRE means an added or re-imported row lands at its alphabetical place
        ' rather than at the end, which is why the handlers below locate it with Find.
        bsREGISTROS.Sort = "NOMBRE"
        ' Only the designer's columns are shown, so the handlers depend on a column named
        ' dgcRegistro existing.
        dg.AutoGenerateColumns = False
        dg.DataSource = bsREGISTROS

    End Sub

    Private Sub frmCG_Movimientos_asientos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized
        Call TOTALIZA()
    End Sub

    Private Sub TOTALIZA()
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count.ToString
    End Sub

    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click
        ' A denied permission leaves the handler silently; any message comes from oSeguridad.
        If oSeguridad.BORRAR(USUARIO, "CONTABILIDAD GENERAL", "ARCHIVOS", "PLANTILLAS") = False Then Exit Sub

        If dg.CurrentRow Is Nothing Then
            MostrarError("Seleccione un registro.", "ARCHIVOS > PLANTILLAS > Borrar", "", Nothing)
            Exit Sub
        End If
        Dim REGISTRO As Integer

        ' The key is read before the confirmation because the current row is removed afterwards.
        REGISTRO = dg.CurrentRow.Cells("dgcRegistro").Value
        ' Button2 makes No the default, so pressing Enter does not delete. Any answer other than
        ' No proceeds.
        If MessageBox.Show("Está seguro que desea borrar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            Using CONEXION As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                CONEXION.Open()
                Dim TRANSACCION As SqlTransaction
                TRANSACCION = CONEXION.BeginTransaction
                ' If DELETE throws, Commit is skipped and the grid is left unchanged, because the
                ' grid is only touched after the Using block ends.
                oCG_TABLA_PLANTILLAS.DELETE(TRANSACCION, REGISTRO)
                TRANSACCION.Commit()
            End Using
            ' Removing the bound grid row marks its DataRow as deleted. AcceptChanges then drops
            ' it from dtREGISTROS so it does not linger in Deleted state.
            dg.Rows.Remove(dg.CurrentRow)
            dtREGISTROS.AcceptChanges()
            TOTALIZA()

            MessageBox.Show("El registro ha sido borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub frmCG_Movimientos_asientos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call SalirToolStripButton_Click(sender, e)
        End If
    End Sub

    Private Sub BuscarToolStripDropDownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarToolStripDropDownButton.Click
        ' The dialog reports CANCELADO and builds SQL_WHERE, which is used only when the search
        ' was not cancelled.
        With frmCG_Buscar_plantilla1
            Dim SQL As String

            .ShowDialog()
            If Not .CANCELADO Then
                Using CONEXION As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    ' The dialog's condition is joined to the CUIT filter with AND, so a search
                    ' narrows within the current CUIT.
                    SQL = oCG_TABLA_PLANTILLAS.SQL & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & .SQL_WHERE
                    Using SDA As New SqlDataAdapter(SQL, CONEXION)
                        ' Clearing before Fill replaces the list instead of appending duplicates
                        ' of rows already shown.
                        dtREGISTROS.Rows.Clear()
                        SDA.Fill(dtREGISTROS)
                        Call TOTALIZA()
                    End Using
                End Using
            End If
            ' Disposing the default instance makes the next access create a fresh dialog with
            ' empty fields.
            .Dispose()
        End With
    End Sub

    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        If oSeguridad.AGREGAR(USUARIO, "CONTABILIDAD GENERAL", "ARCHIVOS", "PLANTILLAS") = False Then Exit Sub
        With frmCG_Archivos_plantillas_grabar
            .ShowDialog()
            If Not .CANCELADO Then
                Dim REGISTRO As Integer
                Using CONEXION As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    CONEXION.Open()
                    Dim TRANSACCION As SqlTransaction
                    TRANSACCION = CONEXION.BeginTransaction
                    ' INSERT saves the name together with the dialog's own detail table and
                    ' returns the new REGISTRO key used below.
                    REGISTRO = oCG_TABLA_PLANTILLAS.INSERT(TRANSACCION, .txtNombre.Text, .dtREGISTROS)
                    TRANSACCION.Commit()
                End Using

                Dim SQL As String
                ' The same select is reused so the fetched row has the columns dtREGISTROS
                ' expects. For example, if INSERT returned 57, the query ends in REGISTRO = 57 and
                ' DT.Rows(0) is that template.
                SQL = oCG_TABLA_PLANTILLAS.SQL & " WHERE CG_TABLA_PLANTILLAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND CG_TABLA_PLANTILLAS.REGISTRO = " & REGISTRO
                Using SDA As New SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)

                    Dim DT As New DataTable
                    SDA.Fill(DT)
                    dtREGISTROS.ImportRow(DT.Rows(0))

                    ' Find returns the row's index in the sorted view, and setting Position
                    ' selects it in the grid.
                    bsREGISTROS.Position = bsREGISTROS.Find("REGISTRO", REGISTRO)
                    Call TOTALIZA()
                End Using

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            .Dispose()
        End With
    End Sub

    Private Sub ModificarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton.Click
        If oSeguridad.MODIFICAR(USUARIO, "CONTABILIDAD GENERAL", "ARCHIVOS", "PLANTILLAS") = False Then Exit Sub

        If dg.CurrentRow Is Nothing Then
            MostrarError("Seleccione un registro.", "ARCHIVOS > PLANTILLAS > Modificar", "", Nothing)
            Exit Sub
        End If

        With frmCG_Archivos_plantillas_grabar
            ' The key is set before ShowDialog so the dialog edits the existing template instead
            ' of starting a new one.
            .PARAMETRO_REGISTRO = dg.CurrentRow.Cells("dgcRegistro").Value
            .ShowDialog()
            If Not .CANCELADO Then
                ' The old row is taken out of the list here, and the updated row is re-imported
                ' from the database after the update, so the grid shows the values as stored.
                dg.Rows.Remove(dg.CurrentRow)
                dtREGISTROS.AcceptChanges()

                Using CONEXION As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    CONEXION.Open()
                    Dim TRANSACCION As SqlTransaction
                    TRANSACCION = CONEXION.BeginTransaction
                    oCG_TABLA_PLANTILLAS.UPDATE(TRANSACCION, .PARAMETRO_REGISTRO, .txtNombre.Text, .dtREGISTROS)
                    TRANSACCION.Commit()
                End Using

                Dim SQL As String
                SQL = oCG_TABLA_PLANTILLAS.SQL & " WHERE CG_TABLA_PLANTILLAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND CG_TABLA_PLANTILLAS.REGISTRO = " & .PARAMETRO_REGISTRO
                Using SDA As New SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)

                    Dim DT As New DataTable
                    SDA.Fill(DT)
                    dtREGISTROS.ImportRow(DT.Rows(0))

                    ' The edited row may move because its NOMBRE changed the sort order, so it is
                    ' found again by key.
                    bsREGISTROS.Position = bsREGISTROS.Find("REGISTRO", .PARAMETRO_REGISTRO)
                    Call TOTALIZA()
                End Using

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
            .Dispose()
        End With
    End Sub

End Class
