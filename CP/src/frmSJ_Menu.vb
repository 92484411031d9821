' Main window of the payroll module, acting as the MDI container for every screen the module
' opens. On load it fills the title bar and status bar, loads the shared month-name array and the
' local tables connection string, then shows the active period. Each menu item first asks
' oSeguridad.INGRESO whether USUARIO may enter a given module, section and item, and opens its
' form only on True. Toolbar buttons call the matching menu handler, so they pass through the same
' permission check.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Windows.Forms
Imports GalteMex
Imports TellaNo
Partial Public Class frmSJ_Menu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form loads, before the user can click any menu, so the shared values set
    ''' here are ready for the child forms.
    ''' </summary>
    Private Sub frmSM_Menu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The caption ends with the running product name and version, taken from the assembly
        ' attributes.
        Me.Text = "Sueldos y Jornales - " & System.Windows.Forms.Application.ProductName & " " & Application.ProductVersion
        ' Together with the next line, this puts the window at the top-left corner of the screen.
        Me.Top = 0
        Me.Left = 0


        'CAMBIA APARIENCIA SEGUN VERSIÓN PROGRAMA
        If VersionMenor(System.Windows.Forms.Application.ProductVersion, VERSION_CP_MAS_RECIENTE) Then
            ' The update label appears only when VersionMenor returns True for the running version
            ' against VERSION_CP_MAS_RECIENTE.
            ActualizacionToolStripStatusLabel2.Visible = True
        Else
            ActualizacionToolStripStatusLabel2.Visible = False
        End If

        ' The hardware-key check label is shown only when the licence control type is exactly
        ' "HARDKEY", and the comparison is case-sensitive.
        If oDatosLicencia.TIPO_CONTOL_LICENCIA = "HARDKEY" Then
            VERIFICAR_HARDKeyToolStripStatusLabel2.Visible = True
        Else
            VERIFICAR_HARDKeyToolStripStatusLabel2.Visible = False
        End If

        ' The array is zero-based, so a month number m maps to aTIPOS_MES(m - 1), for example 3
        ' maps to index 2, "Marzo".
        aTIPOS_MES(0) = "Enero"
        aTIPOS_MES(1) = "Febrero"
        aTIPOS_MES(2) = "Marzo"
        aTIPOS_MES(3) = "Abril"
        aTIPOS_MES(4) = "Mayo"
        aTIPOS_MES(5) = "Junio"
        aTIPOS_MES(6) = "Julio"
        aTIPOS_MES(7) = "Agosto"
        aTIPOS_MES(8) = "Septiempre"
        aTIPOS_MES(9) = "Octubre"
        aTIPOS_MES(10) = "Noviembre"
        aTIPOS_MES(11) = "Diciembre"


        ' This Jet OLEDB connection points to TABLAS.MDB in the program's startup folder, separate
        ' from the SQL Server database shown in the status bar.
        CADENA_CONEXION_TABLAS = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\TABLAS.MDB"

        ' The label shows the connection as server\instance followed by the database name in
        ' parentheses.
        NombreBaseDatosToolStripStatusLabel2.Text = oConfiguracionLocal.SERVIDOR_SQLSERVER & "\" & oConfiguracionLocal.INSTANCIA_SQLSERVER & " (" & oConfiguracionLocal.NOMBRE_BASE_DATOS & ")"
        ' The company name is looked up from REGISTRO_CUIT through oTABLA_CUIT.
        EmpresaToolStripStatusLabel.Text = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
        UsuarioToolStripStatusLabel.Text = USUARIO
        FechaToolStripStatusLabel.Text = Format(Date.Today, "dd/MM/yyyy")

        ' This runs last, after the month names and status labels have been filled in.
        MostrarPeriodoActivo()

    End Sub

