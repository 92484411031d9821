''' <summary>
''' One field the period and liquidation comparisons can compare: its column name in the query,
''' whether it is compared (the user ticks it in the field selection dialog) and its data type,
''' which decides how its values are shown (dates as dd/MM/yyyy).
''' </summary>
Public Class cCamposComparacion
    Public Nombre As String
    Public Comparar As Boolean
    Public Tipo As System.Type

    Public Sub New(ByVal nombre As String, ByVal comparar As Boolean, ByVal tipo As System.Type)
        Me.Nombre = nombre
        Me.Comparar = comparar
        Me.Tipo = tipo
    End Sub
End Class
