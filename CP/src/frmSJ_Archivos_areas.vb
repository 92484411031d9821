' Maintains the areas of the current REGISTRO_CUIT and the partitions of each area, shown as a
' master grid (dg1) and a detail grid (dg2). Load fills the area table and gives the partition
' table its columns only. Entering an area row reloads the partition table with that area's rows.
' Each add, modify and delete handler first checks the user's permission for the AREAS option and,
' for add and modify, collects input through a modal editing form. The write goes to the database
' first, and then the single affected row is re-read and imported into the bound DataTable, so the
' grids match the stored data without a full reload.
Imports System.Data.SqlClient

Public Class frmSJ_Archivos_areas
    ''' <summary>
    ''' Holds every area of the current REGISTRO_CUIT. It is the data behind bsTABLA_AREAS and dg1,
    ''' and the handlers below add rows to it and remove rows from it in place.
    ''' </summary>
    Dim dtTABLA_AREAS As DataTable = New DataTable
    Dim bsTABLA_AREAS As BindingSource = New BindingSource

    ''' <summary>
    ''' One DataTable is reused for whichever area is current. Its rows are cleared and refilled,
    ''' never replaced, so dg2's binding through bsTABLA_AREAS_PARTICIONES stays attached.
    ''' </summary>
    Dim dtTABLA_AREAS_PARTICIONES As DataTable = New DataTable
    Dim bsTABLA_AREAS_PARTICIONES As BindingSource = New BindingSource

#Region "Standard"


    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If GalteMex.oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(GalteMex.USUARIO, "SUPERVISORES") Then
            dgc1F_alta.Visible = True
            dgc1F_modi.Visible = True
            dgc1Usuario.Visible = True

            dgc2F_alta.Visible = True
            dgc2F_modi.Visible = True
            dgc2Usuario.Visible = True

        Else
            dgc1F_alta.Visible = False
            dgc1F_modi.Visible = False
            dgc1Usuario.Visible = False

            dgc2F_alta.Visible = False
            dgc2F_modi.Visible = False
            dgc2Usuario.Visible = False
        End If


    End Sub

    Private Sub frmArchivosAreas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Using oConexion As SqlConnection = New SqlConnection(GalteMex.CADENA_CONEXION_SQLSERVER)
            oConexion.Open()

            ' Only areas of the current REGISTRO_CUIT are loaded. The value goes in as a parameter
            ' rather than being concatenated into the SQL.
            Dim strSQL As String =
                      "SELECT * " +
                      "FROM SJ_TABLA_AREAS " +
                      "WHERE REGISTRO_CUIT = @REGISTRO_CUIT"
            Using dataAdapter As SqlDataAdapter = New SqlDataAdapter(strSQL, oConexion)
                dataAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.REGISTRO_CUIT)
                dataAdapter.Fill(dtTABLA_AREAS)
                bsTABLA_AREAS.DataSource = dtTABLA_AREAS
                ' Sorting by CODIGO keeps the grid ordered by code, and rows imported later by the
                ' add and modify handlers take their place in that order.
                bsTABLA_AREAS.Sort = "CODIGO"
                ' With AutoGenerateColumns off, only the columns defined in the designer appear,
                ' each bound through its own DataPropertyName.
                dg1.AutoGenerateColumns = False
                dg1.DataSource = bsTABLA_AREAS
            End Using


            ' WHERE 1=0 returns no rows but still gives the table its schema, so dg2 can bind
            ' before any area is entered. dg1_RowEnter fills the rows later.
            Using dataAdapter2 As SqlDataAdapter = New SqlDataAdapter(("SELECT * " +
                      "FROM SJ_TABLA_AREAS_PARTICIONES " +
                      "WHERE 1=0"), oConexion)
                dataAdapter2.Fill(dtTABLA_AREAS_PARTICIONES)
                bsTABLA_AREAS_PARTICIONES.DataSource = dtTABLA_AREAS_PARTICIONES
                dg2.AutoGenerateColumns = False
                dg2.DataSource = bsTABLA_AREAS_PARTICIONES
            End Using
        End Using

    End Sub


    Private Sub frmSJ_Archivos_areas_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape takes the same path as the exit buttons, which ends in Me.Close.
        If e.KeyCode = Keys.Escape Then SalirToolStripButton_Click(sender, e)
    End Sub


#End Region


    Private Sub TOTALIZA()
        ' Counts the rows in dg1 at the time of the call. In this form it is only called after
        ' adding an area.
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg1.Rows.Count
    End Sub

