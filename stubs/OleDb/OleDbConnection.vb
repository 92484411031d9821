' Stand-in for System.Data.OleDb, compiled into CP: Mono's OleDb provider is not implemented, and
' the Jet/ACE providers are Windows components. A connection reads two kinds of data source:
' Excel workbooks (.xls and .xlsx, Extended Properties "Excel ...;HDR=YES"), whose sheets are the
' tables [SHEET$], read with ExcelDataReader as Jet reads them; and a Jet database such as
' TABLAS.MDB, shipped as a folder of the same name without extension (TABLAS) holding one
' tab-separated text file per table (MANUAL_FUNCIONES.txt: a header line, then a row a line).

Imports System.Data.Common

Namespace Global.System.Data.OleDb

    Friend Class OleDbConnectionStringBuilder
        Inherits DbConnectionStringBuilder

        Public Property DataSource As String
            Get
                Return Valor("Data Source")
            End Get
            Set(ByVal value As String)
                Me("Data Source") = value
            End Set
        End Property

        Public Property Provider As String
            Get
                Return Valor("Provider")
            End Get
            Set(ByVal value As String)
                Me("Provider") = value
            End Set
        End Property

        Friend Function Valor(ByVal clave As String) As String
            If ContainsKey(clave) Then Return CStr(Me(clave))
            Return ""
        End Function

    End Class

    Friend Class OleDbConnection
        Implements IDisposable

        Public Property ConnectionString As String

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Private Function Cadena() As OleDbConnectionStringBuilder
            Return New OleDbConnectionStringBuilder With {.ConnectionString = ConnectionString}
        End Function

        Private Function EsExcel() As Boolean
            Return Cadena.Valor("Extended Properties").ToUpperInvariant.Contains("EXCEL")
        End Function

        ''' <summary>
        ''' Folder of the text tables of a Jet database: its file name without the extension.
        ''' </summary>
        Private Function CarpetaTablas() As String
            Return Global.System.IO.Path.ChangeExtension(Cadena.DataSource, Nothing)
        End Function

        ''' <summary>
        ''' Fails, as the provider does, when the data source is not there.
        ''' </summary>
        Public Sub Open()
            If EsExcel() Then
                If Not Global.System.IO.File.Exists(Cadena.DataSource) Then
                    Throw New InvalidOperationException("No se encontró el archivo '" & Cadena.DataSource & "'.")
                End If
            ElseIf Not Global.System.IO.Directory.Exists(CarpetaTablas()) Then
                Throw New InvalidOperationException("No se encontró la base de datos '" & Cadena.DataSource & "'.")
            End If
        End Sub

        Public Sub Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ''' <summary>
        ''' The rows of a table: a sheet for an Excel source (name ending in $), else a text table.
        ''' </summary>
        Friend Function Tabla(ByVal nombre As String) As DataTable
            If EsExcel() Then
                Return LeerHoja(Cadena.DataSource, nombre.TrimEnd("$"c))
            End If
            Return LeerTablaTexto(Global.System.IO.Path.Combine(CarpetaTablas(), nombre & ".txt"))
        End Function

        Private Shared Function LeerTablaTexto(ByVal archivo As String) As DataTable
            Dim lineas() As String = Global.System.IO.File.ReadAllLines(archivo)
            Dim dt As New DataTable(Global.System.IO.Path.GetFileNameWithoutExtension(archivo))
            For Each columna As String In lineas(0).Split(ControlChars.Tab)
                dt.Columns.Add(columna, GetType(String))
            Next
            For Each linea As String In lineas.Skip(1)
                If linea.Trim <> "" Then
                    dt.Rows.Add(linea.Split(ControlChars.Tab))
                End If
            Next
            Return dt
        End Function

        ''' <summary>
        ''' A sheet as Jet reads it with HDR=YES: the block in use (empty rows and leading empty
        ''' columns left out), its first row the column names (F1, F2... where blank), each column
        ''' typed as Double, Date or Boolean when all its values are, else as text.
        ''' </summary>
        Private Shared Function LeerHoja(ByVal archivo As String, ByVal hoja As String) As DataTable
            Dim filas As New List(Of Object())
            Dim encontrada As Boolean = False
            Using st As Global.System.IO.Stream = Global.System.IO.File.Open(archivo, Global.System.IO.FileMode.Open, Global.System.IO.FileAccess.Read, Global.System.IO.FileShare.ReadWrite),
                  lector As Global.ExcelDataReader.IExcelDataReader = Global.ExcelDataReader.ExcelReaderFactory.CreateReader(st)
                Do
                    If String.Equals(lector.Name, hoja, StringComparison.OrdinalIgnoreCase) Then
                        encontrada = True
                        While lector.Read()
                            Dim valores(lector.FieldCount - 1) As Object
                            For c As Integer = 0 To lector.FieldCount - 1
                                valores(c) = lector.GetValue(c)
                            Next
                            If valores.Any(Function(v) v IsNot Nothing AndAlso Not TypeOf v Is DBNull AndAlso v.ToString <> "") Then
                                filas.Add(valores)
                            End If
                        End While
                    End If
                Loop While Not encontrada AndAlso lector.NextResult()
            End Using
            If Not encontrada Then
                Throw New InvalidOperationException("No se encontró la hoja '" & hoja & "$' en el archivo '" & archivo & "'.")
            End If

            Dim dt As New DataTable(hoja)
            If filas.Count = 0 Then Return dt
            Dim lleno = Function(f() As Object, c As Integer) c < f.Length AndAlso f(c) IsNot Nothing AndAlso Not TypeOf f(c) Is DBNull AndAlso f(c).ToString <> ""
            Dim ancho As Integer = filas.Max(Function(f) f.Length)
            Dim primera As Integer = Enumerable.Range(0, ancho).First(Function(c) filas.Any(Function(f) lleno(f, c)))
            Dim ultima As Integer = Enumerable.Range(0, ancho).Last(Function(c) filas.Any(Function(f) lleno(f, c)))
            For columna As Integer = primera To ultima
                Dim c As Integer = columna
                Dim nombre As String = If(lleno(filas(0), c), filas(0)(c).ToString.Trim, "F" & (c - primera + 1))
                If dt.Columns.Contains(nombre) Then nombre &= (c - primera + 1)
                Dim valores = filas.Skip(1).Where(Function(f) lleno(f, c)).Select(Function(f) f(c)).ToList
                Dim tipo As Type = GetType(String)
                If valores.Count > 0 AndAlso valores.All(Function(v) TypeOf v Is Double OrElse TypeOf v Is Integer OrElse TypeOf v Is Decimal) Then
                    tipo = GetType(Double)
                ElseIf valores.Count > 0 AndAlso valores.All(Function(v) TypeOf v Is Date) Then
                    tipo = GetType(Date)
                ElseIf valores.Count > 0 AndAlso valores.All(Function(v) TypeOf v Is Boolean) Then
                    tipo = GetType(Boolean)
                End If
                dt.Columns.Add(nombre, tipo)
            Next
            For Each f As Object() In filas.Skip(1)
                Dim fila As DataRow = dt.NewRow
                For c As Integer = primera To ultima
                    If lleno(f, c) Then
                        fila(c - primera) = If(dt.Columns(c - primera).DataType Is GetType(String), Convert.ToString(f(c)), f(c))
                    End If
                Next
                dt.Rows.Add(fila)
            Next
            Return dt
        End Function

    End Class

End Namespace
