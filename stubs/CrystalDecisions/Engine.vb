' Stand-in for CrystalDecisions.CrystalReports.Engine (Crystal Reports runtime). Crystal Reports
' is a renderer and is not rebuilt: a report keeps what the program gives it (data source tables,
' parameter values, selection formula, connection, print and export options); a report with a
' connection also reads the tables of its definition that it was not handed (Definicion.vb); the
' viewer shows that content and Export writes it to the file asked for. No .rpt layout is read.
Imports System.Globalization
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Public Overridable Property ResourceName As String = ""
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String = ""
        Public Property RecordSelectionFormula As String = ""
        Public ReadOnly Property ReportDefinition As New ReportDefinition
        Public ReadOnly Property DataDefinition As New DataDefinition
        Public ReadOnly Property DataSourceConnections As New DataSourceConnections
        Public ReadOnly Property Database As New Database
        Public ReadOnly Property Subreports As Subreports
        ''' <summary>The main report of a subreport.</summary>
        Friend Padre As ReportDocument

        Public Sub New()
            Subreports = New Subreports(Me)
        End Sub
        Public ReadOnly Property ExportOptions As New ExportOptions
        Public ReadOnly Property PrintOptions As New PrintOptions

        ''' <summary>
        ''' A name the report does not define is added here as a new parameter; the Crystal engine
        ''' rejects it.
        ''' </summary>
        Public Sub SetParameterValue(ByVal name As String, ByVal val As Object)
            DataDefinition.ParameterFields.Fijar(name, val)
        End Sub

        ''' <summary>A DataSet gives one report table per table; a DataTable one table of its name.</summary>
        Public Sub SetDataSource(ByVal val As Object)
            If TypeOf val Is DataSet Then
                For Each dt As DataTable In CType(val, DataSet).Tables
                    Database.Tables(dt.TableName).SetDataSource(dt)
                Next
            ElseIf TypeOf val Is DataTable Then
                Database.Tables(CType(val, DataTable).TableName).SetDataSource(val)
            Else
                ' An IDataReader or IEnumerable, which the Crystal engine also accepts, is refused
                ' here.
                Throw New ArgumentException("Origen de datos no soportado.")
            End If
        End Sub

        ''' <summary>The data comes from the program itself; there is nothing to read again.</summary>
        Public Sub Refresh()
        End Sub

        ''' <summary>
        ''' Does nothing here; the Crystal engine checks the report's tables against the database.
        ''' </summary>
        Public Sub VerifyDatabase()
        End Sub

        Public Sub Export()
            Dim destino As DiskFileDestinationOptions = TryCast(ExportOptions.DestinationOptions, DiskFileDestinationOptions)
            If ExportOptions.ExportDestinationType <> ExportDestinationType.DiskFile OrElse destino Is Nothing OrElse String.IsNullOrEmpty(destino.DiskFileName) Then
                Throw New InvalidOperationException("Falta el archivo de destino de la exportación.")
            End If
            ' Only PDF to a disk file is written here; the Crystal engine also exports to other
            ' formats and destinations.
            If ExportOptions.ExportFormatType <> ExportFormatType.PortableDocFormat Then
                Throw New NotSupportedException("Formato de exportación no soportado.")
            End If
            PdfSimple.Escribir(destino.DiskFileName, Contenido(), PrintOptions.PaperOrientation = PaperOrientation.Landscape)
        End Sub

        Public Sub Close()
            Database.Tables.Lista.Clear()
            For Each s As ReportDocument In Subreports.Lista
                s.Close()
            Next
        End Sub

        ''' <summary>Title, parameters, selection formula and connection, one line each.</summary>
        Friend Function Encabezado() As List(Of String)
            Dim lineas As New List(Of String)
            lineas.Add(If(ResourceName <> "", ResourceName, Me.GetType().Name))
            For Each p As ParameterFieldDefinition In DataDefinition.ParameterFields.Lista
                lineas.Add(p.Name & " = " & Texto(p.Valor))
            Next
            If RecordSelectionFormula <> "" Then lineas.Add("Selección: " & RecordSelectionFormula)
            Dim cn As ConnectionInfo = DataSourceConnections.Conexion
            If cn.DatabaseName <> "" Then lineas.Add("Base de datos: " & cn.DatabaseName & " (" & cn.ServerName & ")")
            Return lineas
        End Function

        ''' <summary>The whole report as text lines: heading, each table, each subreport.</summary>
        Friend Function Contenido() As List(Of String)
            Definicion.Leer(Me)
            Dim lineas As List(Of String) = Encabezado()
            For Each t As Table In Database.Tables.Lista
                lineas.Add("")
                lineas.Add(t.Name & " (" & t.Datos.Rows.Count & " filas)")
                Dim columnas As New List(Of String)
                For Each c As DataColumn In t.Datos.Columns
                    columnas.Add(c.ColumnName)
                Next
                lineas.Add(String.Join(" | ", columnas))
                For Each r As DataRow In t.Datos.Rows
                    Dim valores As New List(Of String)
                    For Each v As Object In r.ItemArray
                        valores.Add(Texto(v))
                    Next
                    lineas.Add(String.Join(" | ", valores))
                Next
            Next
            For Each s As ReportDocument In Subreports.Lista
                lineas.Add("")
                lineas.AddRange(s.Contenido())
            Next
            Return lineas
        End Function

        Friend Shared Function Texto(ByVal valor As Object) As String
            If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
            Return Convert.ToString(valor, CultureInfo.CurrentCulture)
        End Function
    End Class

    Public Class ReportClass
        Inherits ReportDocument
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New Sections
    End Class

    ''' <summary>Without a layout a report has no sections.</summary>
    Public Class Sections
        Friend ReadOnly Lista As New List(Of Section)
        Default Public ReadOnly Property Item(ByVal index As Integer) As Section
            Get
                Return Lista(index)
            End Get
        End Property
    End Class

    Public Class Section
    End Class

    Public Class DataDefinition
        Public ReadOnly Property ParameterFields As New ParameterFieldDefinitions
    End Class

    ''' <summary>The parameters in the order the program first set them.</summary>
    Public Class ParameterFieldDefinitions
        Friend ReadOnly Lista As New List(Of ParameterFieldDefinition)
        Default Public ReadOnly Property Item(ByVal index As Integer) As ParameterFieldDefinition
            Get
                Return Lista(index)
            End Get
        End Property
        Friend Function Buscar(ByVal nombre As String) As ParameterFieldDefinition
            Return Lista.Find(Function(x) String.Equals(x.Name, nombre, StringComparison.OrdinalIgnoreCase))
        End Function
        Friend Sub Fijar(ByVal nombre As String, ByVal valor As Object)
            Dim p As ParameterFieldDefinition = Buscar(nombre)
            If p Is Nothing Then
                p = New ParameterFieldDefinition(nombre)
                Lista.Add(p)
            End If
            p.Valor = valor
        End Sub
    End Class

    Public Class ParameterFieldDefinition
        Implements IParameterField
        Friend Valor As Object
        Friend Sub New(ByVal nombre As String)
            Name = nombre
        End Sub
        Public ReadOnly Property Name As String Implements IParameterField.Name
    End Class

    ''' <summary>A report has one connection, index 0.</summary>
    Public Class DataSourceConnections
        Friend ReadOnly Conexion As New ConnectionInfo
        Default Public ReadOnly Property Item(ByVal index As Integer) As IConnectionInfo
            Get
                If index <> 0 Then Throw New ArgumentOutOfRangeException(NameOf(index))
                Return Conexion
            End Get
        End Property
    End Class

    Friend Class ConnectionInfo
        Implements IConnectionInfo
        Friend ServerName As String = ""
        Friend DatabaseName As String = ""
        Friend UserID As String = ""
        Friend Password As String = ""
        Friend IntegratedSecurity As Boolean
        Public Sub SetConnection(ByVal server As String, ByVal database As String, ByVal useIntegratedSecurity As Boolean) Implements IConnectionInfo.SetConnection
            ServerName = server
            DatabaseName = database
            IntegratedSecurity = useIntegratedSecurity
        End Sub
        Public Sub SetLogon(ByVal user As String, ByVal password As String) Implements IConnectionInfo.SetLogon
            UserID = user
            Me.Password = password
        End Sub
    End Class

    Public Class Database
        Public ReadOnly Property Tables As New Tables
    End Class

    ''' <summary>A table comes to be when the program names it.</summary>
    Public Class Tables
        Friend ReadOnly Lista As New List(Of Table)
        Default Public ReadOnly Property Item(ByVal name As String) As Table
            Get
                Dim t As Table = Lista.Find(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
                If t Is Nothing Then
                    t = New Table(name)
                    Lista.Add(t)
                End If
                Return t
            End Get
        End Property
    End Class

    Public Class Table
        Friend Datos As New DataTable
        ''' <summary>Handed by the program (else read from the report's definition).</summary>
        Friend Entregada As Boolean
        Friend Sub New(ByVal nombre As String)
            Name = nombre
        End Sub
        Public ReadOnly Property Name As String
        Public Sub SetDataSource(ByVal val As Object)
            Entregada = True
            If TypeOf val Is DataTable Then
                Datos = CType(val, DataTable)
            ElseIf TypeOf val Is DataSet AndAlso CType(val, DataSet).Tables.Count > 0 Then
                Datos = CType(val, DataSet).Tables(0)
            Else
                Throw New ArgumentException("Origen de datos no soportado.")
            End If
        End Sub
    End Class

    ''' <summary>A subreport comes to be when the program names it.</summary>
    Public Class Subreports
        Friend ReadOnly Lista As New List(Of ReportDocument)
        Private ReadOnly Informe As ReportDocument
        Friend Sub New(ByVal informe As ReportDocument)
            Me.Informe = informe
        End Sub
        Default Public ReadOnly Property Item(ByVal name As String) As ReportDocument
            Get
                Dim s As ReportDocument = Lista.Find(Function(x) String.Equals(x.ResourceName, name, StringComparison.OrdinalIgnoreCase))
                If s Is Nothing Then
                    s = New ReportDocument With {.ResourceName = name, .Padre = Informe}
                    Lista.Add(s)
                End If
                Return s
            End Get
        End Property
    End Class

    Public Class PrintOptions
        Public Property PaperOrientation As PaperOrientation = PaperOrientation.Portrait
    End Class

End Namespace
