' Part of the Crystal Reports stand-in: a report's definition, read from the embedded resource its
' class names (FullResourceName, e.g. "CP.crListados_archivos_areas.rpt", in the class's assembly).
' The stand-in's plain text form of a definition, one table after another:
'   -- a comment line
'   [TABLA]              the SQL below, up to the next [...], gives the report's table TABLA
'   [SUBINFORME/TABLA]   the same for a table of the subreport SUBINFORME
'   [TABLA] CAMPO = OTRA.CAMPO2 AND ...   TABLA linked to another table of the report (one the
'                        program hands it, or one read before it, or its main report's): only the
'                        rows whose fields hold the values of a row of OTRA are kept
' @NOMBRE in the SQL is the report's parameter NOMBRE (a subreport's own, else its main report's).
' A report with a connection reads, through System.Data.SqlClient on that connection (a subreport's
' own, else its main report's), each table of its definition that the program did not hand it. The
' selection formula the program sets filters the report's first table; the program only appends
' " AND (...)" of {TABLA.CAMPO} = number or 'text', joined by AND / OR, to the report's own
' selection, which is its SQL.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text.RegularExpressions

Namespace CrystalDecisions.CrystalReports.Engine

    Friend Module Definicion

        ''' <summary>Reads the tables of the main report's definition that were not handed to it or its subreports.</summary>
        Friend Sub Leer(ByVal rpt As ReportDocument)
            If rpt.Padre IsNot Nothing OrElse rpt.DataSourceConnections.Conexion.ServerName = "" Then Return
            ' {TABLA.CAMPO} is the column CAMPO; the report's own selection is its SQL, so the leading AND goes.
            Dim filtro As String = Regex.Replace(rpt.RecordSelectionFormula, "\{[^.}]*\.([^}]*)\}", "[$1]").Trim()
            If filtro.StartsWith("AND ", StringComparison.OrdinalIgnoreCase) Then filtro = filtro.Substring(4)
            Dim primera As Boolean = True
            For Each t As String() In Tablas(rpt)
                Dim destino As ReportDocument = If(t(0) = "", rpt, rpt.Subreports(t(0)))
                Dim tabla As Table = destino.Database.Tables(t(1))
                If Not tabla.Entregada Then
                    tabla.Datos = Consultar(destino, t(1), t(2))
                    If primera AndAlso destino Is rpt AndAlso filtro <> "" Then tabla.Datos = New DataView(tabla.Datos) With {.RowFilter = filtro}.ToTable(t(1))
                    If t(3) <> "" Then Enlazar(tabla.Datos, t(3), destino)
                End If
                primera = primera AndAlso destino IsNot rpt
            Next
        End Sub

        ''' <summary>(subreport or "", table, SQL, link) for each table of the definition, in its order; none without one.</summary>
        Private Function Tablas(ByVal rpt As ReportDocument) As List(Of String())
            Dim lista As New List(Of String())
            Using s As Stream = rpt.GetType().Assembly.GetManifestResourceStream(rpt.FullResourceName)
                If s Is Nothing Then Return lista
                Using lector As New StreamReader(s)
                    Dim linea As String = lector.ReadLine()
                    While linea IsNot Nothing
                        linea = linea.Trim()
                        If linea.StartsWith("[") Then
                            Dim partes As String() = linea.Substring(1, linea.IndexOf("]"c) - 1).Split("/"c)
                            lista.Add({If(partes.Length > 1, partes(0), ""), partes(partes.Length - 1), "", linea.Substring(linea.IndexOf("]"c) + 1).Trim()})
                        ElseIf linea <> "" AndAlso Not linea.StartsWith("--") Then
                            lista(lista.Count - 1)(2) &= linea & vbLf
                        End If
                        linea = lector.ReadLine()
                    End While
                End Using
            End Using
            Return lista
        End Function

        ''' <summary>Keeps the rows whose linked fields hold the values of a row of the linked table.</summary>
        Private Sub Enlazar(ByVal datos As DataTable, ByVal enlace As String, ByVal rpt As ReportDocument)
            ' Each condition "CAMPO = OTRA.CAMPO2" as {CAMPO, OTRA, CAMPO2}.
            Dim pares As List(Of String()) = Regex.Split(enlace, " AND ", RegexOptions.IgnoreCase).Select(Function(c) c.Split("="c, "."c).Select(Function(x) x.Trim()).ToArray()).ToList()
            Dim otra As Predicate(Of Table) = Function(x) String.Equals(x.Name, pares(0)(1), StringComparison.OrdinalIgnoreCase)
            Dim enlazada As Table = If(rpt.Database.Tables.Lista.Find(otra), rpt.Padre?.Database.Tables.Lista.Find(otra))
            If enlazada Is Nothing Then Return
            Dim clave = Function(r As DataRow, i As Integer) String.Join("|", pares.Select(Function(p) Convert.ToString(r(p(i)))))
            Dim claves As New HashSet(Of String)(enlazada.Datos.Rows.Cast(Of DataRow).Select(Function(r) clave(r, 2)))
            For Each r As DataRow In datos.Select()
                If Not claves.Contains(clave(r, 0)) Then datos.Rows.Remove(r)
            Next
        End Sub

        Private Function Consultar(ByVal rpt As ReportDocument, ByVal nombre As String, ByVal sql As String) As DataTable
            Dim cn As ConnectionInfo = rpt.DataSourceConnections.Conexion
            If cn.ServerName = "" Then cn = rpt.Padre.DataSourceConnections.Conexion
            Dim cadena As New SqlConnectionStringBuilder With {.DataSource = cn.ServerName, .InitialCatalog = cn.DatabaseName,
                .IntegratedSecurity = cn.IntegratedSecurity, .MultipleActiveResultSets = True}
            If Not cn.IntegratedSecurity Then
                cadena.UserID = cn.UserID
                cadena.Password = cn.Password
            End If
            Dim dt As New DataTable(nombre)
            Using da As New SqlDataAdapter(sql, cadena.ConnectionString)
                For Each m As Match In Regex.Matches(sql, "@(\w+)")
                    If da.SelectCommand.Parameters.Contains(m.Value) Then Continue For
                    Dim p As ParameterFieldDefinition = rpt.DataDefinition.ParameterFields.Buscar(m.Groups(1).Value)
                    If p Is Nothing AndAlso rpt.Padre IsNot Nothing Then p = rpt.Padre.DataDefinition.ParameterFields.Buscar(m.Groups(1).Value)
                    If p Is Nothing Then Throw New InvalidOperationException("Missing parameter values: " & m.Groups(1).Value)
                    da.SelectCommand.Parameters.AddWithValue(m.Value, If(p.Valor, DBNull.Value))
                Next
                da.Fill(dt)
            End Using
            Return dt
        End Function

    End Module

End Namespace
