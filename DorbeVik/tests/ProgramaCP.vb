''' <summary>
''' What module_compilador.vb takes from CP around it: the folder of the executable, where the
''' libraries sit (here the test's own folder), and the legajo search form, which these tests do
''' not open.
''' </summary>
Friend NotInheritable Class Application
    Friend Shared ReadOnly Property StartupPath As String
        Get
            Return IO.Path.GetDirectoryName(GetType(Application).Assembly.Location)
        End Get
    End Property
End Class

Friend Module Formularios
    Friend frmSJ_Buscar_legajo As Object
End Module
