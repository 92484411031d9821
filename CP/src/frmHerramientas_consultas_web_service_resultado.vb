''' <summary>
''' Shows what a WSFEV1 parameter query returned: its rows (dt, whose columns each query's form sets), and
''' the errors and events AFIP sent with them (code and message). frmHerramientas_consultas_web_service
''' fills the tables before ShowDialog.
''' </summary>
Public Class frmHerramientas_consultas_web_service_resultado

    Public dt As New DataTable
    Public dtErrores As New DataTable
    Public dtEventos As New DataTable

    Public Sub New()
        InitializeComponent()
        dtErrores.Columns.Add("codigo", GetType(String))
        dtErrores.Columns.Add("descripcion", GetType(String))
        dtEventos.Columns.Add("codigo", GetType(String))
        dtEventos.Columns.Add("descripcion", GetType(String))
    End Sub

    ''' <summary>
    ''' Adds the result columns, all shown as text.
    ''' </summary>
    Protected Sub Columnas(ParamArray nombres() As String)
        For Each nombre As String In nombres
            dt.Columns.Add(nombre, GetType(String))
        Next
    End Sub

    Private Sub frmHerramientas_consultas_web_service_resultado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dg.DataSource = dt
        dgErrores.DataSource = dtErrores
        dgEventos.DataSource = dtEventos
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
