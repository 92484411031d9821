' Lists the activity records of one year and month for the current REGISTRO_CUIT, and lets the
' user add, edit or delete them, each action gated by a permission check on "LIQUIDACION IVA /
' ARCHIVOS / ACTIVIDADES". Load fills dtRegistros once and binds it through bsRegistros. Add and
' edit collect values in the frmLI_Movimientos_periodos_actividades_grabar dialog, write them in a
' committed transaction, then re-read only the affected record and merge it into dtRegistros
' instead of reloading the whole table. Delete removes the record in the database and then drops
' the matching local row.
Imports System.Data.SqlClient
Imports GalteMex
Imports TellaNo

Public Class frmLI_Movimientos_periodos_actividades

    ''' <summary>
    ''' Year and month that filter every query here; the caller must set both before the form loads,
    ''' because Load reads them.
    ''' </summary>
    Public PARAMETRO_ANIO As Int16
    Public PARAMETRO_MES As Int16

    ''' <summary>
    ''' Local copy of the period's rows; add and edit import rows into it, and delete removes rows
    ''' from it.
    ''' </summary>
    Dim dtRegistros As New DataTable()
    Dim bsRegistros As New BindingSource

    Public Sub New()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregar cualquier inicialización después de la llamada a InitializeComponent().

        'Visualizar las columnas de f_alta,f_modi y usuario, si el operador pertenece al grupo SUPERVISORES
        If OSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") Then
            dgcf_alta.Visible = True
            dgcf_modi.Visible = True
            dgcUsuario.Visible = True
        Else
            dgcf_alta.Visible = False
            dgcf_modi.Visible = False
            dgcUsuario.Visible = False
        End If

    End Sub

    Private Sub frmArchivos_actividades_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cSentenciaSQL As String
        ' The filter combines the global REGISTRO_CUIT with the two period parameters, so only one
        ' company's records for one month are loaded.
        cSentenciaSQL = oLI_PERIODOS_ACTIVIDADES.SQL & " WHERE LI_PERIODOS_ACTIVIDADES.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_PERIODOS_ACTIVIDADES.ANIO = " & PARAMETRO_ANIO & " AND LI_PERIODOS_ACTIVIDADES.MES = " & PARAMETRO_MES

        Using dta As New SqlDataAdapter(cSentenciaSQL, CADENA_CONEXION_SQLSERVER)

            dta.Fill(dtRegistros)

            bsRegistros.DataSource = dtRegistros
            ' Sorting by REGISTRO keeps rows imported later in key order and lets Find locate them
            ' by that key.
            bsRegistros.Sort = "REGISTRO"
            ' With AutoGenerateColumns off, only the columns defined on dg are shown, not every
            ' column the query returns.
            dg.AutoGenerateColumns = False
            dg.DataSource = bsRegistros

        End Using


    End Sub

    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Dim mTransaccion As SqlTransaction
        Dim frm As frmLI_Movimientos_periodos_actividades_grabar
        Dim cSentenciaSQL As String

        If oSeguridad.AGREGAR(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "ACTIVIDADES") Then

            ' My.Forms gives the default instance, so its fields are set again on each use before
            ' ShowDialog.
            frm = My.Forms.frmLI_Movimientos_periodos_actividades_grabar
            frm.PARAMETRO_ANIO = PARAMETRO_ANIO
            frm.PARAMETRO_MES = PARAMETRO_MES

            frm.ShowDialog()

            If Not (frm.CANCELADO) Then

                Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cnn.Open()
                    mTransaccion = cnn.BeginTransaction

                    ' Decimal.Parse or a failed INSERT throws before Commit; leaving the Using
                    ' block then disposes the connection, which rolls back the open transaction.
                    oLI_PERIODOS_ACTIVIDADES.INSERT(mTransaccion, frm.PARAMETRO_ANIO, frm.PARAMETRO_MES, CInt(frm.txtRegistro_actividad.SelectedValue), CType(CShort(frm.txtTipo_regimen_iibb.SelectedValue), mLI_TIPOS.LI_TiposRegimenIIBBENUM), Decimal.Parse(frm.txtPorcentaje_iibb_inscripto.Text), Decimal.Parse(frm.txtPorcentaje_iibb_otros.Text))

                    mTransaccion.Commit()

                End Using

                'Realizar una consulta con los datos ingresados (para optimizar el tiempo de ejecucion en lugar de hacer un ReQuery() del data adapter con todos los datos de la tabla)
                cSentenciaSQL = oLI_PERIODOS_ACTIVIDADES.SQL & " WHERE LI_PERIODOS_ACTIVIDADES.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_PERIODOS_ACTIVIDADES.ANIO = " & PARAMETRO_ANIO & " AND LI_PERIODOS_ACTIVIDADES.MES = " & PARAMETRO_MES & " AND LI_PERIODOS_ACTIVIDADES.REGISTRO = " & frm.txtRegistro_actividad.SelectedValue.ToString
                Using dta As New SqlDataAdapter(cSentenciaSQL, CADENA_CONEXION_SQLSERVER)
                    Dim dtConsulta As New DataTable
                    dta.Fill(dtConsulta)
                    dtRegistros.ImportRow(dtConsulta.Rows(0))
                    ' Moves the current position to the inserted record so the user sees what was
                    ' saved.
                    bsRegistros.Position = bsRegistros.Find("REGISTRO", frm.txtRegistro_actividad.SelectedValue)
                End Using
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

            End If

            'Dispose form
            frm.Dispose()
            frm = Nothing


        End If

    End Sub

    Private Sub ModificarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton.Click
        Dim mTransaccion As SqlTransaction
        Dim frm As frmLI_Movimientos_periodos_actividades_grabar
        Dim cSentenciaSQL As String
        Dim nRegistro As Integer

        If oSeguridad.MODIFICAR(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "ACTIVIDADES") Then

            If dg.CurrentRow Is Nothing Then
                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The key is read before the dialog opens, and the UPDATE uses it rather than anything
            ' chosen in the dialog.
            nRegistro = CInt(dg.CurrentRow.Cells("dgcRegistro").Value)
            frm = My.Forms.frmLI_Movimientos_periodos_actividades_grabar
            frm.PARAMETRO_ANIO = PARAMETRO_ANIO
            frm.PARAMETRO_MES = PARAMETRO_MES
            ' PARAMETRO_REGISTRO tells the dialog which record is being edited.
            frm.PARAMETRO_REGISTRO = nRegistro

            frm.ShowDialog()

            If Not (frm.CANCELADO) Then

                Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cnn.Open()
                    mTransaccion = cnn.BeginTransaction

                    oLI_PERIODOS_ACTIVIDADES.UPDATE(mTransaccion, PARAMETRO_ANIO, PARAMETRO_MES, nRegistro, CType(CShort(frm.txtTipo_regimen_iibb.SelectedValue), mLI_TIPOS.LI_TiposRegimenIIBBENUM), Decimal.Parse(frm.txtPorcentaje_iibb_inscripto.Text), Decimal.Parse(frm.txtPorcentaje_iibb_otros.Text))

                    mTransaccion.Commit()

                End Using

                'Borrar la fila
                dg.Rows.Remove(dg.CurrentRow)

                'Realizar una consulta con los datos modificados (para optimizar el tiempo de ejecucion en lugar de hacer un ReQuery() del data adapter con todos los datos de la tabla)
                cSentenciaSQL = oLI_PERIODOS_ACTIVIDADES.SQL & " WHERE LI_PERIODOS_ACTIVIDADES.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_PERIODOS_ACTIVIDADES.ANIO = " & PARAMETRO_ANIO & " AND LI_PERIODOS_ACTIVIDADES.MES = " & PARAMETRO_MES & " AND LI_PERIODOS_ACTIVIDADES.REGISTRO = " & frm.txtRegistro_actividad.SelectedValue.ToString
                Using dta As New SqlDataAdapter(cSentenciaSQL, CADENA_CONEXION_SQLSERVER)
                    Dim dtConsulta As New DataTable
                    dta.Fill(dtConsulta)
                    dtRegistros.ImportRow(dtConsulta.Rows(0))
                    ' Repositions on nRegistro, so the edited record stays selected after being
                    ' re-imported.
                    bsRegistros.Position = bsRegistros.Find("REGISTRO", nRegistro)
                End Using

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

            End If

            'Dispose form
            frm.Dispose()
            frm = Nothing


        End If


    End Sub

    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click
        Dim mTransaccion As SqlTransaction
        Dim nRegistro As Integer

        If oSeguridad.BORRAR(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "ACTIVIDADES") Then

            If IsNothing(dg.CurrentRow) Then
                MessageBox.Show("No seleccionó el registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            nRegistro = CInt(dg.CurrentRow.Cells("dgcRegistro").Value)

            ' Button2 (No) is the default answer, so pressing Enter cancels the deletion.
            If MessageBox.Show("Ha seleccionado Borrar el registro. Está seguro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

            Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cnn.Open()

                mTransaccion = cnn.BeginTransaction
                oLI_PERIODOS_ACTIVIDADES.DELETE(mTransaccion, PARAMETRO_ANIO, PARAMETRO_MES, nRegistro)

                mTransaccion.Commit()

            End Using

            'Borrar la fila
            dg.Rows.Remove(dg.CurrentRow)
            ' Removing the row only marks its DataRow as Deleted; AcceptChanges discards it,
            ' because the database delete is already committed.
            dtRegistros.AcceptChanges()

            MessageBox.Show("El registro se ha borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

        End If

    End Sub

    ''' <summary>
    ''' The toolbar exit button and cmdSalir share one close path.
    ''' </summary>
    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        cmdSalir_Click(sender, e)
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click

        Me.Close()

    End Sub

End Class
