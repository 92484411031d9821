Imports System.Data.SqlClient
Imports Melrilia_Logger.Module1
Imports GalteMex
Imports GalteMex.oCG_ASIENTOS
Imports GalteMex.Module1

Public Class frmCG_Movimientos_asientos

#Region "INICIALIZACION"

    ''' <summary>
    ''' Rows shown in the grid, shared by every handler: filled in the constructor, refilled after
    ''' saves and searches, and patched row by row with ImportRow after single-record changes.
    ''' </summary>
    Private dtREGISTROS As New DataTable
    ''' <summary>
    ''' The grid binds to this source, not to the table, so the NUMERO sort and the txtBuscar text
    ''' filter are applied here, and Find/Position here decide which row is current.
    ''' </summary>
    Private bsREGISTROS As New BindingSource
    ''' <summary>
    ''' Query used for every later refresh of dtREGISTROS; the constructor sets it, and a search
    ''' replaces it, so refreshes after New or Modify keep the search conditions.
    ''' </summary>
    Private SQL_MOSTRADO As String = ""

#End Region

#Region "INICIO"

    ''' <summary>
    ''' Everything runs before the form is shown: column visibility is set by group membership, then
    ''' the table is filled once and bound.
    ''' </summary>
    Sub New()

        ' Llamada necesaria para diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        If oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") Then
            ' Only members of the SUPERVISORES group see the dgcF_alta, dgcF_modi and dgcUsuario
            ' columns; everyone else has them hidden.
            dgcF_alta.Visible = True
            dgcF_modi.Visible = True
            dgcUsuario.Visible = True
        Else
            dgcF_alta.Visible = False
            dgcF_modi.Visible = False
            dgcUsuario.Visible = False
        End If


        ' Rows are limited to the current REGISTRO_CUIT and the open CG_EJERCICIO, so a new
        ' company or year needs a new form.
        SQL_MOSTRADO = oCG_ASIENTOS.SQL(10000) & " WHERE CG_ASIENTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & _
            " AND CG_ASIENTOS.EJERCICIO = " & CG_EJERCICIO & " ORDER BY FECHA DESC"

        'abro el dataadapter
        Using da As New SqlDataAdapter(SQL_MOSTRADO, CADENA_CONEXION_SQLSERVER)
            da.Fill(dtREGISTROS)
        End Using

        bsREGISTROS.DataSource = dtREGISTROS
        ' This sort overrides the ORDER BY FECHA DESC of the query for display, so the grid is
        ' ordered by NUMERO.
        bsREGISTROS.Sort = "NUMERO"

        ' With AutoGenerateColumns off, only the designer columns exist, and the cell lookups by
        ' name (dgcRegistro, dgcEjercicio) depend on them.
        dg.AutoGenerateColumns = False
        dg.DataSource = bsREGISTROS

    End Sub

    Private Sub frmCG_Movimientos_asientos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Top = 0
        Left = 0
        WindowState = FormWindowState.Maximized
        ' Shows the initial row count once the constructor has filled the table.
        TOTALIZA()
    End Sub

    ''' <summary>
    ''' The edit dialog is opened without setting PARAMETRO_REGISTRO, and after a save it reports
    ''' the new record's REGISTRO, which is then selected.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click

        With frmCG_Movimientos_asientos_grabar
            .ShowDialog()


            If .CANCELADO = False Then

                'ACTUALIZO LA GRILLA 
                Using da As New SqlDataAdapter(SQL_MOSTRADO, CADENA_CONEXION_SQLSERVER)
                    ' Fill appends to the existing rows, so clearing first keeps each record from
                    ' appearing twice after the refresh.
                    dtREGISTROS.Clear()
                    da.Fill(dtREGISTROS)
                End Using

                'SI EL REGISTRO NO SE AGREGO A LA GRILLA ENTONCES SE AGREGA
                If dtREGISTROS.Select("REGISTRO = " & .PARAMETRO_REGISTRO).Count = 0 Then

                    'BUSCO EL REGISTRO RECIEN AGREGADO
                    Dim STR_SQL As String = oCG_ASIENTOS.SQL(Integer.MinValue) & " WHERE CG_ASIENTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND CG_ASIENTOS.EJERCICIO = " & CG_EJERCICIO & _
                        " AND CG_ASIENTOS.REGISTRO = " & .PARAMETRO_REGISTRO

                    'creo un dataadapter' 
                    Using datapater As New SqlDataAdapter(STR_SQL, CADENA_CONEXION_SQLSERVER)
                        ' When SQL_MOSTRADO holds search conditions that exclude the new record,
                        ' it is fetched alone so the user still sees what was saved.
                        Dim tabla As New DataTable
                        datapater.Fill(tabla)
                        ' ImportRow copies the values into dtREGISTROS by column name, so both
                        ' queries must come from the same oCG_ASIENTOS.SQL column list.
                        dtREGISTROS.ImportRow(tabla.Rows(0))
                    End Using

                End If


                ' Find searches the sorted and filtered view, and setting Position makes that row
                ' current in the grid.
                bsREGISTROS.Position = bsREGISTROS.Find("REGISTRO", .PARAMETRO_REGISTRO)

                'MARCO EN LA BARRA EL TOTAL DE REGISTROS
                TOTALIZA()
            End If

            ' Disposed only after CANCELADO and PARAMETRO_REGISTRO have been read.
            .Dispose()
        End With


    End Sub


    Private Sub TOTALIZA()
        ' Counts rows of the table, not of the filtered view, so typing in txtBuscar does not
        ' change the number shown.
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dtREGISTROS.Rows.Count.ToString
    End Sub

    Private Sub ModificarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton.Click

        ' Modify, Delete and the two menu actions all require a selected row and an entry of the
        ' open year before touching the database.
        If dg.CurrentRow Is Nothing Then
            MostrarError("Seleccione un registro.", "MOVIMIENTOS > ASIENTOS > Modificar", "", Nothing)
            Exit Sub
        End If

        ' Cell values are converted implicitly to Integer and Int16 by the declared types.
        Dim REGISTRO As Integer = dg.CurrentRow.Cells("dgcRegistro").Value
        Dim EJERCICIO As Int16 = dg.CurrentRow.Cells("dgcEjercicio").Value

        ' Entries of a year other than the open CG_EJERCICIO are refused.
        If EJERCICIO <> CG_EJERCICIO Then
            MostrarError("El registro no corresponde al ejercicio " & CG_EJERCICIO & " que es el que está actualmente abierto.", "MOVIMIENTOS > ASIENTOS > Modificar", "", Nothing)
            Exit Sub
        End If



        With frmCG_Movimientos_asientos_grabar
            ' Setting PARAMETRO_REGISTRO tells the dialog which entry to load; the refresh below
            ' mirrors the one in New.
            .PARAMETRO_REGISTRO = REGISTRO
            .ShowDialog()


            If .CANCELADO = False Then

                'ACTUALIZO LA GRILLA 
                Using da As New SqlDataAdapter(SQL_MOSTRADO, CADENA_CONEXION_SQLSERVER)
                    dtREGISTROS.Clear()
                    da.Fill(dtREGISTROS)
                End Using

                'SI EL REGISTRO NO SE AGREGO A LA GRILLA ENTONCES SE AGREGA
                If dtREGISTROS.Select("REGISTRO = " & REGISTRO).Count = 0 Then

                    'BUSCO EL REGISTRO RECIEN AGREGADO
                    Dim STR_SQL As String = oCG_ASIENTOS.SQL(Integer.MinValue) & " WHERE CG_ASIENTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND CG_ASIENTOS.EJERCICIO = " & CG_EJERCICIO & _
                        " AND CG_ASIENTOS.REGISTRO = " & REGISTRO

                    'creo un dataadapter' 
                    Using datapater As New SqlDataAdapter(STR_SQL, CADENA_CONEXION_SQLSERVER)
                        Dim datatable As New DataTable
                        datapater.Fill(datatable)
                        dtREGISTROS.ImportRow(datatable.Rows(0))
                    End Using

                End If

                ' Reselects the edited entry after the table was refilled, because Clear resets
                ' the current row.
                bsREGISTROS.Position = bsREGISTROS.Find("REGISTRO", REGISTRO)
            End If


            .Dispose()
        End With

    End Sub

    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click

        If dg.CurrentRow Is Nothing Then
            MostrarError("Seleccione un registro.", "MOVIMIENTOS > ASIENTOS > Modificar", "", Nothing)
            Exit Sub
        End If


        Dim REGISTRO As Integer = dg.CurrentRow.Cells("dgcRegistro").Value
        Dim EJERCICIO As Int16 = dg.CurrentRow.Cells("dgcEjercicio").Value

        'SALVO QUE SEA EL TIPO SIN GENERACION 
        If oCG_ASIENTOS.SELECT_TIPO_AUTOMATICO(REGISTRO) = mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.RetencionesSufridas Or _
       oCG_ASIENTOS.SELECT_TIPO_AUTOMATICO(REGISTRO) = mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.RetencionesPracticadas Or _
       oCG_ASIENTOS.SELECT_TIPO_AUTOMATICO(REGISTRO) = mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.COMPRAS Or _
       oCG_ASIENTOS.SELECT_TIPO_AUTOMATICO(REGISTRO) = mCG_TIPOS.CG_TiposAsientoAutomaticoENUM.VENTAS Then

            'ESTOS ASIENTOS NO SE GENERARON DESDE MANUALES SINO DESDE AUTOMATICOS
            'POR ESO AVISAMOS ANTES DE BORRARLOS

            MostrarError("Estos asientos han sido generados automáticamente. Elimine el registro desde ""Asientos automáticos de compras y ventas""", "MOVIMIENTOS > ASIENTOS > Borrar", "", Nothing)
            ' Entries whose automatic type is RetencionesSufridas, RetencionesPracticadas, COMPRAS
            ' or VENTAS are refused here; the message tells the user to delete them from the
            ' automatic entries screen.
            Exit Sub
        End If

        If EJERCICIO <> CG_EJERCICIO Then
            MostrarError("El registro no corresponde al ejercicio " & CG_EJERCICIO & " que es el que está actualmente abierto.", "MOVIMIENTOS > ASIENTOS > Modificar", "", Nothing)
            Exit Sub
        End If

        ' Button2 (No) is the default, so pressing Enter does not delete.
        If MessageBox.Show("Está seguro que desea borrar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' If DELETE throws, Commit is never reached, and disposing the connection rolls the
            ' open transaction back.
            Dim Trans As SqlTransaction = cn.BeginTransaction
            oCG_ASIENTOS.DELETE(Trans, REGISTRO)
            Trans.Commit()
        End Using

        ' Removing the bound grid row marks the underlying DataRow as deleted; AcceptChanges then
        ' drops it from Rows, so TOTALIZA shows one row fewer.
        dg.Rows.Remove(dg.CurrentRow)
        dtREGISTROS.AcceptChanges()

        'MARCO EN LA BARRA EL TOTAL DE REGISTROS
        TOTALIZA()

        MessageBox.Show("El registro ha sido borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)


    End Sub


    Private Sub SalirToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Close()
    End Sub

    Private Sub frmCG_Movimientos_asientos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape routes to the same Close as the exit button.
        If e.KeyCode = Keys.Escape Then SalirToolStripButton_Click(sender, e)
    End Sub


    Private Sub BuscarToolStripDropDownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarToolStripDropDownButton.Click


        With frmCG_Buscar_asientos1
            ' The search dialog supplies SQL_WHERE, which is joined with AND after the company and
            ' year conditions.
            .ShowDialog()

            If .CANCELADO = False Then
                ' Clearing txtBuscar fires TextChanged, so the filter becomes TEXTO_BUSCAR LIKE
                ' '%%', which drops the previous text filter.
                txtBuscar.Text = ""
                dtREGISTROS.Rows.Clear()

                Using dbCount = New SqlConnection(CADENA_CONEXION_SQLSERVER)

                    dbCount.Open()

                    ' SQL_MOSTRADO is overwritten here, so the next refresh after New or Modify
                    ' reruns this search instead of the initial query; it has no ORDER BY, and the
                    ' NUMERO sort of the binding source still applies.
                    SQL_MOSTRADO = oCG_ASIENTOS.SQL(Integer.MinValue) & " WHERE CG_ASIENTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & _
                    " AND CG_ASIENTOS.EJERCICIO = " & CG_EJERCICIO & " AND " & .SQL_WHERE


                    'cargo el dataadapter y la DataTable
                    Using oDataAdapter As New SqlDataAdapter(SQL_MOSTRADO, dbCount)

                        dtREGISTROS.Rows.Clear()

                        oDataAdapter.Fill(dtREGISTROS)

                        'MARCO EN LA BARRA EL TOTAL DE REGISTROS
                        TOTALIZA()

                        ' Counts grid rows, i.e. the filtered view, after the fill.
                        If dg.Rows.Count = 0 Then
                            MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End Using
                End Using
            End If

            .Dispose()
        End With

    End Sub

    Private Sub CambiarTipoAutomáticoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CambiarTipoAutomáticoToolStripMenuItem.Click


        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim REGISTRO As Integer = dg.CurrentRow.Cells("dgcRegistro").Value
        Dim EJERCICIO As Int16 = dg.CurrentRow.Cells("dgcEjercicio").Value

        If EJERCICIO <> CG_EJERCICIO Then
            MostrarError("El registro no corresponde al ejercicio " & CG_EJERCICIO & " que es el que está actualmente abierto.", "MOVIMIENTOS > ASIENTOS > Modificar", "", Nothing)
            Exit Sub
        End If

        ' The current automatic type is passed in so the picker can start from it.
        Dim TIPO As mCG_TIPOS.CG_TiposAsientoAutomaticoENUM = oCG_ASIENTOS.SELECT_TIPO_AUTOMATICO(REGISTRO)

        oBuscar_tipo_asiento_automatico.Buscar(TIPO)

        ' A TIPO_AUTOMATICO of 0 is taken as no choice made, and nothing is updated.
        If oBuscar_tipo_asiento_automatico.TIPO_AUTOMATICO = 0 Then
            Exit Sub
        Else
            TIPO = oBuscar_tipo_asiento_automatico.TIPO_AUTOMATICO
        End If

        Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Dim trans As SqlTransaction = cn.BeginTransaction
            oCG_ASIENTOS.UPDATE_TIPO_AUTOMATICO(trans, REGISTRO, TIPO)
            trans.Commit()
        End Using


        ' The stale row is removed before the refreshed copy is imported, so the grid does not
        ' list the entry twice.
        dg.Rows.Remove(dg.CurrentRow)

        'hago un datadapter para traerme el registro actual
        Using da As New SqlDataAdapter(oCG_ASIENTOS.SQL(Integer.MinValue) & " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO", REGISTRO)

            Dim DT As New DataTable
            da.Fill(DT)
            dtREGISTROS.ImportRow(DT.Rows(0))
            bsREGISTROS.Position = bsREGISTROS.Find("REGISTRO", REGISTRO)
        End Using

    End Sub

    Private Sub FechaDeOrígenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FechaDeOrígenToolStripMenuItem.Click

        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim REGISTRO As Integer = dg.CurrentRow.Cells("dgcRegistro").Value
        Dim EJERCICIO As Int16 = dg.CurrentRow.Cells("dgcEjercicio").Value

        If EJERCICIO <> CG_EJERCICIO Then
            MostrarError("El registro no corresponde al ejercicio " & CG_EJERCICIO & " que es el que está actualmente abierto.", "MOVIMIENTOS > ASIENTOS > Modificar", "", Nothing)
            Exit Sub
        End If

        With frmCG_Movimientos_asientos_actualizar_fecha_orignen

            ' The dialog's text box is prefilled with the stored origin date in dd/MM/yyyy form.
            .txtFecha.Text = Format(oCG_ASIENTOS.SELECT_FECHA_ORIGEN(REGISTRO), "dd/MM/yyyy")


            .ShowDialog()

            If .CANCELADO = False Then

                ' DateTime.Parse reads the text with the current culture, so the dd/MM/yyyy text
                ' is read day first only under a culture that puts the day before the month.
                Dim FECHA As DateTime = DateTime.Parse(.txtFecha.Text)
                Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()

                    Dim trans As SqlTransaction = cn.BeginTransaction
                    oCG_ASIENTOS.UPDATE_FECHA_ORIGEN(trans, REGISTRO, FECHA)
                    trans.Commit()

                    ' Removal, refetch and reselection happen inside the connection block, after
                    ' the commit, following the same pattern as the automatic-type change.
                    dg.Rows.Remove(dg.CurrentRow)

                    'hago un datadapter para traerme el registro actual
                    Using da As New SqlDataAdapter(oCG_ASIENTOS.SQL(Integer.MinValue) & " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", CADENA_CONEXION_SQLSERVER)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        da.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO", REGISTRO)

                        Dim DT As New DataTable
                        da.Fill(DT)
                        dtREGISTROS.ImportRow(DT.Rows(0))
                        bsREGISTROS.Position = bsREGISTROS.Find("REGISTRO", REGISTRO)
                    End Using

                    ' Confirms the update only after the row has been reloaded.
                    MostrarInformacion("El registro ha sido actualizado.", "MOVIMIENTOS > ASIENTOS > ACTUALIZAR > Fecha de orígen")

                End Using

            End If

            .Dispose()
        End With

    End Sub

    Private Sub txtBuscar_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBuscar.TextChanged
        ' Filters on the TEXTO_BUSCAR column with a DataColumn expression; for example, typing 50%
        ' gives TEXTO_BUSCAR LIKE '%50[%]%'.
        Dim Filtro As String = "TEXTO_BUSCAR LIKE '%" & EscaparLike(txtBuscar.Text) & "%'"
        bsREGISTROS.Filter = Filtro
    End Sub

    ''' <summary>
    ''' Makes user text literal inside a DataColumn LIKE pattern: the wildcards * and % and the
    ''' brackets are each wrapped in brackets, and a quote is doubled so it cannot end the string
    ''' literal; for example, A'B becomes A''B and [x] becomes [[]x[]].
    ''' </summary>
    Private Function EscaparLike(ByVal texto As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In texto
            Select Case c
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(c).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString
    End Function

    Private Sub txtBuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBuscar.KeyPress
        ' Each typed character is handed to Module1.KeyPressed with KeyPressedEnum.Mayusculas
        ' before the TextBox handles it.
        Module1.KeyPressed(e, Module1.KeyPressedEnum.Mayusculas)
    End Sub

#End Region

End Class