#Region "ARCHIVOS"

    Private Sub AreasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AreasToolStripMenuItem.Click
        If oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "AREAS") Then
            ' This is the default form instance, and it opens as a non-modal MDI child. If it is
            ' already open, Show and Focus bring that same window to the front rather than opening
            ' a second one.
            With frmSJ_Archivos_areas
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArchivosSituacionesRevistaToolStripMenuItem7.Click
        If oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "SITUACIONES DE REVISTA") Then
            With frmSJ_Archivos_situaciones_revista
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    Private Sub ListasAcreditacionSueldosMacroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListasAcreditacionSueldosMacroToolStripMenuItem.Click
        If oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "LISTAS DE ACREDITACION") Then
            With frmSJ_Archivos_listas_acreditacion
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub


    Private Sub ArchivosParametrosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArchivosParametrosToolStripMenuItem.Click
        If oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "PARAMETROS") Then
            ' The parameters form opens modally and outside the MDI area, and it is disposed on
            ' close. The next access to the default instance then builds a fresh form.
            With frmSJ_Archivos_parametros
                .ShowDialog()
                .Dispose()
            End With
        End If
    End Sub


    Private Sub SalirToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

#Region "GANANCIAS"
    Private Sub TramosDeImposiciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArchivosGananciasTramosDeImposiciónToolStripMenuItem.Click
        If oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "GANANCIAS - TRAMOS DE IMPOSICION") Then
            With frmSJ_Archivos_ganancias_tramos_imposicion
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    Private Sub ArchivosGananciasDeduccionesPersonalesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArchivosGananciasDeduccionesPersonalesToolStripMenuItem.Click
        If oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "GANANCIAS - DEDUCCIONES PERSONALES") Then
            With frmSJ_Archivos_ganancias_deducciones_personales
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    Private Sub ArchivosGananciasDeduccionesPersonalesTopesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ArchivosGananciasDeduccionesPersonalesTopesToolStripMenuItem.Click
        If oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "GANANCIAS - DEDUCCIONES GENERALES TOPES") Then
            With frmSJ_Archivos_ganancias_deducciones_topes
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    Private Sub ArchivosGananciasDeduccionesAnualesTopesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ArchivosGananciasDeduccionesAnualesTopesToolStripMenuItem.Click
        If oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "GANANCIAS - TOPES ANUALES") Then
            With frmSJ_Archivos_ganancias_deducciones_topes_anual
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub
#End Region

#End Region

#Region "PERSONAL"
    Private Sub PersonalLegajosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PersonalLegajosToolStripMenuItem.Click
        If oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "PERSONAL", "LEGAJOS") Then
            With frmSJ_Personal_legajos
                .MdiParent = Me
                .Show()
                .Focus()
            End With
        End If
    End Sub

    Private Sub LegajosToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LegajosToolStripButton.Click
        ' The toolbar button reuses the menu handler, so the LEGAJOS permission check also guards
        ' this path.
        PersonalLegajosToolStripMenuItem_Click(sender, e)
    End Sub

#End Region

    Private Sub ArchivosConceptosToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArchivosConceptosToolStripButton.Click
        ' This delegates to the concepts menu handler, so the button and the menu open the same
        ' screen under the same check.
        ConceptosToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub PeriodosToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PeriodosToolStripButton.Click
        MovimientosPeriodosToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub MovimientosPeriodosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovimientosPeriodosToolStripMenuItem.Click
        If oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "PERIODOS") Then
            ' Periods open modally, which blocks the menu until the dialog closes, and the
            ' instance is then disposed so the next call starts from a new form.
            With frmSJ_Movimientos_periodos
                .ShowDialog()
                .Dispose()
            End With
        End If
    End Sub

    Private Sub ConceptosVariablesdeLiquidacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConceptosVariablesdeLiquidacionToolStripMenuItem.Click
        If oSeguridad.INGRESO(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            ' Variable concepts per legajo open as a non-modal MDI child, so several other child
            ' windows can stay open alongside it.
            With frmSJ_Movimientos_liquidacion_legajos_conceptos
                .MdiParent = Me
                .Show()
                .Focus()

            End With
        End If
    End Sub

    Private Sub ConceptosVariablesToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConceptosVariablesToolStripButton.Click
        ConceptosVariablesdeLiquidacionToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub SeguridadLoguinToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeguridadLoguinToolStripMenuItem.Click
        ' A failed or cancelled login leaves the status label showing the previous user.
        If oSeguridad.Login() = False Then
            Exit Sub
        End If

        ' The user may have changed, so the status label shows the one now logged in.
        Me.UsuarioToolStripStatusLabel.Text = USUARIO
    End Sub

End Class