#Region "Abms"


    ''' <summary>
    ''' Fires each time a row of dg1 becomes current, including when the grid is first bound. Each
    ''' time, it re-queries the partitions of the area in that row.
    ''' </summary>
    Private Sub dg1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.RowEnter
        If dg1.Rows.Count > 0 Then
            ' A row index past the end of the grid leaves no area to show, so the detail table is
            ' simply emptied.
            If e.RowIndex <= dg1.Rows.Count - 1 Then
                Using oConexion As SqlConnection = New SqlConnection(GalteMex.CADENA_CONEXION_SQLSERVER)
                    oConexion.Open()

                    Dim strSQL As String =
                              "SELECT * " +
                              "FROM SJ_TABLA_AREAS_PARTICIONES " +
                              "WHERE REGISTRO_CUIT = @REGISTRO_CUIT" &
                              " AND CODIGO = @CODIGO"
                    Using dataAdapter As SqlDataAdapter = New SqlDataAdapter(strSQL, oConexion)
                        dataAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.REGISTRO_CUIT)
                        dataAdapter.SelectCommand.Parameters.AddWithValue("@CODIGO", dg1.Rows.Item(e.RowIndex).Cells("dgcCodigo").Value.ToString)
                        ' Fill adds to the rows already in a table, so clearing first keeps the
                        ' previous area's partitions from mixing with the new ones.
                        dtTABLA_AREAS_PARTICIONES.Rows.Clear()
                        dataAdapter.Fill(dtTABLA_AREAS_PARTICIONES)


                    End Using
                End Using
            Else
                dtTABLA_AREAS_PARTICIONES.Rows.Clear()
            End If
        Else
            dtTABLA_AREAS_PARTICIONES.Rows.Clear()
        End If
    End Sub


    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoAreaToolStripButton.Click
        ' The permission check comes before anything else. If it fails, the handler does nothing,
        ' with no message.
        If TellaNo.oSeguridad.AGREGAR(GalteMex.USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "AREAS") Then
            ' This is the My.Forms default instance. Disposing it at the end makes the next
            ' My.Forms access build a fresh form, so no text carries over between uses.
            Dim fPAR As frmSJ_Archivos_areas_grabar = My.Forms.frmSJ_Archivos_areas_grabar
            fPAR.ShowDialog()
            ' CANCELADO is False only when the user confirmed the dialog. Cancelling skips every
            ' database step.
            If fPAR.CANCELADO = False Then
                Using oConexion As SqlConnection = New SqlConnection(GalteMex.CADENA_CONEXION_SQLSERVER)
                    oConexion.Open()
                    Dim oRegistro As SqlTransaction = oConexion.BeginTransaction()
                    ' Int16.Parse throws on text that is not an integer in the range -32768 to
                    ' 32767. For example, "40000" fails before anything is written. The
                    ' transaction is committed right after the single INSERT.
                    GalteMex.oSJ_TABLA_AREAS.INSERT(oRegistro, Int16.Parse(fPAR.txtCodigo.Text), fPAR.txtDescripcion.Text)
                    oRegistro.Commit()


                    Dim strSQL As String =
                              "SELECT * " +
                              "FROM SJ_TABLA_AREAS " +
                              "WHERE REGISTRO_CUIT = @REGISTRO_CUIT" &
                              " AND CODIGO = @CODIGO"
                    ' Re-reads the row just inserted, by REGISTRO_CUIT and code, so the grid shows
                    ' it as stored. ImportRow then copies it into the bound table without
                    ' reloading all the areas.
                    Using dataAdapter As SqlDataAdapter = New SqlDataAdapter(strSQL, oConexion)
                        dataAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.REGISTRO_CUIT)
                        dataAdapter.SelectCommand.Parameters.AddWithValue("@CODIGO", fPAR.txtCodigo.Text)
                        Dim dt As DataTable = New DataTable
                        dataAdapter.Fill(dt)
                        dtTABLA_AREAS.ImportRow(dt.Rows(0))
                        ' Find looks up the typed code in the CODIGO column, and moving Position
                        ' there makes the new area current. That raises dg1_RowEnter, which loads
                        ' the new area's partitions (none yet).
                        bsTABLA_AREAS.Position = bsTABLA_AREAS.Find("CODIGO", fPAR.txtCodigo.Text)
                        Me.TOTALIZA()

                    End Using
                End Using

                MessageBox.Show("El registro ha sido grabado.", "ATENCION",
                MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' Runs whether or not the dialog was cancelled, so the default instance is always
            ' released.
            fPAR.Dispose()
            fPAR = Nothing
        End If
    End Sub

    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarAreaToolStripButton.Click
        If TellaNo.oSeguridad.BORRAR(GalteMex.USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "AREAS") Then

            If dg1.CurrentRow Is Nothing Then
                MessageBox.Show("Seleccione un registro.", "ATENCION",
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The cell value is converted to Int16 implicitly. The same code value is used for
            ' both dependency checks and for the DELETE.
            Dim iCOD_AREA As Int16 = dg1.CurrentRow.Cells("dgcCodigo").Value

            ' Two checks run in order before the user is asked to confirm: employee files that use
            ' the area, then partitions of the area. Either one, if it finds rows, ends the
            ' handler without deleting.
            If GalteMex.oSJ_TABLA_LEGAJOS.SELECT_COUNT_CODIGO_AREA(iCOD_AREA) > 0 Then 'Existen legajos vinculados a la area que se quiere borrar
                Melrilia_Logger.MostrarError("Existen legajos vinclulados al área que quiere borrar.", "ARCHIVOS > AREAS > Borrar", "", Nothing)
                Exit Sub
            End If

            Using oConexion As SqlConnection = New SqlConnection(GalteMex.CADENA_CONEXION_SQLSERVER)
                oConexion.Open()
                ' COUNT(*) comes back as an Object from ExecuteScalar, so Convert.ToInt32 turns it
                ' into a number for the comparison.
                Using sql As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_AREAS_PARTICIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", oConexion)
                    sql.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.REGISTRO_CUIT)
                    sql.Parameters.AddWithValue("@CODIGO", dg1.CurrentRow.Cells("dgcCodigo").Value.ToString)
                    If Convert.ToInt32(sql.ExecuteScalar()) > 0 Then
                        MessageBox.Show("Existen particiones en esta Area.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                End Using
            End Using


            ' No is the default button (Button2). Because the test is <> No, only choosing Yes
            ' goes on to delete.
            If MessageBox.Show("Ha seleccionado Borrar el registro. Está seguro?", "ATENCION",
                  MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then


                ' The database row is deleted first. Removing the current grid row then deletes
                ' the matching DataRow through the BindingSource, so the local table follows
                ' without a re-query.
                GalteMex.oSJ_TABLA_AREAS.DELETE(iCOD_AREA)
                dg1.Rows.Remove(dg1.CurrentRow)
                MessageBox.Show("El registro se ha borrado.", "ATENCION",
                       MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
        End If
    End Sub

    Private Sub ModificarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarAreaToolStripButton.Click
        If TellaNo.oSeguridad.MODIFICAR(GalteMex.USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "AREAS") Then

            If dg1.CurrentRow Is Nothing Then
                MessageBox.Show("Seleccione un registro.", "ATENCION",
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim fPAR As frmSJ_Archivos_areas_grabar = My.Forms.frmSJ_Archivos_areas_grabar

            ' Takes the area's DataRow from the local table using a filter built from the grid's
            ' code. For example, code 5 gives "CODIGO = 5", and (0) takes the first match.
            Dim drow As DataRow = dtTABLA_AREAS.Select("CODIGO = " & dg1.CurrentRow.Cells("dgcCodigo").Value.ToString)(0)

            ' The code and current description are handed to the editing form before it opens, so
            ' the user edits the existing values.
            fPAR.PARAMETRO_CODIGO = drow("codigo")
            fPAR.txtDescripcion.Text = drow("descripcion").ToString
            fPAR.ShowDialog()

            If fPAR.CANCELADO = False Then
                Using oConexion As SqlConnection = New SqlConnection(GalteMex.CADENA_CONEXION_SQLSERVER)
                    oConexion.Open()
                    Dim oRegistro As SqlTransaction = oConexion.BeginTransaction()

                    ' The UPDATE is keyed by the form's PARAMETRO_CODIGO and commits at once.
                    GalteMex.oSJ_TABLA_AREAS.UPDATE(oRegistro, fPAR.PARAMETRO_CODIGO, fPAR.txtDescripcion.Text)

                    oRegistro.Commit()
                    ' The old row is removed from the grid, and AcceptChanges drops it from the
                    ' table for good. This keeps the row imported next from sitting beside a
                    ' deleted copy. AcceptChanges also accepts any other pending changes in the
                    ' table.
                    dg1.Rows.Remove(dg1.CurrentRow)
                    dtTABLA_AREAS.AcceptChanges()

                    Using dataAdapter As SqlDataAdapter = New SqlDataAdapter("SELECT * FROM SJ_TABLA_AREAS " +
                      "WHERE REGISTRO_CUIT = @REGISTRO_CUIT" &
                      " AND CODIGO = @CODIGO", oConexion)
                        dataAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.REGISTRO_CUIT)
                        ' The updated row is read back by the code in the form's txtCodigo and
                        ' imported. Find then repositions the grid on it.
                        dataAdapter.SelectCommand.Parameters.AddWithValue("@CODIGO", fPAR.txtCodigo.Text)
                        Dim dt As DataTable = New DataTable
                        dataAdapter.Fill(dt)
                        dtTABLA_AREAS.ImportRow(dt.Rows(0))
                        bsTABLA_AREAS.Position = bsTABLA_AREAS.Find("CODIGO", fPAR.txtCodigo.Text)

                    End Using
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION",
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Using

            End If
            fPAR.Dispose()
            fPAR = Nothing
        End If
    End Sub

    Private Sub NuevoParticionToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoParticionToolStripButton1.Click
        If TellaNo.oSeguridad.AGREGAR(GalteMex.USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "AREAS") Then

            If dg1.CurrentRow Is Nothing Then
                MessageBox.Show("Seleccione un registro.", "ATENCION",
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Dim fPAR As frmSJ_Archivos_areas_particiones_grabar = My.Forms.frmSJ_Archivos_areas_particiones_grabar
            ' The editing form receives the code of the area the new partition belongs to.
            fPAR.PARAMETRO_CODIGO_AREA = dg1.CurrentRow.Cells("dgcCodigo").Value
            fPAR.ShowDialog()
            If fPAR.cancelado = False Then
                Using oConexion As SqlConnection = New SqlConnection(GalteMex.CADENA_CONEXION_SQLSERVER)
                    oConexion.Open()

                    Dim oRegistro As SqlTransaction = oConexion.BeginTransaction()

                    ' The INSERT takes the area code, the partition code parsed as Int16 (with the
                    ' same range limit as area codes) and the description.
                    GalteMex.oSJ_TABLA_AREAS_PARTICIONES.INSERT(oRegistro, fPAR.PARAMETRO_CODIGO_AREA, Int16.Parse(fPAR.txtCodigo.Text), fPAR.txtDescripcion.Text)


                    oRegistro.Commit()

                    Dim strSQL As String =
                             "SELECT * " +
                             "FROM SJ_TABLA_AREAS_PARTICIONES " +
                             "WHERE REGISTRO_CUIT = @REGISTRO_CUIT" &
                             " AND CODIGO = @CODIGO" &
                             " AND CODIGO_PARTICION = @CODIGO_PARTICION"

                    Using dataAdapter As SqlDataAdapter = New SqlDataAdapter(strSQL, oConexion)
                        dataAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.REGISTRO_CUIT)
                        ' The new partition is identified by three keys: REGISTRO_CUIT, area code
                        ' and partition code.
                        dataAdapter.SelectCommand.Parameters.AddWithValue("@CODIGO", dg1.CurrentRow.Cells("dgcCodigo").Value.ToString)
                        dataAdapter.SelectCommand.Parameters.AddWithValue("@CODIGO_PARTICION", fPAR.txtCodigo.Text)
                        Dim dt As DataTable = New DataTable
                        dataAdapter.Fill(dt)

                        dtTABLA_AREAS_PARTICIONES.ImportRow(dt.Rows(0))

                        ' Find searches only CODIGO_PARTICION. That is enough because the table
                        ' holds only the current area's partitions.
                        bsTABLA_AREAS_PARTICIONES.Position = bsTABLA_AREAS_PARTICIONES.Find("CODIGO_PARTICION", fPAR.txtCodigo.Text)

                    End Using

                End Using

                MessageBox.Show("El registro ha sido grabado.", "ATENCION",
                MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
            fPAR.Dispose()
            fPAR = Nothing
        End If
    End Sub

    Private Sub ModificarParticionToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarParticionToolStripButton2.Click
        If TellaNo.oSeguridad.MODIFICAR(GalteMex.USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "AREAS") Then
            If dg1.CurrentRow Is Nothing Then
                MessageBox.Show("Seleccione un registro.", "ATENCION",
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Both grids need a current row: the area for the key, and the partition being edited.
            If dg2.CurrentRow Is Nothing Then
                MessageBox.Show("Seleccione un registro.", "ATENCION",
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim iCodArea As Int16 = dg1.CurrentRow.Cells("dgcCodigo").Value
            Dim iCodPart As Int16 = dg2.CurrentRow.Cells("dgcCodigo_particion").Value

            Dim fPAR As frmSJ_Archivos_areas_particiones_grabar = My.Forms.frmSJ_Archivos_areas_particiones_grabar

            ' Finds the local partition row by both codes. For example, area 3 and partition 7
            ' give the filter "CODIGO = 3 AND CODIGO_PARTICION = 7".
            Dim drow As DataRow = dtTABLA_AREAS_PARTICIONES.Select("CODIGO = " & iCodArea & " AND CODIGO_PARTICION = " & dg2.CurrentRow.Cells("dgcCodigo_particion").Value.ToString)(0)

            fPAR.PARAMETRO_CODIGO_AREA = iCodArea
            fPAR.PARAMETRO_CODIGO_PARTICION = iCodPart
            fPAR.txtDescripcion.Text = drow("descripcion").ToString
            fPAR.ShowDialog()
            If fPAR.cancelado = False Then
                Using oConexion As SqlConnection = New SqlConnection(GalteMex.CADENA_CONEXION_SQLSERVER)
                    oConexion.Open()
                    Dim oRegistro As SqlTransaction = oConexion.BeginTransaction()

                    ' The UPDATE takes the partition code from the form's txtCodigo, parsed as
                    ' Int16, together with the area code passed in.
                    GalteMex.oSJ_TABLA_AREAS_PARTICIONES.UPDATE(oRegistro, fPAR.PARAMETRO_CODIGO_AREA, Int16.Parse(fPAR.txtCodigo.Text), fPAR.txtDescripcion.Text)
                    oRegistro.Commit()
                    ' This follows the same remove, AcceptChanges and re-import pattern as the
                    ' area modify. The refreshed partition row replaces the old one in dg2.
                    dg2.Rows.Remove(dg2.CurrentRow)
                    dtTABLA_AREAS_PARTICIONES.AcceptChanges()
                    Using dataAdapter As SqlDataAdapter = New SqlDataAdapter("SELECT * " +
                              "FROM SJ_TABLA_AREAS_PARTICIONES " +
                              "WHERE SJ_TABLA_AREAS_PARTICIONES.REGISTRO_CUIT = @REGISTRO_CUIT" &
                              " AND SJ_TABLA_AREAS_PARTICIONES.CODIGO = @CODIGO" &
                              " AND SJ_TABLA_AREAS_PARTICIONES.CODIGO_PARTICION = @CODIGO_PARTICION", oConexion)
                        dataAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.REGISTRO_CUIT)
                        dataAdapter.SelectCommand.Parameters.AddWithValue("@CODIGO", fPAR.PARAMETRO_CODIGO_AREA)
                        dataAdapter.SelectCommand.Parameters.AddWithValue("@CODIGO_PARTICION", fPAR.txtCodigo.Text)
                        Dim dt As DataTable = New DataTable
                        dataAdapter.Fill(dt)
                        dtTABLA_AREAS_PARTICIONES.ImportRow(dt.Rows(0))
                        bsTABLA_AREAS_PARTICIONES.Position = bsTABLA_AREAS_PARTICIONES.Find("CODIGO_PARTICION", fPAR.txtCodigo.Text)

                    End Using
                End Using

                MessageBox.Show("El registro ha sido grabado.", "ATENCION",
                MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
            fPAR.Dispose()
            fPAR = Nothing
        End If
    End Sub

    Private Sub BorrarParticionToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarParticionToolStripButton3.Click
        If TellaNo.oSeguridad.BORRAR(GalteMex.USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "AREAS") Then

            If dg2.CurrentRow Is Nothing Then
                MessageBox.Show("Seleccione un registro.", "ATENCION",
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If MessageBox.Show("Ha seleccionado Borrar el registro. Está seguro?", "ATENCION",
                   MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then

                ' The keys come from the current rows of both grids. Unlike area deletion, no
                ' dependency check is made before the DELETE.
                GalteMex.oSJ_TABLA_AREAS_PARTICIONES.DELETE(dg1.CurrentRow.Cells("dgcCodigo").Value, dg2.CurrentRow.Cells("dgcCodigo_particion").Value)

                ' Removing the bound grid row deletes the partition from the local table, and dg2
                ' updates with no re-query.
                dg2.Rows.Remove(dg2.CurrentRow)
                MessageBox.Show("El registro se ha borrado.", "ATENCION",
                       MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
        End If
    End Sub

#End Region

#Region "Botones"


    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        ' Delegates to cmdSalir_Click so that both exit buttons and Escape share one close path.
        Call cmdSalir_Click(sender, e)
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub BuscarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#End Region

End Class
