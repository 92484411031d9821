<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSJ_ReportesViewerTotalesGenerales
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.crv1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageAgrupado = New System.Windows.Forms.TabPage()
        Me.TabPageTotal = New System.Windows.Forms.TabPage()
        Me.crv2 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.TabControl1.SuspendLayout()
        Me.TabPageAgrupado.SuspendLayout()
        Me.TabPageTotal.SuspendLayout()
        Me.SuspendLayout()
        '
        'crv1
        '
        Me.crv1.ActiveViewIndex = -1
        Me.crv1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.crv1.Cursor = System.Windows.Forms.Cursors.Default
        Me.crv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crv1.Location = New System.Drawing.Point(3, 3)
        Me.crv1.Name = "crv1"
        Me.crv1.ShowGroupTreeButton = False
        Me.crv1.ShowParameterPanelButton = False
        Me.crv1.ShowRefreshButton = False
        Me.crv1.Size = New System.Drawing.Size(970, 530)
        Me.crv1.TabIndex = 0
        Me.crv1.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageAgrupado)
        Me.TabControl1.Controls.Add(Me.TabPageTotal)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(984, 562)
        Me.TabControl1.TabIndex = 1
        '
        'TabPageAgrupado
        '
        Me.TabPageAgrupado.Controls.Add(Me.crv1)
        Me.TabPageAgrupado.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAgrupado.Name = "TabPageAgrupado"
        Me.TabPageAgrupado.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAgrupado.Size = New System.Drawing.Size(976, 536)
        Me.TabPageAgrupado.TabIndex = 0
        Me.TabPageAgrupado.Text = "Agrupado"
        Me.TabPageAgrupado.UseVisualStyleBackColor = True
        '
        'TabPageTotal
        '
        Me.TabPageTotal.Controls.Add(Me.crv2)
        Me.TabPageTotal.Location = New System.Drawing.Point(4, 22)
        Me.TabPageTotal.Name = "TabPageTotal"
        Me.TabPageTotal.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageTotal.Size = New System.Drawing.Size(976, 536)
        Me.TabPageTotal.TabIndex = 1
        Me.TabPageTotal.Text = "Total"
        Me.TabPageTotal.UseVisualStyleBackColor = True
        '
        'crv2
        '
        Me.crv2.ActiveViewIndex = -1
        Me.crv2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.crv2.Cursor = System.Windows.Forms.Cursors.Default
        Me.crv2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crv2.Location = New System.Drawing.Point(3, 3)
        Me.crv2.Name = "crv2"
        Me.crv2.ShowGroupTreeButton = False
        Me.crv2.ShowParameterPanelButton = False
        Me.crv2.ShowRefreshButton = False
        Me.crv2.Size = New System.Drawing.Size(970, 530)
        Me.crv2.TabIndex = 1
        Me.crv2.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        '
        'frmSJ_ReportesViewerTotalesGenerales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.TabControl1)
        Me.KeyPreview = True
        Me.Name = "frmSJ_ReportesViewerTotalesGenerales"
        Me.Text = "frmReportesViewer"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageAgrupado.ResumeLayout(False)
        Me.TabPageTotal.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents crv1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPageAgrupado As System.Windows.Forms.TabPage
    Friend WithEvents TabPageTotal As System.Windows.Forms.TabPage
    Friend WithEvents crv2 As CrystalDecisions.Windows.Forms.CrystalReportViewer
End Class
