' Stand-in for the Excel interop assembly (Microsoft.Office.Interop.Excel): Excel is a host program
' that is not here. Application, Workbooks and Workbook keep ClosedXML workbooks: SaveAs writes the
' .xlsx, Open reads one (.xls through ExcelDataReader), ExportAsFixedFormat writes a plain PDF of
' the cells, and making the application visible hands the open workbooks to the desktop's opener.

Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    <System.Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application

        Private _Visible As Boolean

        Public Property DisplayAlerts As Boolean = True

        Public ReadOnly Property Workbooks As Workbooks

        Public Sub New()
            Workbooks = New Workbooks(Me)
        End Sub

        ''' <summary>
        ''' Showing the application saves each open workbook to a temporary .xlsx and opens it with
        ''' the program the desktop associates with it.
        ''' </summary>
        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(ByVal value As Boolean)
                _Visible = value
                If value Then
                    For Each libro As Workbook In Workbooks
                        Dim archivo As String = IO.Path.Combine(IO.Path.GetTempPath(), "Libro" & Guid.NewGuid.ToString("N").Substring(0, 8) & ".xlsx")
                        libro.Libro.SaveAs(archivo)
                        Process.Start(archivo)
                    Next
                End If
            End Set
        End Property

        Public Sub Quit()
            For Each libro As Workbook In Workbooks.ToList()
                libro.Close()
            Next
        End Sub

    End Class

    Public Class Workbooks
        Implements IEnumerable(Of Workbook)

        Private ReadOnly aplicacion As Application
        Private ReadOnly libros As New List(Of Workbook)

        Friend Sub New(ByVal aplicacion As Application)
            Me.aplicacion = aplicacion
        End Sub

        ''' <summary>
        ''' A new workbook with one sheet, Hoja1.
        ''' </summary>
        Public Function Add(Optional ByVal Template As Object = Nothing) As Workbook
            Dim x As New XLWorkbook
            x.Worksheets.Add("Hoja1")
            Return Agregar(x)
        End Function

        Public Function Open(ByVal Filename As String) As Workbook
            If IO.Path.GetExtension(Filename).ToUpperInvariant = ".XLS" Then
                Return Agregar(LeerXLS(Filename))
            End If
            Return Agregar(New XLWorkbook(Filename))
        End Function

        ''' <summary>
        ''' Sheets and values of an Excel 97-2003 workbook, which ClosedXML does not read.
        ''' </summary>
        Private Shared Function LeerXLS(ByVal archivo As String) As XLWorkbook
            Dim x As New XLWorkbook
            Using st As IO.Stream = IO.File.Open(archivo, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite),
                  lector As ExcelDataReader.IExcelDataReader = ExcelDataReader.ExcelReaderFactory.CreateReader(st)
                Do
                    Dim hoja As IXLWorksheet = x.Worksheets.Add(lector.Name)
                    Dim fila As Integer = 0
                    While lector.Read()
                        fila += 1
                        For c As Integer = 0 To lector.FieldCount - 1
                            Range.AsignarValor(hoja.Cell(fila, c + 1), lector.GetValue(c))
                        Next
                    End While
                Loop While lector.NextResult()
            End Using
            Return x
        End Function

        Private Function Agregar(ByVal x As XLWorkbook) As Workbook
            Dim libro As New Workbook(aplicacion, x)
            libros.Add(libro)
            Return libro
        End Function

        Friend Sub Quitar(ByVal libro As _Workbook)
            libros.Remove(CType(libro, Workbook))
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return libros.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of Workbook) Implements IEnumerable(Of Workbook).GetEnumerator
            Return libros.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

    End Class

    Public Class _Workbook

        Friend ReadOnly Libro As XLWorkbook
        Private ReadOnly hojas As New Dictionary(Of IXLWorksheet, Worksheet)
        Friend HojaActiva As IXLWorksheet

        Public ReadOnly Property Application As Application
        Public ReadOnly Property Worksheets As Sheets

        Friend Sub New(ByVal aplicacion As Application, ByVal x As XLWorkbook)
            Application = aplicacion
            Libro = x
            Worksheets = New Sheets(Me)
            HojaActiva = x.Worksheets.First()
        End Sub

        Public ReadOnly Property Sheets As Sheets
            Get
                Return Worksheets
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Object
            Get
                Return Hoja(HojaActiva)
            End Get
        End Property

        ''' <summary>
        ''' The one Worksheet object of each sheet.
        ''' </summary>
        Friend Function Hoja(ByVal x As IXLWorksheet) As Worksheet
            If Not hojas.ContainsKey(x) Then
                hojas.Add(x, New Worksheet(Me, x))
            End If
            Return hojas(x)
        End Function

        ''' <summary>
        ''' Writes the workbook as .xlsx, replacing a file of that name.
        ''' </summary>
        Public Sub SaveAs(Optional ByVal Filename As Object = Nothing, Optional ByVal FileFormat As Object = Nothing, Optional ByVal Password As Object = Nothing,
                          Optional ByVal WriteResPassword As Object = Nothing, Optional ByVal ReadOnlyRecommended As Object = Nothing, Optional ByVal CreateBackup As Object = Nothing,
                          Optional ByVal AccessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange, Optional ByVal ConflictResolution As Object = Nothing,
                          Optional ByVal AddToMru As Object = Nothing, Optional ByVal TextCodepage As Object = Nothing, Optional ByVal TextVisualLayout As Object = Nothing,
                          Optional ByVal Local As Object = Nothing)
            Libro.SaveAs(CStr(Filename))
        End Sub

        ''' <summary>
        ''' Writes the cells of every sheet as plain text lines to a PDF file.
        ''' </summary>
        Public Sub ExportAsFixedFormat(ByVal Type As XlFixedFormatType, Optional ByVal Filename As Object = Nothing)
            mPDF.Escribir(Libro, CStr(Filename))
        End Sub

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing, Optional ByVal Filename As Object = Nothing, Optional ByVal RouteWorkbook As Object = Nothing)
            Application.Workbooks.Quitar(Me)
        End Sub

    End Class

    Public Class Workbook
        Inherits _Workbook

        Friend Sub New(ByVal aplicacion As Application, ByVal x As XLWorkbook)
            MyBase.New(aplicacion, x)
        End Sub

    End Class

End Namespace
