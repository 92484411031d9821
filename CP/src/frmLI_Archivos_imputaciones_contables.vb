' Loads the imputation types of four concepts (VENTAS, COMPRAS, RETENCIONES SUFRIDAS, RETENCIONES
' PRACTICADAS) with each type's current code. Each concept goes into its own typed table of ds and
' is shown in its own grid through a BindingSource sorted by TIPO. The constructor does all the
' loading over one connection, and the user then edits codes in the grids. Each concept has its
' own save button, which ends grid editing, opens a transaction, calls DELETE for that concept,
' calls INSERT once per row and commits. Escape closes the form, and Delete clears the current
' code in the sales and purchase grids.
Imports GalteMex

Public Class frmLI_Archivos_imputaciones_contables

    ''' <summary>
    ''' Holds one table per concept; the save handlers iterate these same rows, so grid edits reach
    ''' the database only through this dataset.
    ''' </summary>
    Private ds As New DataSetLI_Archivos_imputaciones_contables
    ''' <summary>
    ''' One BindingSource per grid, wired in the constructor; its Sort orders only the view, not the
    ''' row order in ds that the save loops walk.
    ''' </summary>
    Private bsVentas As New BindingSource
    Private bsCompras As New BindingSource
    Private bsRetenciones_sufridas As New BindingSource
    Private bsRetenciones_practicadas As New BindingSource
    ''' <summary>
    ''' InitializeComponent has to run before the loading below because the four grids it binds are
    ''' created there.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()


        ' Consulto las imputaciones actuales del concepto
        Dim SQL_Tipos As String = _
            "SELECT " & vbCrLf & _
            "             TIPO," & vbCrLf & _
            "             DESCRIPCION AS DESCRIPCION_TIPO, " & vbCrLf & _
            "             COMENTARIOS AS COMENTARIOS_TIPO," & vbCrLf & _
            "             (" & vbCrLf & _
            "             SELECT CODIGO " & vbCrLf & _
            "             FROM LI_TABLA_IMPUTACIONES_CONTABLES " & vbCrLf & _
            "             WHERE " & vbCrLf & _
            "             REGISTRO_CUIT = @REGISTRO_CUIT AND " & vbCrLf & _
            "             CONCEPTO = LI_TIPOS_IMPUTACION_CONTABLE.CONCEPTO AND " & vbCrLf & _
            "             TIPO = LI_TIPOS_IMPUTACION_CONTABLE.TIPO" & vbCrLf & _
            "             ) AS CODIGO " & vbCrLf & _
            "             FROM LI_TIPOS_IMPUTACION_CONTABLE WHERE CONCEPTO = @CONCEPTO"


        ' SQL_Tipos is parameterized by registry and concept, so one text serves all four blocks
        ' below and only @CONCEPTO changes; a concept with no types gives an empty table and an
        ' empty grid.
        Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            CN.Open()

            Using CMD As New SqlClient.SqlCommand(SQL_Tipos, CN)

                CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                CMD.Parameters.AddWithValue("@CONCEPTO", "VENTAS")

                Dim dr As SqlClient.SqlDataReader
                dr = CMD.ExecuteReader()
                While dr.Read
                    Dim MyRecord As DataSetLI_Archivos_imputaciones_contables.VENTASRow

                    MyRecord = ds.VENTAS.NewVENTASRow


                    ' CByte throws if TIPO is NULL or outside 0 to 255, which aborts the
                    ' constructor and so the form.
                    MyRecord.TIPO = CByte(dr("TIPO"))
                    MyRecord.DESCRIPCION_TIPO = dr("DESCRIPCION_TIPO").ToString
                    ' The code is read through SELECT_CODIGO for this concept and type, not from
                    ' the CODIGO column that the query also returns.
                    MyRecord.CODIGO_IMPUTACION = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("VENTAS", CByte(dr("TIPO")))

                    ' ToString turns a NULL comment into an empty string instead of leaving DBNull
                    ' in the row.
                    MyRecord.COMENTARIOS_TIPO = dr("COMENTARIOS_TIPO").ToString

                    ds.VENTAS.Rows.Add(MyRecord)
                End While

                bsVentas.DataSource = ds.VENTAS
                ' Sorting by TIPO orders the grid; for example, types read as 3, 1, 2 are shown as
                ' 1, 2, 3.
                bsVentas.Sort = "TIPO"
                ' With auto-generation off, the grid shows only its predefined columns instead of
                ' adding one per table column.
                dgVentas.AutoGenerateColumns = False
                dgVentas.DataSource = bsVentas


            End Using


            ' Same steps for COMPRAS, reusing the open connection and the same query text.
            Using CMD As New SqlClient.SqlCommand(SQL_Tipos, CN)

                CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                CMD.Parameters.AddWithValue("@CONCEPTO", "COMPRAS")

                Dim dr As SqlClient.SqlDataReader
                dr = CMD.ExecuteReader()
                While dr.Read
                    Dim MyRecord As DataSetLI_Archivos_imputaciones_contables.COMPRASRow

                    MyRecord = ds.COMPRAS.NewCOMPRASRow


                    MyRecord.TIPO = CByte(dr("TIPO"))
                    MyRecord.DESCRIPCION_TIPO = dr("DESCRIPCION_TIPO").ToString
                    MyRecord.CODIGO_IMPUTACION = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("COMPRAS", CByte(dr("TIPO")))

                    MyRecord.COMENTARIOS_TIPO = dr("COMENTARIOS_TIPO").ToString

                    ds.COMPRAS.Rows.Add(MyRecord)
                End While

                bsCompras.DataSource = ds.COMPRAS
                bsCompras.Sort = "TIPO"
                dgCompras.AutoGenerateColumns = False
                dgCompras.DataSource = bsCompras
            End Using


            ' Same steps for RETENCIONES SUFRIDAS.
            Using CMD As New SqlClient.SqlCommand(SQL_Tipos, CN)

                CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                CMD.Parameters.AddWithValue("@CONCEPTO", "RETENCIONES SUFRIDAS")

                Dim dr As SqlClient.SqlDataReader
                dr = CMD.ExecuteReader()
                While dr.Read
                    Dim MyRecord As DataSetLI_Archivos_imputaciones_contables.RETENCIONES_SUFRIDASRow

                    MyRecord = ds.RETENCIONES_SUFRIDAS.NewRETENCIONES_SUFRIDASRow


                    MyRecord.TIPO = CByte(dr("TIPO"))
                    MyRecord.DESCRIPCION_TIPO = dr("DESCRIPCION_TIPO").ToString
                    MyRecord.CODIGO_IMPUTACION = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("RETENCIONES SUFRIDAS", CByte(dr("TIPO")))

                    MyRecord.COMENTARIOS_TIPO = dr("COMENTARIOS_TIPO").ToString

                    ds.RETENCIONES_SUFRIDAS.Rows.Add(MyRecord)
                End While

                bsRetenciones_sufridas.DataSource = ds.RETENCIONES_SUFRIDAS
                bsRetenciones_sufridas.Sort = "TIPO"
                dgRetencioenes_sufridas.AutoGenerateColumns = False
                dgRetencioenes_sufridas.DataSource = bsRetenciones_sufridas
            End Using

            ' Same steps for RETENCIONES PRACTICADAS.
            Using CMD As New SqlClient.SqlCommand(SQL_Tipos, CN)

                CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                CMD.Parameters.AddWithValue("@CONCEPTO", "RETENCIONES PRACTICADAS")

                Dim dr As SqlClient.SqlDataReader
                dr = CMD.ExecuteReader()
                While dr.Read
                    Dim MyRecord As DataSetLI_Archivos_imputaciones_contables.RETENCIONES_PRACTICADASRow

                    MyRecord = ds.RETENCIONES_PRACTICADAS.NewRETENCIONES_PRACTICADASRow


                    MyRecord.TIPO = CByte(dr("TIPO"))
                    MyRecord.DESCRIPCION_TIPO = dr("DESCRIPCION_TIPO").ToString
                    MyRecord.CODIGO_IMPUTACION = oLI_TABLA_IMPUTACIONES_CONTABLES.SELECT_CODIGO("RETENCIONES PRACTICADAS", CByte(dr("TIPO")))

                    MyRecord.COMENTARIOS_TIPO = dr("COMENTARIOS_TIPO").ToString

                    ' Typed equivalent of Rows.Add, used in the other three blocks.
                    ds.RETENCIONES_PRACTICADAS.AddRETENCIONES_PRACTICADASRow(MyRecord)
                End While

                bsRetenciones_practicadas.DataSource = ds.RETENCIONES_PRACTICADAS
                bsRetenciones_practicadas.Sort = "TIPO"
                dgRetenciones_practicadas.AutoGenerateColumns = False
                dgRetenciones_practicadas.DataSource = bsRetenciones_practicadas
            End Using
        End Using


    End Sub

    ''' <summary>
    ''' For Escape to reach this handler while a grid has focus, the form's KeyPreview must be on;
    ''' the exit button's handler is reused so both paths close the same way.
    ''' </summary>
    Private Sub frmLI_Archivos_imputaciones_contables_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            SalirToolStripButton1_Click(sender, e)
        End If
    End Sub

    Private Sub frmLI_Archivos_imputaciones_contables_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Maximizing on Load gives the four grids the full screen.
        Me.WindowState = FormWindowState.Maximized

    End Sub

    ''' <summary>
    ''' EndEdit pushes a cell still being edited into its bound row; without it the last typed code
    ''' would be missing from ds.VENTAS when saved.
    ''' </summary>
    Private Sub GrabarVentasToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrabarVentasToolStripButton1.Click

        dgVentas.EndEdit()

        Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            CN.Open()

            Dim MyTRN As SqlClient.SqlTransaction
            MyTRN = CN.BeginTransaction


            ' DELETE and every INSERT receive MyTRN, and Commit runs only after the loop, so if
            ' any call throws, nothing is committed and no message is shown.
            oLI_TABLA_IMPUTACIONES_CONTABLES.DELETE(MyTRN, "VENTAS") ' BORRO LO ANTERIOR

            For Each rw As DataSetLI_Archivos_imputaciones_contables.VENTASRow In ds.VENTAS
                ' Rows are sent in table insertion order, not in the grid's TIPO order; a code
                ' cleared with the Delete key is sent as an empty string.
                oLI_TABLA_IMPUTACIONES_CONTABLES.INSERT(MyTRN, "VENTAS", rw.TIPO, rw.CODIGO_IMPUTACION)
            Next


            MyTRN.Commit()
        End Using

        ' Reached only after Commit returns.
        MessageBox.Show("Los cambios han sido grabados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)


    End Sub

    ''' <summary>
    ''' Same save sequence as the sales button, applied to COMPRAS and dgCompras.
    ''' </summary>
    Private Sub AplicarComprasToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AplicarComprasToolStripButton1.Click
        dgCompras.EndEdit()

        Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            CN.Open()

            Dim MyTRN As SqlClient.SqlTransaction
            MyTRN = CN.BeginTransaction


            ' Delete and inserts share MyTRN, and the single Commit after the loop covers both.
            oLI_TABLA_IMPUTACIONES_CONTABLES.DELETE(MyTRN, "COMPRAS") ' BORRO LO ANTERIOR

            For Each rw As DataSetLI_Archivos_imputaciones_contables.COMPRASRow In ds.COMPRAS
                oLI_TABLA_IMPUTACIONES_CONTABLES.INSERT(MyTRN, "COMPRAS", rw.TIPO, rw.CODIGO_IMPUTACION)
            Next


            MyTRN.Commit()
        End Using

        MessageBox.Show("Los cambios han sido grabados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)


    End Sub

    ''' <summary>
    ''' Also called from the form's Escape handler.
    ''' </summary>
    Private Sub SalirToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Delete clears the code of the current row instead of removing the row, so the type stays and
    ''' is saved with an empty code; with no current row the key is ignored.
    ''' </summary>
    Private Sub dgCompras_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgCompras.KeyDown
        If dgCompras.CurrentRow Is Nothing Then Exit Sub

        If e.KeyCode = Keys.Delete Then
            dgCompras.CurrentRow.Cells("dgcCodigo_cuenta_compra").Value = ""
        End If
    End Sub

    ''' <summary>
    ''' Same clearing for the sales grid; the two retention grids have no such handler in this
    ''' class.
    ''' </summary>
    Private Sub dgVentas_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgVentas.KeyDown
        If dgVentas.CurrentRow Is Nothing Then Exit Sub

        If e.KeyCode = Keys.Delete Then
            dgVentas.CurrentRow.Cells("dgcCodigo_cuenta_ventas").Value = ""
        End If
    End Sub

    ''' <summary>
    ''' Same save sequence for RETENCIONES SUFRIDAS; EndEdit first so a pending cell edit is
    ''' included.
    ''' </summary>
    Private Sub GrabarRetencionesSufridasToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrabarRetencionesSufridasToolStripButton1.Click
        dgRetencioenes_sufridas.EndEdit()

        Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            CN.Open()

            Dim MyTRN As SqlClient.SqlTransaction
            MyTRN = CN.BeginTransaction


            ' Delete and inserts share MyTRN and are finished by the one Commit below.
            oLI_TABLA_IMPUTACIONES_CONTABLES.DELETE(MyTRN, "RETENCIONES SUFRIDAS") ' BORRO LO ANTERIOR

            For Each rw As DataSetLI_Archivos_imputaciones_contables.RETENCIONES_SUFRIDASRow In ds.RETENCIONES_SUFRIDAS
                oLI_TABLA_IMPUTACIONES_CONTABLES.INSERT(MyTRN, "RETENCIONES SUFRIDAS", rw.TIPO, rw.CODIGO_IMPUTACION)
            Next


            MyTRN.Commit()
        End Using

        MessageBox.Show("Los cambios han sido grabados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Same save sequence for RETENCIONES PRACTICADAS; EndEdit first so a pending cell edit is
    ''' included.
    ''' </summary>
    Private Sub GrabarRetencionesPracticadasToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrabarRetencionesPracticadasToolStripButton1.Click
        dgRetenciones_practicadas.EndEdit()

        Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            CN.Open()

            Dim MyTRN As SqlClient.SqlTransaction
            MyTRN = CN.BeginTransaction


            ' Delete and inserts share MyTRN and are finished by the one Commit below.
            oLI_TABLA_IMPUTACIONES_CONTABLES.DELETE(MyTRN, "RETENCIONES PRACTICADAS") ' BORRO LO ANTERIOR

            For Each rw As DataSetLI_Archivos_imputaciones_contables.RETENCIONES_PRACTICADASRow In ds.RETENCIONES_PRACTICADAS
                oLI_TABLA_IMPUTACIONES_CONTABLES.INSERT(MyTRN, "RETENCIONES PRACTICADAS", rw.TIPO, rw.CODIGO_IMPUTACION)
            Next


            MyTRN.Commit()
        End Using

        ' Reached only after Commit returns without an exception.
        MessageBox.Show("Los cambios han sido grabados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
