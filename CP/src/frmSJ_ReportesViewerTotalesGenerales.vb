' Closes this form when the user presses Escape, handled in the form's own KeyDown event.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmSJ_ReportesViewerTotalesGenerales
    Private Sub frmSJ_ReportesViewerTotalesGenerales_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Other keys are left unhandled here.
        If e.KeyCode = Keys.Escape Then Me.Close()

    End Sub

End Class
