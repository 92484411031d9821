' Stand-in for CrystalDecisions.Windows.Forms.CrystalReportViewer (Crystal Reports runtime): shows
' the report it is given as text (title, parameters, selection formula, database) above one grid
' for each data-source table of the report and of its subreports (those handed to it and those
' read from its definition).
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Enum ToolPanelViewType
        None = 0
    End Enum

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly txtEncabezado As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Top, .Height = 110}
        Private ReadOnly tcTablas As New TabControl With {.Dock = DockStyle.Fill}
        Private mReportSource As Object

        Public Sub New()
            Controls.Add(tcTablas)
            Controls.Add(txtEncabezado)
        End Sub

        ''' <summary>
        ''' These display options are only stored here; the Crystal viewer shows or hides its
        ''' toolbar buttons and drill-down by them.
        ''' </summary>
        Public Property ShowRefreshButton As Boolean = True
        Public Property ShowGroupTreeButton As Boolean = True
        Public Property ShowParameterPanelButton As Boolean = True
        Public Property EnableDrillDown As Boolean = True
        Public Property ToolPanelView As ToolPanelViewType
        Public Property ActiveViewIndex As Integer = -1

        Public Property ReportSource As Object
            Get
                Return mReportSource
            End Get
            Set(ByVal value As Object)
                mReportSource = value
                Mostrar()
            End Set
        End Property

        ''' <summary>The zoom is a percentage of the grids' normal font size.</summary>
        Public Sub Zoom(ByVal level As Integer)
            ' Levels 1 and 2 are plain percentages here; in the Crystal viewer they mean page
            ' width and whole page.
            If level > 0 Then tcTablas.Font = New System.Drawing.Font(Font.FontFamily, Font.Size * level / 100.0F)
        End Sub

        Private Sub Mostrar()
            tcTablas.TabPages.Clear()
            Dim rpt As ReportDocument = TryCast(mReportSource, ReportDocument)
            If rpt Is Nothing Then
                txtEncabezado.Text = If(mReportSource Is Nothing, "", mReportSource.ToString())
                Return
            End If
            Definicion.Leer(rpt)
            txtEncabezado.Text = String.Join(vbCrLf, rpt.Encabezado())
            AgregarTablas(rpt, "")
        End Sub

        Private Sub AgregarTablas(ByVal rpt As ReportDocument, ByVal prefijo As String)
            For Each t As Table In rpt.Database.Tables.Lista
                Dim dg As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .DataSource = t.Datos}
                Dim tp As New TabPage(prefijo & t.Name)
                tp.Controls.Add(dg)
                tcTablas.TabPages.Add(tp)
            Next
            For Each s As ReportDocument In rpt.Subreports.Lista
                txtEncabezado.AppendText(vbCrLf & String.Join(vbCrLf, s.Encabezado()))
                AgregarTablas(s, s.ResourceName & " / ")
            Next
        End Sub

    End Class

End Namespace
