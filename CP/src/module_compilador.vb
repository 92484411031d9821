Imports System.Text
Imports System.IO
Imports System.Reflection
Imports System.CodeDom.Compiler
Imports GalteMex
Imports DorbeVik

''' <summary>
''' Lets the user pick a legajo through a modal search dialog and returns the chosen value, or 0
''' when the dialog is cancelled.
''' </summary>
Friend Class oSJ_BuscarLegajo
    ''' <summary>
    ''' Holds the value returned by the last Buscar call; it stays in this shared field afterwards
    ''' and is 0 after a cancellation.
    ''' </summary>
    Public Shared LEGAJO As Long

    Public Shared Function Buscar(ByVal activo As Boolean, ByVal bajas As Boolean) As Long
        ' Uses the form's default instance, so the checkboxes set here must be read by the form
        ' while ShowDialog runs.
        With frmSJ_Buscar_legajo
            .chkActivos.Checked = activo
            .chkBajas.Checked = bajas
            ' Blocks until the form closes; CANCELADO and LEGAJO are read from the form only after
            ' it returns.
            .ShowDialog()
            If .CANCELADO = False Then
                LEGAJO = .LEGAJO
            Else
                LEGAJO = 0
            End If
            ' Disposing the default instance means the next Buscar call works on a freshly created
            ' form, so no selection carries over between searches.
            .Dispose()
        End With
        Return LEGAJO
    End Function
