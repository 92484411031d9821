Imports GalteMex
Imports System.Data.SqlClient

''' <summary>
''' Settings screen that maps each salary concept to a ledger account code and sets the two fixed
''' credit accounts for net pay and contributions.
''' </summary>
Public Class frmSJ_Archivos_imputaciones_contables

    ''' <summary>
    ''' Grid edits land in ds.IMPUTACIONES through bsREGISTROS, and saving reads the rows back from
    ''' this table.
    ''' </summary>
    Private ds As New DataSetSJ_Archivos_imputaciones_contables
    Private bsREGISTROS As New BindingSource

    ''' <summary>
    ''' Everything is loaded here, so a database failure is raised from the constructor, before the
    ''' form is shown.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        'Cuentas para acreditar del Neto y Contribuciones
        Using CONEXION As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)

            'Abre la conexión
            CONEXION.Open()

            ' The WHERE clause is appended to the shared base query, so that query must end before
            ' any WHERE of its own.
            Dim SQL As String = oSJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.SQL & " " & _
                                  "WHERE (SJ_TABLA_CONCEPTOS.TIPO = " & CStr(SJ_Archivos_TiposLiquidacionesENUM.SUELDOS_jornal) & " OR " & _
                                         "SJ_TABLA_CONCEPTOS.TIPO = " & CStr(SJ_Archivos_TiposLiquidacionesENUM.SUELDOS_oficial) & " OR " & _
                                         "SJ_TABLA_CONCEPTOS.TIPO = " & CStr(SJ_Archivos_TiposLiquidacionesENUM.SUELDOS_mensual) & " OR " & _
                                         "SJ_TABLA_CONCEPTOS.TIPO = " & CStr(SJ_Archivos_TiposLiquidacionesENUM.SUELDOS_anual_complementario) & " OR " & _
                                         "SJ_TABLA_CONCEPTOS.TIPO = " & CStr(SJ_Archivos_TiposLiquidacionesENUM.SUELDOS_vacaciones) & " OR " & _
                                         "SJ_TABLA_CONCEPTOS.TIPO = " & CStr(SJ_Archivos_TiposLiquidacionesENUM.SUELDOS_despido) & " OR " & _
                                         "SJ_TABLA_CONCEPTOS.TIPO = " & CStr(SJ_Archivos_TiposLiquidacionesENUM.SUELDOS_contribuciones) & " OR " & _
                                         "SJ_TABLA_CONCEPTOS.TIPO = " & CStr(SJ_Archivos_TiposLiquidacionesENUM.SUELDOS_prima_sindical) & ")"

            'Creamos el objeto Command con la consulta.
            Using COMANDO As New SqlCommand(SQL, CONEXION)

                'Creamos un DataReader y ejecutamos la consulta sobre el Command
                Dim LECTOR As SqlDataReader = COMANDO.ExecuteReader()

                'Traspasa el resultado a la tabla en memoria
                While LECTOR.Read
                    Dim R As DataSetSJ_Archivos_imputaciones_contables.IMPUTACIONESRow = ds.IMPUTACIONES.NewIMPUTACIONESRow
                    R.CODIGO_CONCEPTO = LECTOR.Item("CODIGO_CONCEPTO")
                    R.DESCRIPCION_CONCEPTO = LECTOR.Item("DESCRIPCION_CONCEPTO").ToString
                    R.DESCRIPCION_TIPO_CONCEPTO = LECTOR.Item("DESCRIPCION_TIPO_CONCEPTO").ToString
                    ' Each concept's current account is looked up with its own call while the
                    ' reader is still open, one extra query per row.
                    R.CODIGO_IMPUTACION = oSJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.SELECT_CODIGO_CUENTA(R("CODIGO_CONCEPTO"))
                    ds.IMPUTACIONES.AddIMPUTACIONESRow(R)
                End While

                'Enlazar los datos recuperados con el BindingSource
                bsREGISTROS.DataSource = ds.IMPUTACIONES

                ' The sort applies only to the grid view; saving walks the table in the order the
                ' rows were added.
                bsREGISTROS.Sort = "CODIGO_CONCEPTO"

                'Desactiva la generación automática de columnas
                dgVentas.AutoGenerateColumns = False

                'Carga la grilla con los datos recuperados
                dgVentas.DataSource = bsREGISTROS


            End Using

        End Using

        'Lee código de la cuenta de acreditación contable usada para el SUELDO NETO
        txtCodigo_cuenta_neto.Text = oSJ_TABLA_IMPUTACIONES_CONTABLES_FIJAS.SELECT_CODIGO(SJ_TiposImputacionContableFijosENUM.Neto)

        'Lee código de la cuenta de acreditación contable usada para las contribuciones
        txtCodigo_cuenta_contribuciones.Text = oSJ_TABLA_IMPUTACIONES_CONTABLES_FIJAS.SELECT_CODIGO(SJ_TiposImputacionContableFijosENUM.Contribuciones)

    End Sub

    Private Sub frmLI_Archivos_imputaciones_contables_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub frmArchivosImputacionesContables_Load(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Only CODIGO_CONCEPTO and CODIGO_IMPUTACION are saved; edits to the description cell are not
    ''' written. All writes share one transaction, and the message below appears only after Commit.
    ''' </summary>
    Private Sub GrabarVentasToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrabarVentasToolStripButton1.Click

        Me.Cursor = Cursors.WaitCursor

        Try
        'Los SQLConnection se cierran y destruyen, incluso ante una excepción.
        Using CONEXION As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)

            'Abre la conexión
            CONEXION.Open()

            'Crea una transacción local a partir del objeto Connection
            Dim transaccion As SqlTransaction = CONEXION.BeginTransaction()

            'Imputaciones individuales
            For Each R As DataSetSJ_Archivos_imputaciones_contables.IMPUTACIONESRow In ds.IMPUTACIONES

                'El concepto de liquidación (R.TIPO_CONCEPTO) es suministrado y fijo por el programa
                'El código de imputación es suministrado por el usuario (R.CODIGO_CUENTA)
                'La descripción lo suministra la tabla principal de conceptos de liquidación

                If oSJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.EXISTE(R.CODIGO_CONCEPTO) = False Then
                    ' The existence check takes no transaction and picks INSERT or UPDATE for each
                    ' concept before it is written.
                    oSJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.INSERT(transaccion, R.CODIGO_CONCEPTO, R.CODIGO_IMPUTACION)
                Else
                    'Hacemos el UPDATE correspondiente
                    oSJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.UPDATE(transaccion, R.CODIGO_CONCEPTO, R.CODIGO_IMPUTACION)
                End If

            Next

            'Imputaciones fijas
            oSJ_TABLA_IMPUTACIONES_CONTABLES_FIJAS.UPDATE(transaccion, SJ_TiposImputacionContableFijosENUM.Neto, txtCodigo_cuenta_neto.Text)
            ' Fixed accounts are written with UPDATE only, with no existence check as for the
            ' concepts above.
            oSJ_TABLA_IMPUTACIONES_CONTABLES_FIJAS.UPDATE(transaccion, SJ_TiposImputacionContableFijosENUM.Contribuciones, txtCodigo_cuenta_contribuciones.Text)

            'Aplica los cambios
            transaccion.Commit()

        End Using

        Me.Cursor = Cursors.Default

        MessageBox.Show("Los cambios han sido grabados.", _
                        "ATENCION", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("No se pudieron grabar los cambios." & vbCrLf & ex.Message, _
                            "ATENCION", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub SalirToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton1.Click
        Me.Close()
    End Sub

    Private Sub dgVentas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgVentas.KeyDown
        'Responde a la tecla SUPRIMIR

        If dgVentas.CurrentRow Is Nothing Then Exit Sub

        ' Delete blanks the account code instead of removing the row, and the empty code is saved
        ' on Aplicar.
        If e.KeyCode = Keys.Delete Then
            'Quita el código de la cuenta
            dgVentas.CurrentRow.Cells("dgcCodigo_cuenta_ventas").Value = ""
        End If
    End Sub

    ''' <summary>
    ''' Selecting the whole code on focus lets typing replace it.
    ''' </summary>
    Private Sub txtCodigo_cuenta_neto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo_cuenta_neto.GotFocus
        txtCodigo_cuenta_neto.SelectAll()
    End Sub

    Private Sub txtCodigo_cuenta_neto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_cuenta_neto.KeyPress
        ' KeyPressed with Entero filters each keystroke, and the designer's MaxLength caps the
        ' code at 14 characters.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_cuenta_contribuciones_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo_cuenta_contribuciones.GotFocus
        txtCodigo_cuenta_contribuciones.SelectAll()
    End Sub

    Private Sub txtCodigo_cuenta_contribuciones_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_cuenta_contribuciones.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
End Class
