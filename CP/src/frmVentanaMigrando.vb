''' <summary>
''' Form class whose constructor only calls InitializeComponent to build its controls.
''' </summary>
Public Class frmVentanaMigrando

	Public Sub New()
		InitializeComponent()
	End Sub

End Class
