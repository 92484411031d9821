' Stand-in for System.Data.OleDb, compiled into CP (see OleDbConnection.vb): commands, their
' positional ? parameters, the reader and the data adapter. A query is
' SELECT columns FROM table [WHERE ...] [GROUP BY ...] [ORDER BY ...]; the WHERE clause, with each
' ? replaced by its parameter, filters the table as a DataView row filter (text compared without
' case, as Jet does), GROUP BY gives distinct rows of the columns chosen, ORDER BY sorts.

Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Friend Class OleDbParameterCollection

        Friend ReadOnly Valores As New List(Of Object)

        ''' <summary>
        ''' Parameters are bound by position; the name is not used.
        ''' </summary>
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Valores.Add(value)
        End Sub

    End Class

    Friend Class OleDbCommand
        Implements IDisposable

        Private Shared ReadOnly CONSULTA As New Regex("^\s*SELECT\s+(?<columnas>.+?)\s+FROM\s+(?<tabla>\[[^\]]+\]|[^\s;]+)(?:\s+WHERE\s+(?<donde>.+?))?(?:\s+GROUP\s+BY\s+(?<grupo>.+?))?(?:\s+ORDER\s+BY\s+(?<orden>.+?))?\s*;?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)

        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Consultar())
        End Function

        Friend Function Consultar() As DataTable
            Dim m As Match = CONSULTA.Match(CommandText)
            If Not m.Success Then
                Throw New InvalidOperationException("Consulta no admitida: " & CommandText)
            End If
            Dim vista As New DataView(Connection.Tabla(m.Groups("tabla").Value.Trim("["c, "]"c)))
            If m.Groups("donde").Success Then
                vista.RowFilter = ConParametros(m.Groups("donde").Value)
            End If
            If m.Groups("orden").Success Then
                vista.Sort = m.Groups("orden").Value
            End If
            Dim columnas As String = m.Groups("columnas").Value.Trim
            If columnas = "*" Then
                Return vista.ToTable()
            End If
            Return vista.ToTable(m.Groups("grupo").Success, columnas.Split(","c).Select(Function(c) c.Trim).ToArray)
        End Function

        ''' <summary>
        ''' The clause with each ? outside quotes replaced by its parameter, in order, as a literal.
        ''' </summary>
        Private Function ConParametros(ByVal clausula As String) As String
            Dim resultado As New Text.StringBuilder
            Dim n As Integer = 0
            Dim enComillas As Boolean = False
            For Each c As Char In clausula
                If c = "'"c Then enComillas = Not enComillas
                If c = "?"c AndAlso Not enComillas Then
                    Dim valor As Object = Parameters.Valores(n)
                    n += 1
                    If TypeOf valor Is Date Then
                        resultado.Append("#" & CDate(valor).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "#")
                    ElseIf IsNumeric(valor) AndAlso Not TypeOf valor Is String Then
                        resultado.Append(Convert.ToString(valor, Globalization.CultureInfo.InvariantCulture))
                    Else
                        resultado.Append("'" & Convert.ToString(valor).Replace("'", "''") & "'")
                    End If
                Else
                    resultado.Append(c)
                End If
            Next
            Return resultado.ToString
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

    Friend Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly tabla As DataTable
        Private fila As Integer = -1

        Friend Sub New(ByVal tabla As DataTable)
            Me.tabla = tabla
        End Sub

        Public Function Read() As Boolean
            fila += 1
            Return fila < tabla.Rows.Count
        End Function

        ''' <summary>
        ''' The value of a column of the current row; names are matched without case.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return tabla.Rows(fila)(name)
            End Get
        End Property

        Public Sub Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

    Friend Class OleDbDataAdapter
        Implements IDisposable

        Private ReadOnly comando As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            comando = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        ''' <summary>
        ''' Adds the rows of the query (and its columns, where missing) to the table.
        ''' </summary>
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim resultado As DataTable = comando.Consultar()
            dataTable.Load(resultado.CreateDataReader())
            Return resultado.Rows.Count
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

End Namespace