End Class
''' <summary>
''' Builds one VB.NET source text from the concept and formula tables, compiles it in memory and
''' registers one instance per concept. Callers are expected to run IniciaCompilador,
''' GenerarCodigoDinamico, CompilarCodigoDinamico and IniciarColeccionConceptosLiquidacion in that
''' order. The shared fields carry state from one step to the next.
''' </summary>
Public Class oCompiladorLiquidacion

    ''' <summary>
    ''' Accumulates the whole generated source. IniciaCompilador writes the header, the generator
    ''' methods append classes and modules, and CompilarCodigoDinamico writes it to disk.
    ''' </summary>
    Public Shared _fuente As New StringBuilder
    Public Shared cp As Microsoft.VisualBasic.VBCodeProvider
    Public Shared cpar As CompilerParameters
    ''' <summary>
    ''' Set by CompilarCodigoDinamico; IniciarColeccionConceptosLiquidacion creates concept
    ''' instances from its CompiledAssembly, so it must hold a successful result first.
    ''' </summary>
    Public Shared cres As CompilerResults
    Public Shared executingAssembly As Assembly


    'Si la ultima LIQUIDACION genero algun error de calculo
    Public Shared Property FALLA_CALCULO() As Boolean
        Get
            ' Forwards to the shared flag in M_MODULE1, so reads and writes through this property
            ' and through the module see the same value.
            Return M_MODULE1.FALLA_CALCULO
        End Get
        Set(ByVal valor As Boolean)
            M_MODULE1.FALLA_CALCULO = valor
        End Set
    End Property

    ''' <summary>
    ''' Filled only when compilation reports entries, one block per entry, and cleared at the start
    ''' of each initialization and each compilation.
    ''' </summary>
    Public Shared sbErroresCompilacion As New StringBuilder

    ''' <summary>
    ''' Resets the compiler settings, the source buffer, the concept dictionary and the concept
    ''' table. It must run again after TerminaCompilador, which sets the dictionary to Nothing.
    ''' </summary>
    Public Shared Sub IniciaCompilador()
        'El Proveedor del codigo dinamico,
        'en este caso VB.NET
        cp = New Microsoft.VisualBasic.VBCodeProvider

        'Establece Opciones para que se carge el codigo en la memoria
        cpar = New System.CodeDom.Compiler.CompilerParameters
        ' A DLL built in memory is enough, because concept classes are reached only through
        ' reflection on the compiled assembly.
        cpar.GenerateExecutable = False
        cpar.GenerateInMemory = True

        ' Debug information lets the Line values of compiler errors point into the fuente.vb file
        ' written by CompilarCodigoDinamico.
        cpar.IncludeDebugInformation = True

        'Referenciamos las dos librerias necesarias para este proyecto
        cpar.ReferencedAssemblies.Add("Microsoft.VisualBasic.dll")
        ' Both DLLs are loaded from the application's startup folder. The generated classes
        ' inherit classConceptoLiquidacion and call other shared members, so those names must
        ' resolve through these references and the Imports below.
        cpar.ReferencedAssemblies.Add(Application.StartupPath & "\Melrilia CP Datos.dll")
        cpar.ReferencedAssemblies.Add(Application.StartupPath & "\Melrilia SJ Codigo estatico para liquidacion.DLL")

        ' With warning level 3, warnings also end up in cres.Errors, which CompilarCodigoDinamico
        ' counts.
        cpar.WarningLevel = 3
        cpar.TreatWarningsAsErrors = False
        cpar.CompilerOptions = "/optimize"
        'Limpiamos la cadena de caracteres que contendra el codigo fuente
        _fuente.Clear()
        ' Errors from an earlier run are discarded here as well as in CompilarCodigoDinamico.
        sbErroresCompilacion.Clear()


        'Establecemos las referencias del codigo fuente
        'Obligatoriamenete se referenciaran:
        '	DorbeVik
        '	GalteMex
        _fuente.Append("Option Strict Off" & vbCrLf)
        _fuente.Append("Imports System" & vbCrLf)
        _fuente.Append("Imports Microsoft.VisualBasic" & vbCrLf)
        _fuente.Append("Imports System.Text" & vbCrLf)
        _fuente.Append("Imports GalteMex" & vbCrLf)
        ' No Namespace statement is emitted after these Imports, so every generated type has a
        ' bare name such as Concepto105. IniciarColeccionConceptosLiquidacion relies on that when
        ' it looks types up by name.
        _fuente.Append("Imports DorbeVik" & vbCrLf)


        'En esta colección se almacenaran los conceptos de liquidación
        'de forma que pueda accederse a ellos a través de su código
        M_CONCEPTOS.ColeccionConceptosLiquidacion = New Dictionary(Of Integer, ClassConceptoLiquidacion)

        Using a As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            a.Open()
            Using sa As New SqlClient.SqlDataAdapter("SELECT CODIGO, VIGENCIA_DESDE, VIGENCIA_HASTA FROM SJ_TABLA_CONCEPTOS", a)
                ' Clearing first keeps repeated initializations from accumulating rows in the
                ' shared table.
                M_MODULE1.dtConceptos.Rows.Clear()
                sa.Fill(M_MODULE1.dtConceptos) 'esto es para poder recuperar de una sola vez los codigos de concepto validos para este legajo y no estar preguntandole a la base devuelta
                ' The key makes dtConceptos searchable by code with Rows.Find. Column lookup by
                ' name ignores case, so "codigo" matches the CODIGO column.
                M_MODULE1.dtConceptos.PrimaryKey = New DataColumn() {M_MODULE1.dtConceptos.Columns.Item("codigo")}
            End Using
        End Using

    End Sub

    Public Shared Sub TerminaCompilador()
        'Aquí puede especificar otras liberaciones de memoria para los objetos
        M_MODULE1.dtConceptos.Rows.Clear()
        M_CONCEPTOS.ColeccionConceptosLiquidacion.Clear()
        M_CONCEPTOS.ColeccionConceptosLiquidacion = Nothing
        cpar = Nothing
        cp = Nothing
    End Sub

    'Este Procedimiento genera el codigo dinamico (VB.NET)
    'Debe utilizar el StringBuilder fuente y como ejemplo stá ya diseñado 
    'para permitir la programacion orientada a objetos.
    'DEBE REFERIRSE A LA DOCUMENTACIÓN PARA CONOCER SOBRE 
    'LAS PROPIEDADES DE SUS CONCEPTOS DE LIQUIDACION
    Public Shared Sub GenerarCodigoDinamico()
        ' Emits one class per concept row, then appends the formula modules. All classes therefore
        ' come before the modules in the source, although order does not matter to the compiler.
        Using a As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            Using c As New SqlClient.SqlCommand("SELECT * FROM SJ_TABLA_CONCEPTOS ORDER BY CODIGO", a)
                a.Open()
                ' String columns go through ToString, which turns a database NULL into an empty
                ' string. The other columns are passed as Object and converted implicitly to the
                ' parameter types, so a NULL in any of them raises an exception while the loop
                ' runs.
                Dim r As SqlClient.SqlDataReader = c.ExecuteReader
                While r.Read
                    GeneraClaseConceptoDinamico(r.Item("codigo"), _
                        r.Item("descripcion").ToString, _
                        r.Item("tipo"), _
                        r.Item("tipo_dejos"), _
                        r.Item("print_porcentaje"), _
                        r.Item("print_precio"), _
                        r.Item("print_cantidad"), _
                        r.Item("formula_monto").ToString, _
                        r.Item("formula_incluir").ToString, _
                        r.Item("formula_valido").ToString, _
                        r.Item("formula_importe").ToString, _
                        r.Item("formula_porcentaje").ToString, _
                        r.Item("formula_precio").ToString, _
                        r.Item("formula_cantidad").ToString, _
                        r.Item("sac"), _
                        r.Item("redondear_monto"), _
                        CType(CShort(r.Item("tipo_sicoss")), mSJ_TIPOS.SJ_TiposConceptoSicossENUM), _
                        r.Item("mensaje_valido").ToString, _
                        r.Item("tipo_ganancias"), _
                        r.Item("prorratear_ganancias"), _
                        r.Item("SICOSS_TIPOREM1"), _
                        r.Item("SICOSS_TIPOREM2"), _
                        r.Item("SICOSS_TIPOREM3"), _
                        r.Item("SICOSS_TIPOREM4"), _
                        r.Item("SICOSS_TIPOREM5"), _
                        r.Item("SICOSS_TIPOREM6"), _
                        r.Item("SICOSS_TIPOREM7"), _
                        r.Item("SICOSS_TIPOREM8"), _
                        r.Item("SICOSS_TIPOREM9"))
                End While
                ' The reader is closed before the connection, and GenerarFuncionesDinamicas then
                ' opens its own connection.
                r.Close()
                a.Close()
            End Using
        End Using
        ' Called only from here, so the formula modules are appended once per
        ' GenerarCodigoDinamico call.
        GenerarFuncionesDinamicas()
    End Sub

    Public Shared Sub GenerarFuncionesDinamicas()
        _fuente.Append(vbCrLf & vbCrLf & vbCrLf & vbCrLf)

        Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            connection.Open()
            ' The query text comes from oSJ_TABLA_FORMULAS.SQL and must return the columns nombre
            ' and formula, which are read by name below.
            Using command As New SqlClient.SqlCommand(oSJ_TABLA_FORMULAS.SQL, connection)
                Dim reader As SqlClient.SqlDataReader = command.ExecuteReader
                While reader.Read
                    GenerarFuncionDinamica(reader.Item("nombre").ToString, reader.Item("formula").ToString)
                End While
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Wraps one named formula in its own module. Module members are visible by their bare name
    ''' throughout the compiled assembly, so concept formulas can call the function without
    ''' qualifying it.
    ''' </summary>
    Public Shared Sub GenerarFuncionDinamica(ByVal nombre As String, ByVal formula As String)

        _fuente.Append(vbCrLf)

        ' The Funcion_ prefix keeps the module name from clashing with the function it contains.
        ' For example, nombre "Tope" gives a module named Funcion_Tope that holds a function named
        ' Tope.
        _fuente.Append("Module " & "Funcion_" & nombre & vbCrLf & vbCrLf)


        ' With no parameter list this declares a parameterless function returning Object. For
        ' example, formula "100 * 2" produces "Public Function Tope As Object" followed by "Return
        ' 100 * 2".
        _fuente.Append("Public Function " & nombre & " As Object" & vbCrLf)
        _fuente.Append("Return " & formula & vbCrLf)

        'wrap up the function
        _fuente.Append("End Function" & vbCrLf & vbCrLf)
        _fuente.Append("End Module" & vbCrLf & vbCrLf)

    End Sub
    ''' <summary>
    ''' Returns True only when the compiler reports nothing. On False, sbErroresCompilacion holds
    ''' one block per entry with its text and its line in fuente.vb.
    ''' </summary>
    Public Shared Function CompilarCodigoDinamico() As Boolean
        sbErroresCompilacion.Clear()
        'Compila el codigo 
        Dim t As New StreamWriter(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\fuente.vb", False, System.Text.Encoding.Default)
        t.Write(_fuente.ToString)
        t.Close()
        ' Compiling from the file, not from the string, means reported line numbers match the file
        ' left on disk.
        cres = cp.CompileAssemblyFromFile(cpar, Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\fuente.vb")

        'Esta es la verificacion de si tuvo algun error
        If cres.Errors.Count > 0 Then
            For IT As Int32 = 0 To cres.Errors.Count - 1
                ' Each entry produces its message, a blank line and "en la línea de código" with
                ' the line number. Entries are concatenated with no separator after the number.
                sbErroresCompilacion.Append(cres.Errors(IT).ErrorText & vbCrLf & vbCrLf _
                    & "en la línea de código " & cres.Errors(IT).Line)
            Next
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Needs a successful compile in cres and the dictionary created by IniciaCompilador. It
    ''' rereads the codes from the same table, so every code must still have a Concepto class from
    ''' the last generation.
    ''' </summary>
    Public Shared Sub IniciarColeccionConceptosLiquidacion()
        Using a As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            a.Open()
            Using c As New SqlClient.SqlCommand("SELECT CODIGO, DESCRIPCION, TIPO FROM SJ_TABLA_CONCEPTOS ORDER BY CODIGO", a)
                Dim r As SqlClient.SqlDataReader = c.ExecuteReader
                While r.Read
                    ' CreateInstance returns Nothing when no type has that name, for example for a
                    ' concept added after compilation, and the next line then fails on the Nothing
                    ' reference.
                    Dim concepto As ClassConceptoLiquidacion = cres.CompiledAssembly.CreateInstance("Concepto" & r.Item("codigo").ToString)
                    ' The key is the Codigo the instance reports from its constructor.
                    ' Dictionary.Add throws if two instances report the same code.
                    M_CONCEPTOS.ColeccionConceptosLiquidacion.Add(concepto.Codigo, concepto)
                End While
                r.Close()
            End Using
        End Using


    End Sub

    Public Shared Sub LoadLegajo(ByVal legajo As Long)
        M_LEGAJOS.LoadLegajo(legajo)
    End Sub

    ''' <summary>
    ''' Loads shared data the concept formulas read at run time: all categories, the active period
    ''' chosen by the activated year, month and liquidation, and the SICOSS data.
    ''' </summary>
    Public Shared Sub IniciaParametrosGenerales()
        'Cargamos todas las categorías
        M_CATEGORIAS.LoadCategorias()
        'Cargamos el periodo de liquidación
        M_PERIODO.LoadPeriodo(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)
        'Cargamos los conceptos necesarios para Liquidación
        M_SICOSS.LoadSICOSS()
    End Sub

    ''' <summary>
    ''' Calls ResetBuffer on every registered concept. The generated getters return any stored value
    ''' that differs from MinValue without recomputing it.
    ''' </summary>
    Public Shared Sub ResetColeccionConceptos()
        For Each concepto As ClassConceptoLiquidacion In M_CONCEPTOS.ColeccionConceptosLiquidacion.Values
            concepto.ResetBuffer()
        Next
    End Sub

    ''' <summary>
    ''' Emits a class Concepto&lt;codigo&gt; that inherits classConceptoLiquidacion. Its constructor
    ''' passes the row's fixed attributes to the base class, and each formula becomes an overriding
    ''' getter.
    ''' </summary>
    Public Shared Sub GeneraClaseConceptoDinamico(ByVal codigo As Integer, _
                          ByVal Descripcion As String, _
                          ByVal Tipo As Byte, _
                          ByVal tipo_dejos As Byte, _
                          ByVal print_porcentaje As Boolean, _
                          ByVal print_precio As Boolean, _
                          ByVal print_cantidad As Boolean, _
                          ByVal formula_monto As String, _
                          ByVal formula_incluir As String, _
                          ByVal formula_valido As String, _
                          ByVal formula_importe As String, _
                          ByVal formula_porcentaje As String, _
                          ByVal formula_precio As String, _
                          ByVal formula_cantidad As String, _
                          ByVal sac As Boolean, _
                          ByVal redondear As Boolean, _
                          ByVal tipo_sicoss As mSJ_TIPOS.SJ_TiposConceptoSicossENUM, _
                          ByVal mensaje_valido As String, _
                          ByVal tipo_ganancias As Byte, _
                          ByVal prorratear_ganancias As Boolean, _
                          ByVal sicoss_r1 As Boolean, _
                          ByVal sicoss_r2 As Boolean, _
                          ByVal sicoss_r3 As Boolean, _
                          ByVal sicoss_r4 As Boolean, _
                          ByVal sicoss_r5 As Boolean, _
                          ByVal sicoss_r6 As Boolean, _
                          ByVal sicoss_r7 As Boolean, _
                          ByVal sicoss_r8 As Boolean, _
                          ByVal sicoss_r9 As Boolean)
        _fuente.Append(vbCrLf)
        _fuente.Append(vbCrLf)
        _fuente.Append(vbCrLf)
        ' The class name depends only on the code, so each code may appear only once in the table
        ' or compilation fails with a duplicate type.
        _fuente.Append("Public Class " & "Concepto" & codigo)
        _fuente.Append(vbCrLf)
        _fuente.Append(" Inherits classConceptoLiquidacion" & vbCrLf)
        _fuente.Append(vbCrLf)
        _fuente.Append(vbCrLf)
        _fuente.Append(" Public Sub New()" & vbCrLf)
        ' Values are written as VB literals. Numbers and bytes appear as digits, Booleans as True
        ' or False, and strings are quoted with embedded quotes doubled. For example, code 105 and
        ' a description containing Bono "A" produce MyBase.New(105, "Bono ""A""", ...).
        _fuente.Append("    MyBase.New(" & codigo & ", " & """" & Replace(Descripcion, """", """""") & """" & ", " & Tipo & ", " _
                                                                & tipo_dejos & ", " _
                                                                & print_porcentaje & ", " _
                                                                & print_precio & ", " _
                                                                & print_cantidad & ", " _
                                                                & sac & ", " _
                                                                & redondear & ", " _
                                                                & CInt(tipo_sicoss) & ", " _
                                                                & """" & Replace(mensaje_valido, """", """""") & """" & ", " _
                                                                & tipo_ganancias & ", " _
                                                                & prorratear_ganancias & ", " _
                                                                & sicoss_r1 & ", " _
                                                                & sicoss_r2 & ", " _
                                                                & sicoss_r3 & ", " _
                                                                & sicoss_r4 & ", " _
                                                                & sicoss_r5 & ", " _
                                                                & sicoss_r6 & ", " _
                                                                & sicoss_r7 & ", " _
                                                                & sicoss_r8 & ", " _
                                                                & sicoss_r9 & _
                                                    ")" & vbCrLf)
        _fuente.Append(" End Sub" & vbCrLf)
        _fuente.Append(vbCrLf)
        _fuente.Append(vbCrLf)


        ' Getters are emitted in the order Monto, Importe, Porcentaje, Precio, Cantidad, Incluir
        ' and Valido, followed by Clone.
        FuncionMontoDinamica(formula_monto)
        _fuente.Append(vbCrLf)
        _fuente.Append(vbCrLf)


        FuncionNumericaDinamica("Importe", "Decimal", formula_importe)
        _fuente.Append(vbCrLf)
        _fuente.Append(vbCrLf)

        FuncionNumericaDinamica("Porcentaje", "Decimal", formula_porcentaje)
        _fuente.Append(vbCrLf)
        _fuente.Append(vbCrLf)

        FuncionNumericaDinamica("Precio", "Decimal", formula_precio)
        _fuente.Append(vbCrLf)
        _fuente.Append(vbCrLf)

        FuncionNumericaDinamica("Cantidad", "Decimal", formula_cantidad)
        _fuente.Append(vbCrLf)
        _fuente.Append(vbCrLf)

        FuncionIncluirDinamica(formula_incluir)
        _fuente.Append(vbCrLf)
        _fuente.Append(vbCrLf)

        FuncionValidoDinamica(formula_valido)
        _fuente.Append(vbCrLf)
        _fuente.Append(vbCrLf)

        _fuente.Append(vbCrLf)
        _fuente.Append(vbCrLf)
        _fuente.Append(vbCrLf)
        _fuente.Append(vbCrLf)
        _fuente.Append(vbCrLf)
        _fuente.Append(vbCrLf)
        ' Clone builds a new instance of the same generated class, whose constructor sets the
        ' fixed attributes. CopiarA then copies the base state into it.
        _fuente.Append(" Public Overrides Function Clone As ClassConceptoLiquidacion" & vbCrLf)
        _fuente.Append(" Dim x as New Concepto" & codigo & vbCrLf)
        _fuente.Append(" MyBase.CopiarA(x)" & vbCrLf)
        _fuente.Append(" Return x" & vbCrLf)
        _fuente.Append(" End Function" & vbCrLf)

        _fuente.Append("End Class" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Emits a cached getter for one numeric field; MinValue in the backing field means the value
    ''' has not been computed yet. The getter returns the cached value, then checks the base value,
    ''' the global failure flag and the recursion guard, and only then evaluates the formula once.
    ''' </summary>
    Private Shared Sub FuncionNumericaDinamica(ByVal campo As String, ByVal tipo As String, ByVal formula_campo As String)
        _fuente.Append(" Public Overrides Function " & campo & "() As " & tipo & vbCrLf)
        ' For campo "Importe" and tipo "Decimal" this emits "If _Importe <> Decimal.MinValue
        ' Then". The backing fields are named _<campo> and bref_<campo> and are not declared in
        ' the generated class.
        _fuente.Append("    If " & "_" & campo & " <> " & tipo & ".MinValue Then" & vbCrLf)
        _fuente.Append("       Return _" & campo & vbCrLf)
        _fuente.Append("    End If" & vbCrLf)

        _fuente.Append("    If MyBase." & campo & " <> " & tipo & ".MinValue Then" & vbCrLf)
        _fuente.Append("       Return _" & campo & vbCrLf)
        _fuente.Append("    End If" & vbCrLf)

        'Si alguna falla de calculo omite la ejecucion del resto de las asignaciones
        _fuente.Append("    If FALLA_CALCULO Then" & vbCrLf)
        _fuente.Append("       Return _" & campo & vbCrLf)
        _fuente.Append("    End If" & vbCrLf)

        'Control de referencia circular
        _fuente.Append("    If bref_" & campo & " Then" & vbCrLf)
        _fuente.Append("       FALLA_CALCULO = True" & vbCrLf)
        ' UCase is applied while the source is generated, while CODIGO is appended when the code
        ' runs. For example: "...campo IMPORTE del concepto 105".
        _fuente.Append("       FALLA_MENSAJE = " & """" & "Error de refencia circular mientras se calculaba el campo " & UCase(campo) & " del concepto " & """" & " & CODIGO" & vbCrLf)
        _fuente.Append("       Return _" & campo & vbCrLf)
        _fuente.Append("    End If" & vbCrLf)
        _fuente.Append("    bref_" & campo & " = True" & vbCrLf)
        _fuente.Append("    Try" & vbCrLf)
        _fuente.Append("       _" & campo & " = " & formula_campo & vbCrLf)
        _fuente.Append("    Catch ex As Exception" & vbCrLf)
        ' Only the first exception sets the message, so later failures keep pointing at the
        ' original cause.
        _fuente.Append("       If Not FALLA_CALCULO Then" & vbCrLf)
        _fuente.Append("          FALLA_CALCULO = True" & vbCrLf)
        _fuente.Append("          FALLA_MENSAJE = ex.Message & vbCrLf & vbCrLf & " & """" & "Mientras se evaluaba el campo " & UCase(campo) & " del concepto " & """" & " & CODIGO & " & """" & " - " & """" & " & descripcion" & vbCrLf)
        _fuente.Append("       End If" & vbCrLf)
        _fuente.Append("       Return _" & campo & vbCrLf)
        _fuente.Append("    End Try" & vbCrLf)
        ' The guard is cleared only after a successful evaluation; the catch branch returns before
        ' reaching this line.
        _fuente.Append("    bref_" & campo & " = False" & vbCrLf)

        _fuente.Append("    Return _" & campo & vbCrLf)
        _fuente.Append(" End Function" & vbCrLf)
    End Sub

    ''' <summary>
    ''' The formula must be a Boolean expression; IIf maps True to 1 and False to 0 and stores the
    ''' result as a Short. This getter, unlike the others, has no early return on FALLA_CALCULO.
    ''' </summary>
    Private Shared Sub FuncionIncluirDinamica(ByVal formula_campo As String)
        _fuente.Append(" Public Overrides Function Incluir() As Short" & vbCrLf)
        _fuente.Append("    If _incluir <> Int16.MinValue Then" & vbCrLf)
        _fuente.Append("       Return _incluir" & vbCrLf)
        _fuente.Append("    End If" & vbCrLf)

        _fuente.Append("    If MyBase.Incluir <> Int16.MinValue Then" & vbCrLf)
        _fuente.Append("       Return _Incluir" & vbCrLf)
        _fuente.Append("    End If" & vbCrLf)

        _fuente.Append("    If bref_incluir Then" & vbCrLf)
        _fuente.Append("       FALLA_CALCULO = True" & vbCrLf)
        _fuente.Append("       FALLA_MENSAJE = " & """" & "Error de refencia circular mientras se calculaba el campo INCLUIR del concepto " & """" & " & CODIGO" & vbCrLf)
        _fuente.Append("       Return _incluir" & vbCrLf)

        _fuente.Append("    End If" & vbCrLf)

        _fuente.Append("    bref_incluir = True" & vbCrLf)
        _fuente.Append("    Try" & vbCrLf)
        _fuente.Append("       _incluir = CShort(IIf(" & formula_campo & ", 1, 0))" & vbCrLf)
        _fuente.Append("    Catch ex As Exception" & vbCrLf)
        _fuente.Append("       If Not FALLA_CALCULO Then" & vbCrLf)
        _fuente.Append("          FALLA_CALCULO = True" & vbCrLf)
        _fuente.Append("          FALLA_MENSAJE = ex.Message & vbCrLf & vbCrLf & " & """" & "Mientras se evaluaba el campo Incluir del concepto " & """" & " & codigo & " & """" & " - " & """" & " & descripcion" & vbCrLf)
        _fuente.Append("       End If" & vbCrLf)
        _fuente.Append("       Return (_incluir = 1)" & vbCrLf)
        _fuente.Append("    End Try" & vbCrLf)
        _fuente.Append("    bref_incluir = False" & vbCrLf)
        _fuente.Append("    Return _incluir" & vbCrLf)
        _fuente.Append(" End Function" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Same evaluation pattern as Incluir, except that a prior failure or a circular reference
    ''' returns 0 without evaluating the formula.
    ''' </summary>
    Private Shared Sub FuncionValidoDinamica(ByVal formula_campo As String)
        _fuente.Append(" Public Overrides Function Valido() As Short" & vbCrLf)
        _fuente.Append("    If _valido <> Int16.MinValue Then" & vbCrLf)
        _fuente.Append("       Return _valido" & vbCrLf)
        _fuente.Append("    End If" & vbCrLf)

        _fuente.Append("    If MyBase.Valido <> Int16.MinValue Then" & vbCrLf)
        _fuente.Append("       Return _valido" & vbCrLf)
        _fuente.Append("    End If" & vbCrLf)

        _fuente.Append("    If FALLA_CALCULO Then" & vbCrLf)
        _fuente.Append("       Return 0" & vbCrLf)
        _fuente.Append("    End If" & vbCrLf)

        _fuente.Append("    If bref_valido Then" & vbCrLf)
        _fuente.Append("       FALLA_CALCULO = True" & vbCrLf)
        _fuente.Append("       FALLA_MENSAJE = " & """" & "Error de refencia circular mientras se calculaba el campo VALIDO del concepto " & """" & " & CODIGO" & vbCrLf)
        _fuente.Append("       Return 0" & vbCrLf)
        _fuente.Append("    End If" & vbCrLf)

        _fuente.Append("    bref_valido = True" & vbCrLf)

        _fuente.Append("    Try" & vbCrLf)
        _fuente.Append("       _valido = CShort(IIf(" & formula_campo & ", 1, 0))" & vbCrLf)
        _fuente.Append("    Catch ex As Exception" & vbCrLf)
        _fuente.Append("       If Not FALLA_CALCULO Then" & vbCrLf)
        _fuente.Append("          FALLA_CALCULO = True" & vbCrLf)
        _fuente.Append("          FALLA_MENSAJE = ex.Message & vbCrLf & vbCrLf & " & """" & "Mientras se evaluaba el campo Valido del concepto " & """" & " & codigo & " & """" & " - " & """" & " & descripcion" & vbCrLf)
        _fuente.Append("       End If" & vbCrLf)
        _fuente.Append("       Return _valido" & vbCrLf)
        _fuente.Append("    End Try" & vbCrLf)

        _fuente.Append("    bref_valido = False" & vbCrLf)

        _fuente.Append("    Return _valido" & vbCrLf)
        _fuente.Append(" End Function" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Same cached pattern as the numeric getters, with one extra step: after a successful
    ''' evaluation, redondeo51 with 2 decimals is applied when the concept's redondear flag is set.
    ''' </summary>
    Private Shared Sub FuncionMontoDinamica(ByVal formula_monto As String)
        _fuente.Append(" Public Overrides Function MONTO() As Decimal" & vbCrLf)
        _fuente.Append("    if _monto <> Decimal.MinValue Then" & vbCrLf)
        _fuente.Append("       Return _monto" & vbCrLf)
        _fuente.Append("    End If" & vbCrLf)

        _fuente.Append("    If MyBase.monto <> Decimal.MinValue Then" & vbCrLf)
        _fuente.Append("       Return _monto" & vbCrLf)
        _fuente.Append("    End If" & vbCrLf)

        _fuente.Append("    If FALLA_CALCULO Then" & vbCrLf)
        _fuente.Append("       Return _monto" & vbCrLf)
        _fuente.Append("    End If" & vbCrLf)

        _fuente.Append("    If bref_monto Then" & vbCrLf)
        _fuente.Append("       FALLA_CALCULO = True" & vbCrLf)
        _fuente.Append("       FALLA_MENSAJE = " & """" & "Error de refencia circular mientras se calculaba el campo MONTO del concepto " & """" & " & CODIGO" & vbCrLf)
        _fuente.Append("       Return _monto" & vbCrLf)
        _fuente.Append("    End If" & vbCrLf)

        _fuente.Append("    bref_monto = True" & vbCrLf)

        _fuente.Append("    Try" & vbCrLf)
        _fuente.Append("       _monto  = " & formula_monto & vbCrLf)
        _fuente.Append("    Catch ex As Exception" & vbCrLf)
        _fuente.Append("       If Not FALLA_CALCULO Then" & vbCrLf)
        _fuente.Append("          FALLA_CALCULO = True" & vbCrLf)
        _fuente.Append("          FALLA_MENSAJE = ex.Message & vbCrLf & vbCrLf & " & """" & "Mientras se evaluaba el campo MONTO del concepto " & """" & " & CODIGO & " & """" & " - " & """" & " & descripcion" & vbCrLf)
        _fuente.Append("       End If" & vbCrLf)
        _fuente.Append("       Return _monto" & vbCrLf)
        _fuente.Append("    End Try" & vbCrLf)

        _fuente.Append("    bref_monto = False" & vbCrLf)

        ' Rounding happens before the return, so the value left in _monto, and returned by later
        ' calls, is the rounded one.
        _fuente.Append("    if redondear then _monto = redondeo51(_monto, 2)" & vbCrLf)

        _fuente.Append("    Return _monto" & vbCrLf)
        _fuente.Append(" End Function" & vbCrLf)
    End Sub
End Class
