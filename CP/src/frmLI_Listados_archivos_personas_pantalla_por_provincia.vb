Imports GalteMex

''' <summary>
''' Shows the province rows in dg1 and, for the province row the user enters, the matching persons
''' in dg2, with a row count in the status bar; callers set dtDATAGRID1 and PARAMETRO_WHERE before
''' the form loads.
''' </summary>
Public Class frmLI_Listados_archivos_personas_pantalla_por_provincia
    ''' <summary>
    ''' SQL condition appended after AND to both person queries in dg1_RowEnter, so it must be a
    ''' non-empty, valid boolean expression.
    ''' </summary>
    Public PARAMETRO_WHERE As String

    ''' <summary>
    ''' Province rows bound to dg1 on load; they must be assigned before the form loads.
    ''' </summary>
    Public dtDATAGRID1 As DataSetListados_archivos_personas.TIPOS_PROVINCIASDataTable
    ''' <summary>
    ''' Reused for every row entered: its rows are cleared and refilled instead of creating a new
    ''' table, so the columns from the first fill persist.
    ''' </summary>
    Dim dtDATAGRID2 As New DataTable

    Private Sub frmListadosArchivosClientes_pantalla_por_provincia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        dg1.AutoGenerateColumns = False
        ' Columns are not generated, so dg1 shows only its designer columns, including dgc1Codigo,
        ' which is read in RowEnter.
        dg1.DataSource = dtDATAGRID1
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on each row change and queries the database once per entered row.
    ''' </summary>
    Private Sub dg1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.RowEnter
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            '-------------------------------------------------------------------------------------------------------------------------
            ' CARGO SEGUNDO DATA GRID
            '-------------------------------------------------------------------------------------------------------------------------
            If CType(dg1.Rows(e.RowIndex).Cells("dgc1Codigo").Value, Int16) <> Int16.MinValue Then

                ' Keeps only persons in the entered province who have at least one invoice row for
                ' the current REGISTRO_CUIT with a matching document type and number.
                Dim sSQL As String = oLI_TABLA_PERSONAS.SQL & _
                                     " WHERE EXISTS (SELECT TOP 1 * FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND TIPO_DOCUMENTO = LI_TABLA_PERSONAS.TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = LI_TABLA_PERSONAS.NUMERO_DOCUMENTO)" & _
                                     " AND LI_TABLA_PERSONAS.CODIGO_PROVINCIA = @CODIGO_PROVINCIA AND " & PARAMETRO_WHERE

                Using da As New SqlClient.SqlDataAdapter(sSQL, cn)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO_PROVINCIA", CType(dg1.Rows(e.RowIndex).Cells("dgc1Codigo").Value, Int16))

                    dtDATAGRID2.Rows.Clear()
                    da.Fill(dtDATAGRID2)

                    Dim bs As New BindingSource
                    bs.DataSource = dtDATAGRID2
                    ' Sorting through the BindingSource needs the query to return a NOMBRE column.
                    bs.Sort = "NOMBRE"

                    dg2.AutoGenerateColumns = False
                    dg2.DataSource = bs

                End Using

            Else

                '-------------------------------------------------------------------------------------------------------------------------
                ' CARGO TODO LO QUE NO TIENE PROVINCIA
                '-------------------------------------------------------------------------------------------------------------------------
                Dim sSQL As String = oLI_TABLA_PERSONAS.SQL & " WHERE NOT EXISTS (SELECT * FROM LI_TIPOS_PROVINCIA AS P WHERE P.CODIGO = LI_TABLA_PERSONAS.CODIGO_PROVINCIA) AND " & PARAMETRO_WHERE

                Using da As New SqlClient.SqlDataAdapter(sSQL, cn)
                    dtDATAGRID2.Rows.Clear()
                    da.Fill(dtDATAGRID2)

                    Dim bs As New BindingSource
                    bs.DataSource = dtDATAGRID2
                    bs.Sort = "NOMBRE"

                    dg2.AutoGenerateColumns = False
                    dg2.DataSource = bs

                End Using


            End If


        End Using

        '----------------------------------------------------------------------------------------------------------------------------
        Totaliza()

    End Sub

    Sub Totaliza()

        ' Counts the rows dg2 currently shows, as bound by the last RowEnter.
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg2.Rows.Count.ToString


    End Sub


End Class
