Imports GalteMex


Public Class frmIVA_BuscarCuit

    ''' <summary>
    ''' Holds only active CUIT rows, ordered by name; it is filled once in the constructor, so
    ''' reusing this instance shows the list as it was when the form was built.
    ''' </summary>
    Dim dtCUITS As New DataTable
    ''' <summary>
    ''' Starts as True so that any exit other than cmdSeleccionar reads as a cancel; registro is
    ''' meaningful only when cancelado is False.
    ''' </summary>
    Public cancelado As Boolean = True
    Public registro As Integer

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        Using SQL_CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            SQL_CONEXION.Open()

            Using SQLDA_CUITS As New SqlClient.SqlDataAdapter("SELECT REGISTRO, NOMBRE, CUIT FROM TABLA_CUITS WHERE ACTIVO = 1 ORDER BY NOMBRE", SQL_CONEXION)
                SQLDA_CUITS.Fill(dtCUITS)

                Dim bs As New BindingSource
                bs.DataSource = dtCUITS
                With dg
                    ' Only the designer-defined columns are shown, and the selection reads the
                    ' column named dgcRegistro.
                    .AutoGenerateColumns = False
                    .DataSource = bs
                End With
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' F12 triggers the same selection path as the button.
    ''' </summary>
    Private Sub frmBuscarCuit_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdSeleccionar_Click(sender, e)
        End If
    End Sub

    Private Sub frmBuscarCuit_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The inactive count is queried twice, once for the test and once for the text; at zero
        ' the label keeps its designer text.
        If oTABLA_CUIT.SELECT_COUNT_INACTIVOS() > 0 Then
            InactivosToolStripStatusLabel1.Text = oTABLA_CUIT.SELECT_COUNT_INACTIVOS() & " CUITs están inactivos."
        End If
    End Sub

    Private Sub cmdSeleccionar_Click(sender As Object, e As EventArgs) Handles cmdSeleccionar.Click

        ' With no current row nothing happens and the form stays open.
        If dg.CurrentRow IsNot Nothing Then

            registro = CInt(dg.CurrentRow.Cells("dgcRegistro").Value)
            cancelado = False
            ' Hide instead of Close keeps the instance alive so the caller can read registro and
            ' cancelado afterwards.
            Me.Hide()
        End If
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

End Class
