' Lets the user pick a legajo and a year, shows the legajo's name, and ticks the items of the
' lvMenu list for which rows already exist for that legajo, year and REGISTRO_CUIT. When either
' text box loses focus, txtLegajo_LostFocus runs one COUNT query per item on a single connection
' and turns each count into a checkmark. cmdCargar_Click (also reached by double-clicking the
' list) validates the input and opens a modal editor chosen by the selected item's index. It then
' reruns the same lookup so the checkmarks match whatever the editor saved. The list order, the
' Select Case indexes and the Items(n).Checked assignments must stay aligned.
Option Strict On
Option Explicit On

Imports GalteMex
Imports GalteMex.SJ_Module1
Imports System.Data.SqlClient

Public Class frmSJ_MovimientosF572

    ''' <summary>
    ''' Pins the form to the top-left corner and pre-fills the year from SJ_ANIO_ACTIVADO; a value
    ''' of 0 leaves the year box empty for the user to type.
    ''' </summary>
    Private Sub frmMovimientosF572_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0

        If SJ_ANIO_ACTIVADO <> 0 Then
            Me.txtAnio.Text = SJ_ANIO_ACTIVADO.ToString
        End If
    End Sub

    Private Sub cmdCargar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCargar.Click
        ' Also reached from a double-click on empty space in the list, so it silently does nothing
        ' when no item is selected.
        If lvMenu.SelectedItems.Count = 0 Then Exit Sub

        ' txtLegajo2 serves as the validity flag for the legajo: txtLegajo_LostFocus clears it
        ' first and only fills it for a numeric legajo. An empty name therefore means no legajo
        ' has been loaded.
        If txtLegajo2.Text = "" Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        ' The year must be present before Short.Parse below; the KeyPressed handler on txtAnio
        ' limits typing to integer keys.
        If txtAnio.Text.Trim = "" Then
            MessageBox.Show("Ingrese el año.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtAnio.Focus()
            Exit Sub
        End If

        ' The index is the item's position in lvMenu, so reordering the list's items changes which
        ' editor opens.
        Select Case lvMenu.SelectedItems(0).Index
            Case 0 ' CARGAS FAMILIARES
                ' Each editor is reached through its form's default instance: the parameters are
                ' set, it is shown modally, and it is disposed once it closes, so the next
                ' selection gets a newly created form.
                With frmMovimientosF572CargasFamiliares
                    .PARAMETRO_ANIO = Short.Parse(Me.txtAnio.Text)
                    .PARAMETRO_LEGAJO = Long.Parse(Me.txtLegajo.Text)
                    .ShowDialog()
                    .Dispose()
                End With
            Case 1 ' PERSONAL DOMESTICO
                ' Items 1 to 7 share the general-deductions editor and differ only by concepto and
                ' instructivo. concepto must match the CONCEPTO literal used in the matching count
                ' query, or that item's checkmark will never reflect the saved rows.
                With frmMovimientosF572DeduccionesGenerales
                    .PARAMETRO_ANIO = Short.Parse(Me.txtAnio.Text)
                    .PARAMETRO_LEGAJO = Long.Parse(Me.txtLegajo.Text)
                    .concepto = "PERSONAL DOMESTICO"
                    .instructivo = "Se informan en forma mensual antes del 20 de cada mes o anual antes del 5 de Enero del siguiente ejercicio.  Exigir comprobante de pago de aportes."
                    .ShowDialog()
                    .Dispose()
                End With
            Case 2 ' CUOTAS MEDICAS
                With frmMovimientosF572DeduccionesGenerales
                    .PARAMETRO_ANIO = Short.Parse(Me.txtAnio.Text)
                    .PARAMETRO_LEGAJO = Long.Parse(Me.txtLegajo.Text)
                    .concepto = "CUOTAS MEDICAS"
                    .instructivo = "Comprende tanto los abonos del agente como los de los familiares declarados. Es de carácter anual. Se informa durante el mes de Diciembre hasta el 5 de Enero del siguiente ejercicio."
                    .ShowDialog()
                    .Dispose()
                End With
            Case 3 ' SEPELIO
                With frmMovimientosF572DeduccionesGenerales
                    .PARAMETRO_ANIO = Short.Parse(Me.txtAnio.Text)
                    .PARAMETRO_LEGAJO = Long.Parse(Me.txtLegajo.Text)
                    .concepto = "SEPELIO"
                    .instructivo = "Corresponde rectificativa del F.572 en el mes de fallecimiento del agente o cargas de familia declaradas."
                    .ShowDialog()
                    .Dispose()
                End With
            Case 4 ' SEGURO DE VIDA
                With frmMovimientosF572DeduccionesGenerales
                    .PARAMETRO_ANIO = Short.Parse(Me.txtAnio.Text)
                    .PARAMETRO_LEGAJO = Long.Parse(Me.txtLegajo.Text)
                    .concepto = "SEGURO DE VIDA"
                    .instructivo = "Se declara en forma mensual antes del 20 de cada mes o anualmente antes del 5 de Enero del siguienet ejercicio."
                    .ShowDialog()
                    .Dispose()
                End With
            Case 5 ' DONACIONES
                With frmMovimientosF572DeduccionesGenerales
                    .PARAMETRO_ANIO = Short.Parse(Me.txtAnio.Text)
                    .PARAMETRO_LEGAJO = Long.Parse(Me.txtLegajo.Text)
                    .concepto = "DONACIONES"
                    .instructivo = "Comprenden únicamente las correspondientes al fisco nacional, provincial y municipal. Se declaran durante el mes de Diciembre hasta el 5 del mes de Enero del siguiente ejercicio."
                    .ShowDialog()
                    .Dispose()
                End With
            Case 6 ' INTERESES HIPOTECARIOS
                With frmMovimientosF572DeduccionesGenerales
                    .PARAMETRO_ANIO = Short.Parse(Me.txtAnio.Text)
                    .PARAMETRO_LEGAJO = Long.Parse(Me.txtLegajo.Text)
                    .concepto = "INTERESES HIPOTECARIOS"
                    .instructivo = "Comprenden las correspondientes al casas o habitación. Se declaran durante el mes de Diciembre hasta el 5 del mes de Enero del siguiente ejercicio."
                    .ShowDialog()
                    .Dispose()
                End With
            Case 7 ' GASTOS MEDICOS
                With frmMovimientosF572DeduccionesGenerales
                    .PARAMETRO_ANIO = Short.Parse(Me.txtAnio.Text)
                    .PARAMETRO_LEGAJO = Long.Parse(Me.txtLegajo.Text)
                    .concepto = "GASTOS MEDICOS"
                    .instructivo = "Esta declaración es de carácter anual. Se declaran durante el mes de Diciembre hasta el 5 del mes de Enero del siguiente ejercicio."
                    .ShowDialog()
                    .Dispose()
                End With
            Case 8 ' OTROS EMPLEADORES
                With frmMovimientosF572OtrosEmpleadores
                    .PARAMETRO_ANIO = Short.Parse(Me.txtAnio.Text)
                    .PARAMETRO_LEGAJO = Long.Parse(Me.txtLegajo.Text)
                    .ShowDialog()
                    .Dispose()
                End With
            Case 9  ' DESGLOSE IMPUESTO ACUMULADO
                ' This editor takes the legajo through a property named LEGAJO rather than
                ' PARAMETRO_LEGAJO.
                With frmMovimientosGananciasDeduccionImpuestoAcumulado
                    .PARAMETRO_ANIO = Short.Parse(Me.txtAnio.Text)
                    .LEGAJO = Long.Parse(Me.txtLegajo.Text)
                    .ShowDialog()
                    .Dispose()
                End With
        End Select

        ' Refreshes the name and every checkmark after the dialog closes, so rows added or deleted
        ' in the editor show up at once.
        Me.txtLegajo_LostFocus(sender, e)
    End Sub

    ''' <summary>
    ''' Selects the whole legajo on entry so typing replaces the previous number.
    ''' </summary>
    Private Sub txtLegajo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.GotFocus
        Me.txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyDown_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown
        ' F3 opens the same legajo search as the search button.
        If e.KeyCode = Keys.F3 Then
            'Visualización de ventana auxiliar de legajos
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub


    Private Sub txtLegajo1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Adds the three filter parameters used by every count query. Each SqlCommand owns its own
    ''' parameter collection, so this must be called once per new command. The legajo and year are
    ''' passed as the raw text of the boxes.
    ''' </summary>
    Private Sub AGREGAR_PARAMETROS(ByVal COMANDO As SqlCommand)
        COMANDO.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        COMANDO.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
        COMANDO.Parameters.AddWithValue("@ANIO", txtAnio.Text)
    End Sub

    ''' <summary>
    ''' Rebuilds the name and all ten checkmarks for the current legajo and year. It runs when
    ''' either box loses focus, after an editor closes, and after a search.
    ''' </summary>
    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus
        txtLegajo2.Text = ""

        ' For a blank or non-numeric legajo it stops with the name empty, which makes
        ' cmdCargar_Click reject the load.
        If IsNumeric(txtLegajo.Text) = False Then Exit Sub

        'buscar el nombre del empleado
        txtLegajo2.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(Integer.Parse(txtLegajo.Text))

        'Cargar el menu
        Dim CONTADOR_CF As Integer = 0                  ' CUENTA LA CANTIDAD DE CARGAS FAMILIREAS
        ' Each counter stays 0 unless its query returns rows; only "greater than zero" matters for
        ' the checkmarks.
        Dim CONTADOR_PD As Integer = 0                  ' CUENTA LA CANTIDAD DE PERSONAL DOMESTICO
        Dim CONTADOR_CM As Integer = 0                  ' CUENTA LA CANTIDAD DE CUOTAS MEDICAS
        Dim CONTADOR_GS As Integer = 0                  ' CUENTA LA CANTIDAD DE GASTO SEPELIO
        Dim CONTADOR_SV As Integer = 0                  ' CUENTA LA CANTIDAD DE SEGURO DE VIDA
        Dim CONTADOR_DO As Integer = 0                  ' CUENTA LA CANTIDAD DE DONACIONES
        Dim CONTADOR_IH As Integer = 0                  ' CUENTA LA CANTIDAD DE INTERESES HIPOTECARIOS
        Dim CONTADOR_GM As Integer = 0                  ' CUENTA LA CANTIDAD DE GASTOS MEDICOS
        Dim CONTADOR_OE As Integer = 0                  ' CUENTA LA CANTIDAD DE OTROS EMPLEADORES

        ' A single connection serves all the count queries and is closed when the Using block
        ' ends, even if a query throws.
        Using CONEXION As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CONEXION.Open()
            'CARGAS FAMILIRES
            Using COMANDO As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_FAMILIA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO", CONEXION)
                AGREGAR_PARAMETROS(COMANDO)
                ' COUNT(*) always returns one integer row, so ExecuteScalar is never Nothing here
                ' and the CType is direct.
                CONTADOR_CF = CType(COMANDO.ExecuteScalar, Integer)
            End Using

            'PERSONAL DOMESTICO
            Using COMANDO As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND CONCEPTO = 'PERSONAL DOMESTICO'", CONEXION)
                AGREGAR_PARAMETROS(COMANDO)
                CONTADOR_PD = CType(COMANDO.ExecuteScalar, Integer)
            End Using

            'CUOTAS MEDICAS
            Using COMANDO As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND CONCEPTO = 'CUOTAS MEDICAS'", CONEXION)
                AGREGAR_PARAMETROS(COMANDO)
                CONTADOR_CM = CType(COMANDO.ExecuteScalar, Integer)
            End Using

            'SEPELIO
            Using COMANDO As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND CONCEPTO = 'SEPELIO'", CONEXION)
                AGREGAR_PARAMETROS(COMANDO)
                CONTADOR_GS = CType(COMANDO.ExecuteScalar, Integer)
            End Using

            'SEGURO DE VIDA
            Using COMANDO As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND CONCEPTO = 'SEGURO DE VIDA'", CONEXION)
                AGREGAR_PARAMETROS(COMANDO)
                CONTADOR_SV = CType(COMANDO.ExecuteScalar, Integer)
            End Using

            'DONACIONES
            Using COMANDO As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND CONCEPTO = 'DONACIONES'", CONEXION)
                AGREGAR_PARAMETROS(COMANDO)
                CONTADOR_DO = CType(COMANDO.ExecuteScalar, Integer)
            End Using

            'INTERESES HIPOTECARIOS
            Using COMANDO As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND CONCEPTO = 'INTERESES HIPOTECARIOS'", CONEXION)
                AGREGAR_PARAMETROS(COMANDO)
                CONTADOR_IH = CType(COMANDO.ExecuteScalar, Integer)
            End Using

            'GASTOS MEDICOS
            Using COMANDO As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND CONCEPTO = 'GASTOS MEDICOS'", CONEXION)
                AGREGAR_PARAMETROS(COMANDO)
                CONTADOR_GM = CType(COMANDO.ExecuteScalar, Integer)
            End Using

            'OTROS EMPLEADORES
            Using COMANDO As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_F572_OTROS_EMPLEADORES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO", CONEXION)
                AGREGAR_PARAMETROS(COMANDO)
                CONTADOR_OE = CType(COMANDO.ExecuteScalar, Integer)
            End Using

            Using COMANDO As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO", CONEXION)
                AGREGAR_PARAMETROS(COMANDO)
                Dim CONTADOR As Integer = CType(COMANDO.ExecuteScalar, Integer)
            End Using

        End Using

        ' Example: if the CUOTAS MEDICAS count returns 3, item 2 is checked; if it returns 0, item
        ' 2 is unchecked. Unchecking matters because the same list is reused when the legajo or
        ' year changes.
        lvMenu.Items(0).Checked = CONTADOR_CF > 0
        lvMenu.Items(1).Checked = CONTADOR_PD > 0
        lvMenu.Items(2).Checked = CONTADOR_CM > 0
        lvMenu.Items(3).Checked = CONTADOR_GS > 0
        lvMenu.Items(4).Checked = CONTADOR_SV > 0
        lvMenu.Items(5).Checked = CONTADOR_DO > 0
        lvMenu.Items(6).Checked = CONTADOR_IH > 0
        lvMenu.Items(7).Checked = CONTADOR_GM > 0
        lvMenu.Items(8).Checked = CONTADOR_OE > 0
        ' Item 9 is resolved through EXISTE rather than a count query. AndAlso skips EXISTE and
        ' Short.Parse when the year is blank, leaving the item unchecked.
        lvMenu.Items(9).Checked = txtAnio.Text.Trim <> "" AndAlso oSJ_TABLA_LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO.EXISTE(Long.Parse(txtLegajo.Text), Short.Parse(txtAnio.Text))
    End Sub

    Private Sub cmdBuscarLegajo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBuscarLegajo.Click
        ' A result of 0 is treated as no legajo chosen, and the current entry is left untouched.
        Dim LEGAJO As Long = oSJ_BuscarLegajo.Buscar(True, False)

        If LEGAJO <> 0 Then
            ' The chosen number is written into the box, and the name and checkmarks are loaded
            ' directly rather than waiting for a focus change. Focus then returns to the legajo
            ' box before SendTab is called.
            txtLegajo.Text = LEGAJO.ToString
            txtLegajo_LostFocus(sender, e)
            txtLegajo.Focus()
            SendTab()
        End If
    End Sub

    '##########################################################################################
    '########################### formateo ejercicio fiscal ####################################
    '##########################################################################################

    Private Sub txtEjercicio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnio.GotFocus
        ' Selects the whole year on entry so typing replaces it.
        Me.txtAnio.SelectAll()
    End Sub

    Private Sub txtEjercicio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAnio.KeyPress
        ' Same integer-only key filter as the legajo box, which keeps the later Short.Parse calls
        ' fed with digits.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub lvMenu_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvMenu.MouseDoubleClick
        ' Double-clicking an item loads it exactly as the Cargar button does.
        cmdCargar_Click(sender, e)
    End Sub

    Private Sub txtEjercicio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnio.LostFocus
        ' Every count depends on the year, so changing it reruns the full legajo lookup.
        Me.txtLegajo_LostFocus(sender, e)
    End Sub
End Class
