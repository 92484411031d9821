Imports System.Data.SqlClient
Imports GalteMex

' The tests share GalteMex's connection globals, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the data layer relies on from its database server (here the SQL Server stand-in of
''' stubs/SqlServer): the catalog of master, the login, the types of the values read back, and a
''' failed statement that leaves its transaction open.
''' </summary>
Public Class ServidorSqlTests
    Implements IClassFixture(Of BaseDatosFixture)

    Private ReadOnly base As BaseDatosFixture

    Public Sub New(base As BaseDatosFixture)
        Me.base = base
        ParametrosConexionBaseDatos(SERVIDOR, INSTANCIA, base.NOMBRE, LOGIN, PASSWORD)
        REGISTRO_CUIT = 1
    End Sub

    <Fact>
    Public Sub BaseCreadaExisteYRegistraCadaTabla()
        ' Database names are compared without regard to case, as the server collation does.
        Assert.True(oSQLServerManagement.EXISTE_DATABASE(SERVIDOR, INSTANCIA, base.NOMBRE.ToLower, LOGIN, PASSWORD))
        Assert.False(oSQLServerManagement.EXISTE_DATABASE(SERVIDOR, INSTANCIA, base.NOMBRE & "_OTRA", LOGIN, PASSWORD))
        Dim ex = Assert.Throws(Of SqlException)(Sub() oSQLServerManagement.CREATE_DATABASE(SERVIDOR, INSTANCIA, IO.Path.GetTempPath, base.NOMBRE, LOGIN, PASSWORD))
        Assert.Equal(1801, ex.Number)
        Dim tablas As New DataTable, registradas As New DataTable
        Using da As New SqlDataAdapter("SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_TYPE = 'BASE TABLE'", CADENA_CONEXION_SQLSERVER)
            da.Fill(tablas)
        End Using
        Using da As New SqlDataAdapter("SELECT TABLA, VERSION FROM CP_TABLAS", CADENA_CONEXION_SQLSERVER)
            da.Fill(registradas)
        End Using
        Assert.True(tablas.Rows.Count > 150)
        Assert.Equal(tablas.Rows.Count, registradas.Rows.Count)
        Assert.Contains(registradas.AsEnumerable, Function(r) CStr(r("TABLA")) = "SJ_TABLA_LEGAJOS" AndAlso CInt(r("VERSION")) = oVERSION.VERSION_CODIGO_FUENTE)
    End Sub

    <Fact>
    Public Sub IngresoConOtraClaveSeRechaza()
        Dim ex = Assert.Throws(Of SqlException)(Function() oSQLServerManagement.EXISTE_DATABASE(SERVIDOR, INSTANCIA, base.NOMBRE, LOGIN, PASSWORD & "x"))
        Assert.Equal(18456, ex.Number)
    End Sub

    <Fact>
    Public Sub LegajoConFotoVuelveConLosTiposDeSusColumnas()
        Dim foto As Byte() = {137, 80, 78, 71, 0, 255, 1}
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            oSJ_TABLA_LEGAJOS.INSERT(tr, 8, "GOMEZ ANA", mSJ_TIPOS.SJ_TiposDocumentoENUN.DNI, "20123456", #3/15/1980#, mSJ_TIPOS.SJ_TiposSexoENUN.Femenino, "ARGENTINA", mSJ_TIPOS.SJ_TiposEstadoCivilENUM.Casado, "", "SAN MARTIN 100", "ROSARIO", "2000", 21, "27201234563",
                                     #2/1/2020#, Date.MinValue, mSJ_TIPOS.SJ_TiposCondicionENUM.Mensualizado, 1.5D, 1, #2/1/2020#, "", 3, #2/1/2020#, "", 1, 0, "ADMINISTRATIVA", "", 0, 0, 0, 0, "", "", "",
                                     1, 1, 0, 49, 8, "ROSARIO", "123456", True, False, False, 0.5D, 0D, 1, 3, False, "", 1, 0, 0, "", "", "", "", False, "", Integer.MinValue, False, Integer.MinValue, foto)
            tr.Commit()
        End Using
        Assert.True(oSJ_TABLA_LEGAJOS.ACTIVO(8))
        Dim fila As DataRow
        Using da As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = 1 AND LEGAJO = 8", CADENA_CONEXION_SQLSERVER)
            Dim dt As New DataTable
            da.Fill(dt)
            fila = dt.Rows(0)
        End Using
        Assert.Equal(foto, CType(fila("FOTO"), Byte()))
        Assert.Equal(True, fila("SICOSS_TRABAJADOR_CONVENCIONADO"))
        Assert.Equal(False, fila("UOCRA"))
        Assert.Equal(21S, fila("CODIGO_PROVINCIA"))
        Assert.Equal(CByte(mSJ_TIPOS.SJ_TiposSexoENUN.Femenino), fila("TIPO_SEXO"))
        Assert.Equal(8L, fila("LEGAJO"))
        Assert.Equal(1.5F, fila("ANTIGUEDAD_RECONOCIDA"))
        Assert.Equal(#3/15/1980#, fila("FECHA_NACIMIENTO"))
        Assert.Equal(DBNull.Value, fila("UOCRA_CONVENIO"))
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            oSJ_TABLA_LEGAJOS.UPDATE_SET_ACTIVO(tr, 8, False)
            tr.Commit()
        End Using
        Assert.False(oSJ_TABLA_LEGAJOS.ACTIVO(8))
    End Sub

    <Fact>
    Public Sub GrupoRepetidoFallaSinAbortarLaTransaccion()
        ' "DOCENTES" repeats the key of "Docentes" under the case-insensitive collation. The server
        ' reports the violation and keeps the transaction, which then commits the other rows.
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            oSJ_TABLA_LEGAJOS.INSERT_GRUPOS(tr, 9, "Docentes")
            Dim ex = Assert.Throws(Of SqlException)(Sub() oSJ_TABLA_LEGAJOS.INSERT_GRUPOS(tr, 9, "DOCENTES"))
            Assert.Equal(2627, ex.Number)
            oSJ_TABLA_LEGAJOS.INSERT_GRUPOS(tr, 9, "ADMINISTRACION")
            tr.Commit()
        End Using
        Assert.True(oSJ_TABLA_LEGAJOS.EXISTE_GRUPOS(9, "docentes"))
        Assert.True(oSJ_TABLA_LEGAJOS.EXISTE_GRUPOS(9, "ADMINISTRACION"))
        Assert.Equal(1, oSJ_TABLA_LEGAJOS.SELECT_GRUPOS_LEGAJOS_COUNT("DOCENTES"))
    End Sub

End Class
