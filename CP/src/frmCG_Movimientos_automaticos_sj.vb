' Lists the automatic accounting entries of the salary-accrual and contribution-accrual types for
' the current REGISTRO_CUIT and CG_EJERCICIO, and lets the user generate them. The constructor
' gives dtREGISTROS its columns and binds it through bsREGISTROS to dg. Load and the generate
' button refill that same table with one parameterized query, and TOTALIZA then updates the row
' count. Generation runs only when the confirmation dialog closes without CANCELADO set, and the
' list is reloaded afterwards so the new entries appear.
Imports GalteMex
Imports GalteMex.mCG_TIPOS

Partial Public Class frmCG_Movimientos_automaticos_sj

    Private dtREGISTROS As New DataTable
    Private bsREGISTROS As New BindingSource

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Only members of the SUPERVISORES group see the audit columns for creation date,
        ' modification date and user.
        If oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") Then
            dgcF_alta.Visible = True
            dgcF_modi.Visible = True
            dgcUsuario.Visible = True
        Else
            dgcF_alta.Visible = False
            dgcF_modi.Visible = False
            dgcUsuario.Visible = False
        End If

        ' The WHERE 1 = 0 filter returns no rows, so Fill only builds the table's columns and the
        ' grid can bind before any data is loaded.
        Using da As New SqlClient.SqlDataAdapter(oCG_ASIENTOS.SQL() & " WHERE 1 = 0", CADENA_CONEXION_SQLSERVER)
            da.Fill(dtREGISTROS)
        End Using

        bsREGISTROS.DataSource = dtREGISTROS
        ' Sorting on the BindingSource keeps the grid ordered by year and number, whatever order
        ' the rows arrive in.
        bsREGISTROS.Sort = "EJERCICIO, NUMERO"

        ' Only the columns defined in the designer are shown, so extra columns from the query stay
        ' hidden.
        dg.AutoGenerateColumns = False
        dg.DataSource = bsREGISTROS

    End Sub

    Private Sub frmCG_Movimientos_asientos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized

        Dim SQL As String = oCG_ASIENTOS.SQL() & " 
         WHERE 
         CG_ASIENTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND 
         CG_ASIENTOS.EJERCICIO = @EJERCICIO AND 
         (
         CG_ASIENTOS.TIPO_AUTOMATICO = @TIPO_AUTOMATICO_SUELDOS OR 
         CG_ASIENTOS.TIPO_AUTOMATICO = @TIPO_AUTOMATICO_CONTRIBUCIONES
         )"

        Using da As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            da.SelectCommand.Parameters.AddWithValue("@TIPO_AUTOMATICO_SUELDOS", CG_TiposAsientoAutomaticoENUM.SueldosDevengados)
            da.SelectCommand.Parameters.AddWithValue("@TIPO_AUTOMATICO_CONTRIBUCIONES", CG_TiposAsientoAutomaticoENUM.ContribucionesDevengadas)

            ' The rows are cleared first because Fill adds to the rows already in the table.
            dtREGISTROS.Rows.Clear()
            da.Fill(dtREGISTROS)
        End Using

        Me.TOTALIZA()

    End Sub

    Private Sub TOTALIZA()
        ' The count comes from the grid rows, so it reflects what is displayed through the
        ' binding.
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count.ToString
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub frmCG_Movimientos_asientos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape reuses the exit button's handler, so both paths close the form the same way.
            SalirToolStripButton_Click(sender, e)
        End If
    End Sub

    Private Sub CalculosToolStripButton1_Click(sender As Object, e As EventArgs) Handles CalculosToolStripButton1.Click

        With frmCG_Movimientos_automaticos_sj_grabar
            .ShowDialog()
            If Not .CANCELADO Then

                oCG_MOVIMIENTOS_AUTOMATICOS_SJ.GRABAR_ASIENTOS()

                ' This is the same filter as in Load, so after saving, the list shows the same
                ' selection with the newly written entries included.
                Dim SQL As String = oCG_ASIENTOS.SQL() & " 
            WHERE 
            CG_ASIENTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND 
            CG_ASIENTOS.EJERCICIO = @EJERCICIO AND 
            (
               CG_ASIENTOS.TIPO_AUTOMATICO = @TIPO_AUTOMATICO_SUELDOS OR 
               CG_ASIENTOS.TIPO_AUTOMATICO = @TIPO_AUTOMATICO_CONTRIBUCIONES
            )
            "

                Using da As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                    da.SelectCommand.Parameters.AddWithValue("@TIPO_AUTOMATICO_SUELDOS", CG_TiposAsientoAutomaticoENUM.SueldosDevengados)
                    da.SelectCommand.Parameters.AddWithValue("@TIPO_AUTOMATICO_CONTRIBUCIONES", CG_TiposAsientoAutomaticoENUM.ContribucionesDevengadas)

                    dtREGISTROS.Rows.Clear()
                    da.Fill(dtREGISTROS)
                End Using

                Me.TOTALIZA()

                MessageBox.Show("Los asientos han sido generados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
            ' The dialog is disposed whether or not it was cancelled, so the next click does not
            ' reuse a closed dialog.
            .Dispose()
        End With

    End Sub
End Class
