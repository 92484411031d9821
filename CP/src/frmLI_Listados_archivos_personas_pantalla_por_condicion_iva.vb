Imports GalteMex

Public Class frmLI_Listados_archivos_personas_pantalla_por_condicion_iva

    ''' <summary>
    ''' Condition text appended after a trailing "AND" in the row query, so it must be a complete,
    ''' non-empty SQL condition.
    ''' </summary>
    Public PARAMETRO_WHERE As String
    ''' <summary>
    ''' Must be assigned by the caller before the form loads, because Load binds it to the first
    ''' grid.
    ''' </summary>
    Public dtDATAGRID1 As DataSetListados_archivos_personas.TIPOS_CONDICON_IVADataTable
    ''' <summary>
    ''' Kept across row changes; its rows are cleared before each fill so the second grid lists only
    ''' the entered row's persons.
    ''' </summary>
    Dim dtDATAGRID2 As New DataTable

    Private Sub frmListadosArchivosClientes_pantalla_por_condicion_iva_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        dg1.AutoGenerateColumns = False
        dg1.DataSource = dtDATAGRID1
    End Sub
    Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reloads persons who have at least one invoice under REGISTRO_CUIT and whose IVA condition
    ''' matches the entered row's dgc1Tipo cell.
    ''' </summary>
    Private Sub dg1_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.RowEnter
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Dim SQL As String = oLI_TABLA_PERSONAS.SQL & " WHERE EXISTS (SELECT TOP 1 * FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND TIPO_DOCUMENTO = LI_TABLA_PERSONAS.TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = LI_TABLA_PERSONAS.NUMERO_DOCUMENTO) AND LI_TABLA_PERSONAS.TIPO_CONDICION_IVA = @TIPO_CONDICION_IVA AND " & PARAMETRO_WHERE
            Using da As New SqlClient.SqlDataAdapter(SQL, cnn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", CStr(REGISTRO_CUIT))
                da.SelectCommand.Parameters.AddWithValue("@TIPO_CONDICION_IVA", dg1.Rows(e.RowIndex).Cells("dgc1Tipo").Value.ToString)
                dtDATAGRID2.Rows.Clear()
                da.Fill(dtDATAGRID2)
                Dim bs As New BindingSource
                bs.DataSource = dtDATAGRID2
                ' Sorting requires the query result to contain a NOMBRE column.
                bs.Sort = "NOMBRE"
                dg2.AutoGenerateColumns = False
                dg2.DataSource = bs
            End Using
        End Using
        ' Called after binding so the label counts the freshly loaded rows.
        Totaliza()
    End Sub

    Sub Totaliza()
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg2.Rows.Count.ToString
    End Sub
End Class
