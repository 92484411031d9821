Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' A fresh database with one company, two legajos (categories with básico 500000 and 80000), the
''' liquidación 2026/11 and four concepts active for both: básico, presentismo, jubilación, neto.
''' </summary>
Public Class BaseLiquidacion

    ''' <summary>
    ''' References the PORCENTAJE_PRESENTISMO formula that the constructor stores as "10". When
    ''' CON(1) is 500000 the result is 500000 * 10 / 100 = 50000. When it is 80000, which is not
    ''' over 100000, the result is 0. It is public so a test that overwrites concept 2's formula can
    ''' put this text back.
    ''' </summary>
    Public Const PRESENTISMO As String = "SSI(CON(1) > 100000, CON(1) * PORCENTAJE_PRESENTISMO / 100, 0)"

    ''' <summary>
    ''' CrearBaseDatos runs first. After that, every insert shares one transaction that is committed
    ''' only at the end. If any insert throws, the connection is disposed without a commit and
    ''' nothing is kept.
    ''' </summary>
    Public Sub New()
        CrearBaseDatos()
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim trs As SqlTransaction = cn.BeginTransaction
            ' The returned REGISTRO_CUIT is kept in shared state, and each legajo row and later
            ' test inserts reuse it.
            REGISTRO_CUIT = oTABLA_CUIT.INSERT(trs, "EMPRESA", mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto, "30111111118", "", "", "", "", #1/1/2000#, "", "", "", "", 1, mLI_TIPOS.LI_TiposPersonaEnum.Juridica, 0)
            ' Category codes 1 and 2 line up with legajos 1 and 2, because the legajo insert below
            ' passes @L for both LEGAJO and CODIGO_CATEGORIA.
            oSJ_TABLA_CATEGORIAS.INSERT(trs, 1, "ADMINISTRATIVO", 500000D, 0)
            oSJ_TABLA_CATEGORIAS.INSERT(trs, 2, "CADETE", 80000D, 0)
            For Each legajo In {1, 2}
                Ejecutar(trs, "INSERT INTO SJ_TABLA_LEGAJOS (REGISTRO_CUIT, LEGAJO, NOMBRE, TIPO_ESTADO_CIVIL, CODIGO_CATEGORIA, FECHA_INGRESO, ACTIVO) VALUES (@C, @L, @N, 1, @L, '20200101', 1)",
                         "@C", REGISTRO_CUIT, "@L", legajo, "@N", "LEGAJO " & legajo)
            Next
            ' These shared values must be set before the liquidación insert and before Concepto,
            ' which reads SJ_LIQUIDACION_ACTIVADO for each legajo.
            SJ_ANIO_ACTIVADO = 2026 : SJ_MES_ACTIVADO = 11 : SJ_LIQUIDACION_ACTIVADO = 0
            oSJ_LIQUIDACIONES.INSERT(trs, 2026, 11, SJ_LIQUIDACION_ACTIVADO, "NOVIEMBRE", #11/30/2026#, "MENSUAL", "", #11/30/2026#, "", "", False, 1, #11/1/2026#, #11/30/2026#, #12/4/2026#)
            Concepto(trs, 1, "BASICO", mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo, "BASICO()")
            Concepto(trs, 2, "PRESENTISMO", mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo, PRESENTISMO)
            ' Eleven percent of TOTRE(). For legajo 1 the tests expect 60500, which is 11 % of
            ' 550000.
            Concepto(trs, 3, "JUBILACION", mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento, "TOTRE() * 11 / 100")
            Concepto(trs, 4, "NETO", mSJ_TIPOS.SJ_TiposConceptoENUM.Neto, "NETO()")
            Ejecutar(trs, "INSERT INTO SJ_TABLA_FORMULAS (NOMBRE, FORMULA) VALUES (@N, @F)", "@N", "PORCENTAJE_PRESENTISMO", "@F", "10")
            trs.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Inserts the concept with the validity range 2000/01 to 2099/12, which covers 2026/11. It
    ''' then activates the concept for legajos 1 and 2 in the currently set liquidación, inside the
    ''' caller's transaction.
    ''' </summary>
    Private Shared Sub Concepto(trs As SqlTransaction, codigo As Integer, descripcion As String, tipo As mSJ_TIPOS.SJ_TiposConceptoENUM, formula_monto As String)
        oSJ_TABLA_CONCEPTOS.INSERT(trs, codigo, descripcion, "", formula_monto, "SI", "SI", "", "0", "0", "0", "0", tipo, False, False, Int32.MinValue, "2000/01", "2099/12",
                                   False, False, False, "", 0, 0, False, False, False, False, False, False, False, False, False, False, False, False, False,
                                   mSJ_TIPOS.SJ_TiposConceptoGananciaENUM.Nulo, False, False, New Collection, New Collection)
        For Each legajo In {1, 2}
            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.INSERT(trs, 2026, 11, SJ_LIQUIDACION_ACTIVADO, legajo, codigo, descripcion, "")
        Next
    End Sub

    ''' <summary>
    ''' Opens its own connection and transaction and commits after the single statement, so tests
    ''' can change data outside the fixture's constructor.
    ''' </summary>
    Public Shared Sub Ejecutar(sql As String, ParamArray parametros As Object())
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim trs As SqlTransaction = cn.BeginTransaction
            Ejecutar(trs, sql, parametros)
            trs.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Parameters arrive as name/value pairs: even indexes hold names and the following index holds
    ''' the value. An odd count makes parametros(i + 1) fail. With no parameters the loop is
    ''' skipped.
    ''' </summary>
    Private Shared Sub Ejecutar(trs As SqlTransaction, sql As String, ParamArray parametros As Object())
        Using cmd As New SqlCommand(sql, trs.Connection, trs)
            For i As Integer = 0 To parametros.Length - 1 Step 2
                cmd.Parameters.AddWithValue(CStr(parametros(i)), parametros(i + 1))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Class
