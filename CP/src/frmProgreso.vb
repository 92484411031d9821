''' <summary>
''' A form class that declares no members or handlers of its own.
''' </summary>
Public Class frmProgreso
End Class
