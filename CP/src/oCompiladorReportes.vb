Imports System.Reflection
Imports System.CodeDom.Compiler
Imports System.IO
Imports System.Text
Imports Fenix_Mensajes_Pantalla
Imports WelviLor
Imports System.Data.SqlClient

''' <summary>
''' Turns formulas from an XML report description into Visual Basic source, compiles it in memory at
''' run time and instantiates the resulting classes for the report engine. All state is shared:
''' sbCodigoDinamico accumulates the source, cp and cpar hold the compiler setup, and cres keeps the
''' last compile results. Calls must run in this order: IniciaCompilador, then the Genera/Generar
''' methods to append classes, then CompilarCodigoDinamico, then the Instanciar methods that find
''' classes by name in cres, and finally TerminaCompilador. Generated code reports failures through
''' FALLA_CALCULO and a message instead of throwing.
''' </summary>
Public Class oCompiladorReportes

    ''' <summary>
    ''' Forwards to the WelviLor module flag, so this class and the generated formulas read and
    ''' reset the same failure state.
    ''' </summary>
    Public Shared Property FALLA_CALCULO As Boolean
        Get
            Return WelviLor.Module1.FALLA_CALCULO
        End Get
        Set(ByVal value As Boolean)
            WelviLor.Module1.FALLA_CALCULO = value
        End Set
    End Property

    Public Shared cp As VBCodeProvider
    Public Shared cpar As CompilerParameters
    Public Shared cres As CompilerResults
    Public Shared sbCodigoDinamico As StringBuilder = New StringBuilder
    Public Shared sbErroresCompilacion As StringBuilder = New StringBuilder
    Public Shared executingAssembly As Assembly

    ''' <summary>
    ''' Resets the compiler and buffers for a new build, discarding any source appended before. The
    ''' generated code is compiled against the two DLLs in the application folder, so both must sit
    ''' next to the executable. The Imports header goes first because VB requires Imports before any
    ''' class; it lets formulas use GalteMex and WelviLor names unqualified.
    ''' </summary>
    Public Shared Sub IniciaCompilador()
        cp = New Microsoft.VisualBasic.VBCodeProvider
        cpar = New CompilerParameters
        cpar.GenerateExecutable = False
        cpar.GenerateInMemory = True
        cpar.IncludeDebugInformation = True
        cpar.ReferencedAssemblies.Add(("Microsoft.VisualBasic.dll"))
        cpar.ReferencedAssemblies.Add(Application.StartupPath & "\Melrilia CP Datos.dll")
        cpar.ReferencedAssemblies.Add(Application.StartupPath & "\Melrilia SJ Codigo estatico para reporte.dll")
        cpar.WarningLevel = 0
        cpar.TreatWarningsAsErrors = False
        cpar.CompilerOptions = "/optimize"
        sbCodigoDinamico.Clear()
        sbErroresCompilacion.Clear()

        sbCodigoDinamico.Append("Imports System" & ControlChars.CrLf)
        sbCodigoDinamico.Append("Imports Microsoft.VisualBasic" & ControlChars.CrLf)
        sbCodigoDinamico.Append("Imports GalteMex" & ControlChars.CrLf)
        sbCodigoDinamico.Append("Imports WelviLor" & ControlChars.CrLf)
        mConceptos.ColeccionConceptosReportes = New Collection
        mGrupos.ColeccionLeyendaCampoGrupo = New Collection
    End Sub

    ''' <summary>
    ''' Requires a prior IniciaCompilador; with the collections set to Nothing, the Clear calls
    ''' would throw a NullReferenceException.
    ''' </summary>
    Public Shared Sub TerminaCompilador()
        mConceptos.ColeccionConceptosReportes.Clear()
        mConceptos.ColeccionConceptosReportes = Nothing
        mGrupos.ColeccionLeyendaCampoGrupo.Clear()
        mGrupos.ColeccionLeyendaCampoGrupo = Nothing
        cpar = Nothing
        cp = Nothing
    End Sub

    ''' <summary>
    ''' Appends one class per column and uses the 1-based position i as the class name suffix. Three
    ''' columns yield Columna1, Columna2 and Columna3, which InstanciarColeccionColumnasReporte
    ''' later creates in the same order.
    ''' </summary>
    Public Shared Sub GeneraClasesColumnaReportesDinamico(ByVal reporteXML As cInformeXML)
        For i As Integer = 1 To reporteXML.ColumnasInformeXML.Count
            Dim oColumnaXML As cColumnaInformeXML = reporteXML.ColumnasInformeXML(i)
            GeneraClaseColumnaReporteDinamico(i, oColumnaXML.Formula)
        Next
    End Sub

    ''' <summary>
    ''' Only cuts flagged to print a title get a class, named after the cut's campo. Two printed
    ''' cuts with the same campo produce duplicate class names and a compile error.
    ''' </summary>
    Public Shared Sub GenerarClasesFuncionLeyendaCorte(ByVal reporteXML As cInformeXML)
        For Each corteXML As cCampoCorteXML In reporteXML.Cortes
            If corteXML.Imprimir_titulo Then
                GenerarClassFuncionLeyendaGrupo(corteXML.campo, corteXML.leyenda)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Saves the accumulated source to fuente.vb in the user's Personal folder, overwriting any
    ''' earlier copy, and compiles that file so error line numbers refer to it. Returns False when
    ''' any error is reported; the text and line of each error are collected in
    ''' sbErroresCompilacion.
    ''' </summary>
    Public Shared Function CompilarCodigoDinamico() As Boolean
        sbErroresCompilacion.Clear()
        Dim sw As New StreamWriter(Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\" & "fuente.vb", False, System.Text.Encoding.Default)
        sw.Write(sbCodigoDinamico.ToString)
        sw.Close()
        cres = cp.CompileAssemblyFromFile(cpar, Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\" & "fuente.vb")
        If cres.Errors.Count > 0 Then
            Dim i As Integer = 0
            For i = 0 To cres.Errors.Count - 1
                sbErroresCompilacion.Append(cres.Errors(i).ErrorText & ControlChars.CrLf & ControlChars.CrLf & "en la línea de código " & CStr(cres.Errors(i).Line))
            Next
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Empties any element that is itself a Collection before clearing the outer one, so other
    ''' references to those nested collections also see them empty.
    ''' </summary>
    Public Shared Sub LimpiarColeccionConceptos()
        For Each elemento_concepto As Object In mConceptos.ColeccionConceptosReportes
            Dim coleccion_concepto As Collection = TryCast(elemento_concepto, Collection)
            If coleccion_concepto IsNot Nothing Then coleccion_concepto.Clear()
        Next
        mConceptos.ColeccionConceptosReportes.Clear()
    End Sub

    ''' <summary>
    ''' Loads one ClassConceptoReporte per row of SJ_TABLA_CONCEPTOS, keyed by its codigo as text so
    ''' concepts can be fetched by code. A repeated codigo makes Collection.Add throw. Replaces the
    ''' collection created by IniciaCompilador.
    ''' </summary>
    Public Shared Sub InstanciarColeccionConceptosReportes()
        mConceptos.ColeccionConceptosReportes = New Collection
        Using cnn As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlCommand("SELECT * FROM SJ_TABLA_CONCEPTOS ORDER BY CODIGO", cnn)
                Dim dtr As SqlDataReader = cmd.ExecuteReader
                Dim oConceptoReporte As ClassConceptoReporte
                Do While dtr.Read
                    oConceptoReporte = New ClassConceptoReporte(CInt(dtr("codigo")))
                    mConceptos.ColeccionConceptosReportes.Add(oConceptoReporte, dtr("codigo").ToString)
                Loop
                dtr.Close()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Reads cres, so it needs a successful CompilarCodigoDinamico first. It creates ColumnaN for N
    ''' = 1 up to the column count, so ColeccionColumnas item N is the object for XML column N.
    ''' </summary>
    Public Shared Sub InstanciarColeccionColumnasReporte(ByVal ReporteXML As cInformeXML)
        WelviLor.Module1.ColeccionColumnas = New Collection
        Dim oColumnaReporte As ClassColumnaReporte
        For i As Integer = 1 To ReporteXML.ColumnasInformeXML.Count
            oColumnaReporte = CType(cres.CompiledAssembly.CreateInstance("Columna" & i), ClassColumnaReporte)
            WelviLor.Module1.ColeccionColumnas.Add(oColumnaReporte)
        Next
    End Sub

    ''' <summary>
    ''' Looks up ClassFuncionLeyendaCorte plus campo for every cut. CreateInstance returns Nothing
    ''' when no class by that name was compiled, and that Nothing still takes the cut's position,
    ''' keeping items aligned with reporteXML.Cortes.
    ''' </summary>
    Public Shared Sub InstanciarColeccionLeyendasCamposCorte(ByVal reporteXML As cInformeXML)
        For i As Integer = 1 To reporteXML.Cortes.Count
            Dim oClassLeyendaCampoGrupo As New ClassLeyendaCampoGrupo()
            oClassLeyendaCampoGrupo = CType(cres.CompiledAssembly.CreateInstance("ClassFuncionLeyendaCorte" & CType(reporteXML.Cortes(i), cCampoCorteXML).campo), ClassLeyendaCampoGrupo)
            WelviLor.mGrupos.ColeccionLeyendaCampoGrupo.Add(oClassLeyendaCampoGrupo)
        Next
    End Sub

    ''' <summary>
    ''' Emits class Columna{i}, derived from ClassColumnaReporte, whose Valor evaluates the formula
    ''' pasted in verbatim. For example, formula "1 + 2" becomes the line y = 1 + 2, so the formula
    ''' must be a single-line expression valid there.
    ''' </summary>
    Public Shared Sub GeneraClaseColumnaReporteDinamico(ByVal i As Integer, ByVal formula As String)
        sbCodigoDinamico.Append(ControlChars.CrLf)
        sbCodigoDinamico.Append(ControlChars.CrLf)
        sbCodigoDinamico.Append("Public Class Columna" & i)
        sbCodigoDinamico.Append(ControlChars.CrLf)
        sbCodigoDinamico.Append(" Inherits ClassColumnaReporte" & ControlChars.CrLf)
        sbCodigoDinamico.Append(ControlChars.CrLf)
        sbCodigoDinamico.Append(ControlChars.CrLf)
        sbCodigoDinamico.Append(" Public Sub New()" & ControlChars.CrLf)
        sbCodigoDinamico.Append("    MyBase.New()" & ControlChars.CrLf)
        sbCodigoDinamico.Append(" End Sub" & ControlChars.CrLf)
        sbCodigoDinamico.Append(ControlChars.CrLf)
        sbCodigoDinamico.Append(ControlChars.CrLf)
        sbCodigoDinamico.Append("Public Overrides Function Valor As Object" & ControlChars.CrLf)
        sbCodigoDinamico.Append("  Dim y as Object = Nothing" & ControlChars.CrLf)
        ' bref_valor marks this column as being evaluated. If a formula reaches the same column
        ' again while the flag is set, the call records a circular-reference failure instead of
        ' recursing.
        sbCodigoDinamico.Append("    If bref_valor Then" & ControlChars.CrLf)
        sbCodigoDinamico.Append("       FALLA_CALCULO = True" & ControlChars.CrLf)
        sbCodigoDinamico.Append("       FALLA_MENSAJE = " & Chr(34) & "Error de refencia circular mientras se calculaba la columna " & i.ToString() & " del reporte." & Chr(34) & ControlChars.CrLf)
        sbCodigoDinamico.Append("       Return Nothing" & ControlChars.CrLf)
        sbCodigoDinamico.Append("    End If" & ControlChars.CrLf)
        sbCodigoDinamico.Append("    bref_valor = True" & ControlChars.CrLf)
        sbCodigoDinamico.Append("  Try" & ControlChars.CrLf)
        sbCodigoDinamico.Append("     y = " & formula & ControlChars.CrLf)
        sbCodigoDinamico.Append("  Catch ex As Exception" & ControlChars.CrLf)
        ' Only the first failure's message is kept. When FALLA_CALCULO is already set, the
        ' exception is swallowed and evaluation continues with y still Nothing.
        sbCodigoDinamico.Append("     If Not FALLA_CALCULO Then" & ControlChars.CrLf)
        sbCodigoDinamico.Append("        FALLA_CALCULO = True" & ControlChars.CrLf)
        sbCodigoDinamico.Append("        FALLA_MENSAJE = ex.Message & vbCrLf & vbCrLf & " & Chr(34) & "Mientras se evaluaba la columna " & i.ToString() & " del reporte." & Chr(34) & ControlChars.CrLf)
        sbCodigoDinamico.Append("        Return Nothing" & ControlChars.CrLf)
        sbCodigoDinamico.Append("     End If" & ControlChars.CrLf)
        sbCodigoDinamico.Append("  End Try" & ControlChars.CrLf)
        ' Clearing the flag after evaluation lets the column be evaluated again for the next
        ' record.
        sbCodigoDinamico.Append("  bref_valor = False" & ControlChars.CrLf)
        sbCodigoDinamico.Append("Return y" & ControlChars.CrLf)
        sbCodigoDinamico.Append("End Function" & ControlChars.CrLf)
        sbCodigoDinamico.Append(ControlChars.CrLf)
        sbCodigoDinamico.Append(ControlChars.CrLf)
        sbCodigoDinamico.Append("End Class" & ControlChars.CrLf)
    End Sub

    ''' <summary>
    ''' Emits one shared FuncionDetalleCuando under a fixed class name, so it can be generated only
    ''' once per compile. Because the function returns Boolean, Return Nothing after the first
    ''' failure yields False.
    ''' </summary>
    Public Shared Sub GenerarClassFuncionDetalleCuandoReporteDinamico(ByVal formula As String)
        sbCodigoDinamico.Append(ControlChars.CrLf)
        sbCodigoDinamico.Append("Public Class ClassFuncionDetalleCuando" & ControlChars.CrLf)
        sbCodigoDinamico.Append(ControlChars.CrLf)
        sbCodigoDinamico.Append("Public Shared Function FuncionDetalleCuando() As Boolean" & ControlChars.CrLf)
        sbCodigoDinamico.Append("  Dim y As Boolean" & ControlChars.CrLf)
        sbCodigoDinamico.Append("  Try" & ControlChars.CrLf)
        sbCodigoDinamico.Append("     y = " & formula & ControlChars.CrLf)
        sbCodigoDinamico.Append("  Catch Ex As Exception" & ControlChars.CrLf)
        sbCodigoDinamico.Append("     If Not FALLA_CALCULO Then" & ControlChars.CrLf)
        sbCodigoDinamico.Append("        FALLA_CALCULO = True" & ControlChars.CrLf)
        sbCodigoDinamico.Append("        FALLA_MENSAJE = ex.Message & vbCrLf & vbCrLf & " & Chr(34) & "Mientras se evaluaba la condición inclir el registro. Verifique dicha condición en el diseño del reporte y reintente." & Chr(34) & ControlChars.CrLf)
        sbCodigoDinamico.Append("        Return Nothing" & ControlChars.CrLf)
        sbCodigoDinamico.Append("     End If" & ControlChars.CrLf)
        sbCodigoDinamico.Append("  End Try" & ControlChars.CrLf)
        sbCodigoDinamico.Append("  Return y" & ControlChars.CrLf)
        sbCodigoDinamico.Append("End Function" & ControlChars.CrLf)
        sbCodigoDinamico.Append(ControlChars.CrLf)
        sbCodigoDinamico.Append("End Class" & ControlChars.CrLf)
        sbCodigoDinamico.Append(ControlChars.CrLf)
    End Sub

    ''' <summary>
    ''' Emits one ClassFuncionLeyendaCorte{campo_grupo} subclass of ClassLeyendaCampoGrupo.
    ''' campo_grupo is joined into the class name, so it must be valid as part of a VB identifier.
    ''' </summary>
    Public Shared Sub GenerarClassFuncionLeyendaGrupo(ByVal campo_grupo As String, ByVal formula As String)
        sbCodigoDinamico.Append(ControlChars.CrLf)
        sbCodigoDinamico.Append("Public Class ClassFuncionLeyendaCorte" & campo_grupo & ControlChars.CrLf)
        sbCodigoDinamico.Append(" Inherits ClassLeyendaCampoGrupo" & ControlChars.CrLf)
        sbCodigoDinamico.Append(ControlChars.CrLf)
        sbCodigoDinamico.Append("Public Overrides Function Leyenda() As Object" & ControlChars.CrLf)
        sbCodigoDinamico.Append("  Dim y As Object" & ControlChars.CrLf)
        sbCodigoDinamico.Append("  Try" & ControlChars.CrLf)
        sbCodigoDinamico.Append("     y = " & formula & ControlChars.CrLf)
        sbCodigoDinamico.Append("  Catch Ex As Exception" & ControlChars.CrLf)
        sbCodigoDinamico.Append("     If Not FALLA_CALCULO Then" & ControlChars.CrLf)
        sbCodigoDinamico.Append("        FALLA_CALCULO = True" & ControlChars.CrLf)
        sbCodigoDinamico.Append("        FALLA_MENSAJE = ex.Message & vbCrLf & vbCrLf & " & Chr(34) & "Mientras se evaluaba la fórmula de leyenda del grupo " & campo_grupo & ". Verifique la fórmula y reintente." & Chr(34) & ControlChars.CrLf)
        sbCodigoDinamico.Append("        Return Nothing" & ControlChars.CrLf)
        sbCodigoDinamico.Append("     End If" & ControlChars.CrLf)
        sbCodigoDinamico.Append("  End Try" & ControlChars.CrLf)
        sbCodigoDinamico.Append("  Return y" & ControlChars.CrLf)
        sbCodigoDinamico.Append("End Function" & ControlChars.CrLf)
        sbCodigoDinamico.Append(ControlChars.CrLf)
        sbCodigoDinamico.Append("End Class" & ControlChars.CrLf)
        sbCodigoDinamico.Append(ControlChars.CrLf)
    End Sub

End Class
