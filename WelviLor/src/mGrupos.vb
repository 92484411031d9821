''' <summary>
''' Declares one shared Collection; it stays Nothing until some caller assigns it.
''' </summary>
Public Module mGrupos

    Public ColeccionLeyendaCampoGrupo As Collection

End Module
