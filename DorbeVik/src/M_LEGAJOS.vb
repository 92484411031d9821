Imports GalteMex.mSJ_FUNCIONES_LEGAJOS
Imports GalteMex.mSJ_TIPOS
Imports GalteMex.oSJ_TABLA_LEGAJOS
Imports GalteMex.oSJ_TABLA_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS
Imports GalteMex.Module1
Imports GalteMex.oTABLA_CUIT
Imports System.Data.SqlClient

''' <summary>
''' All state is module-wide: LEGAJO, the loaded rows and the tables below serve one employee at a
''' time, and loading another employee replaces what every accessor reads.
''' </summary>
Public Module M_LEGAJOS
    ''' <summary>
    ''' Every query and accessor in this module filters by this value together with REGISTRO_CUIT.
    ''' </summary>
    Public LEGAJO As Long
#Region "Definiciones DATAs"
    ''' <summary>
    ''' Each table is cleared and refilled by LoadLegajo and keyed on codigo, so rows can be looked
    ''' up with Rows.Find by concept code.
    ''' </summary>
    Public dtLiquidacion_legajos_conceptos_activo As New DataTable
    ''' <summary>
    ''' Like the activo table above, this one has no rows and no primary key until the first
    ''' LoadLegajo. Rows.Find throws MissingPrimaryKeyException on a table without a primary key, so
    ''' a lookup made before any load fails instead of returning Nothing.
    ''' </summary>
    Public dtLiquidacion_legajos_conceptos_incluir As New DataTable
    Public dtLiquidacion_legajos_conceptos_importe As New DataTable
    Public dtLiquidacion_legajos_conceptos_porcentaje As New DataTable
    Public dtLiquidacion_legajos_conceptos_precio As New DataTable
    Public dtLiquidacion_legajos_conceptos_cantidad As New DataTable
    Public dtLiquidacion_legajos_conceptos_monto As New DataTable
    Public dtLiquidacion_legajos_conceptos_valido As New DataTable
    ''' <summary>
    ''' This group of eight is filled from the SJ_LIQUIDACIONES_CONCEPTOS_* tables with no LEGAJO
    ''' filter. Its content therefore depends only on REGISTRO_CUIT and the year, month and
    ''' liquidation in M_PERIODO. It is still cleared and fetched again on every LoadLegajo, so each
    ''' employee sees the rows as they stand at that moment.
    ''' </summary>
    Public dtLiquidacion_conceptos_activo As New DataTable
    Public dtLiquidacion_conceptos_incluir As New DataTable
    Public dtLiquidacion_conceptos_importe As New DataTable
    Public dtLiquidacion_conceptos_porcentaje As New DataTable
    Public dtLiquidacion_conceptos_precio As New DataTable
    Public dtLiquidacion_conceptos_cantidad As New DataTable
    Public dtLiquidacion_conceptos_monto As New DataTable
    Public dtLiquidacion_conceptos_valido As New DataTable
    ''' <summary>
    ''' This group of eight comes from the SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_* tables. They are
    ''' filtered by employee, year and month but not by liquidation number, so every liquidation of
    ''' the same month reads the same monthly rows for an employee.
    ''' </summary>
    Public dtLegajos_conceptos_mensuales_activo As New DataTable
    Public dtLegajos_conceptos_mensuales_incluir As New DataTable
    Public dtLegajos_conceptos_mensuales_importe As New DataTable
    Public dtLegajos_conceptos_mensuales_porcentaje As New DataTable
    Public dtLegajos_conceptos_mensuales_precio As New DataTable
    Public dtLegajos_conceptos_mensuales_cantidad As New DataTable
    Public dtLegajos_conceptos_mensuales_monto As New DataTable
    Public dtLegajos_conceptos_mensuales_valido As New DataTable
    ''' <summary>
    ''' The fixed group starts with a vigencia table where the other groups have activo. None of the
    ''' fixed tables is filtered by period when loaded, so any date range kept in their rows is not
    ''' applied here and is left to the code that reads them.
    ''' </summary>
    Public dtLegajos_conceptos_fijos_vigencia As New DataTable
    Public dtLegajos_conceptos_fijos_incluir As New DataTable
    Public dtLegajos_conceptos_fijos_importe As New DataTable
    Public dtLegajos_conceptos_fijos_porcentaje As New DataTable
    Public dtLegajos_conceptos_fijos_precio As New DataTable
    Public dtLegajos_conceptos_fijos_cantidad As New DataTable
    Public dtLegajos_conceptos_fijos_monto As New DataTable
    Public dtLegajos_conceptos_fijos_valido As New DataTable
    ''' <summary>
    ''' Holds only the CODIGO column of SJ_TABLA_CONCEPTOS_CONVENIOS for the agreement that COCO
    ''' returns at load time. Two employees in different categories can therefore see different
    ''' concept lists here, even within the same liquidation.
    ''' </summary>
    Public dtConceptos_convenio As New DataTable
    ''' <summary>
    ''' Holds the concept codes linked to the liquidation type M_PERIODO.TILI. It does not depend on
    ''' the employee, but it is rebuilt on each LoadLegajo like the rest.
    ''' </summary>
    Public dtConceptos_tipo_liquidacion As New DataTable
#End Region
#Region "Carga de datos"
    ''' <summary>
    ''' These stay Nothing until LoadLegajo succeeds, and the accessors that read them throw before
    ''' then.
    ''' </summary>
    Private drowLegajo As DataRow
    ''' <summary>
    ''' Row of SJ_TABLA_CATEGORIAS whose CODIGO equals the employee's codigo_categoria. BASICO and
    ''' COCO read it, so both reflect the category as stored when the employee was loaded, not any
    ''' later change in the database.
    ''' </summary>
    Private drowCategoria As DataRow
    ''' <summary>
    ''' Must run before any accessor. The employee row is loaded first because the category query
    ''' needs its codigo_categoria, and the category row must exist before COCO is used for the
    ''' agreement concepts.
    ''' </summary>
    Public Sub LoadLegajo(pLegajo As Long)
        ' LEGAJO is set before any query, so it changes even if loading then fails.
        LEGAJO = pLegajo
        ' One connection serves every query in the method. The Using block closes it on the way
        ' out, whether the method ends normally or a Rows(0) read, a Fill or a PrimaryKey
        ' assignment throws part way through.
        Using sConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sConn.Open()
            ' REGISTRO_CUIT and LEGAJO are concatenated into the SQL text as numbers. The alias
            ' DESCRIPCION_TIPO_ESTADO_CIVIL is the column ESCI reads, giving the marital status
            ' description its own name next to the columns that SELECT * brings from both joined
            ' tables.
            Using dtaLegajos As New SqlDataAdapter("SELECT *, SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION AS DESCRIPCION_TIPO_ESTADO_CIVIL FROM SJ_TABLA_LEGAJOS INNER JOIN SJ_TIPOS_ESTADO_CIVIL ON SJ_TIPOS_ESTADO_CIVIL.TIPO = SJ_TABLA_LEGAJOS.TIPO_ESTADO_CIVIL WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO, sConn)
                ' A new local table is built on each call, so no row of the previous employee can
                ' remain in it. drowLegajo keeps this table reachable through the row it points to
                ' after the method returns.
                Dim dtaLegajos_datos As New DataTable
                dtaLegajos.Fill(dtaLegajos_datos)
                ' With no matching employee or no joined marital status row, Rows(0) throws, and
                ' nothing after this line is loaded.
                drowLegajo = dtaLegajos_datos.Rows(0)
            End Using
            ' The category code comes from the employee row just loaded, so this query cannot move
            ' ahead of it.
            Using dtaCategorias As New SqlDataAdapter("SELECT * FROM SJ_TABLA_CATEGORIAS WHERE CODIGO = " & drowLegajo("codigo_categoria").ToString, sConn)
                Dim dtaCategorias_datos As New DataTable
                dtaCategorias.Fill(dtaCategorias_datos)
                ' If no category matches, Rows(0) throws here. At that point LEGAJO and drowLegajo
                ' already describe the new employee, while drowCategoria and every concept table
                ' still hold what the previous load left in them.
                drowCategoria = dtaCategorias_datos.Rows(0)
            End Using
            ' Employee concept tables for one liquidation are filtered by year, month, liquidation
            ' number and employee.
            Using dtaLegajos_conceptos_activo As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LIQUIDACION = " & M_PERIODO.LIQ & " AND LEGAJO = " & LEGAJO, sConn)
                With dtLiquidacion_legajos_conceptos_activo
                    ' Rows.Clear drops the previous employee's rows but keeps the columns and,
                    ' from the second load on, the primary key. The DataTable object itself stays
                    ' the same instance, so any code holding a reference to the public field keeps
                    ' seeing current data.
                    .Rows.Clear()
                    ' On the first load Fill creates the columns from the result set. On later
                    ' loads the same columns already exist and the rows are added into them.
                    dtaLegajos_conceptos_activo.Fill(dtLiquidacion_legajos_conceptos_activo)
                    ' The key is set after Fill. A repeated codigo in the result makes setting the
                    ' key fail.
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            ' Same clear, fill and key steps as the activo table, with the incluir source. None of
            ' these eight queries depends on an earlier one, so their relative order has no effect
            ' on the data loaded.
            Using dtaLegajos_conceptos_incluir As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LIQUIDACION = " & M_PERIODO.LIQ & " AND LEGAJO = " & LEGAJO, sConn)
                With dtLiquidacion_legajos_conceptos_incluir
                    .Rows.Clear()
                    dtaLegajos_conceptos_incluir.Fill(dtLiquidacion_legajos_conceptos_incluir)
                    ' The DataColumnCollection indexer matches names without regard to case, so
                    ' Columns("codigo") finds the key column whether the server returns it as
                    ' codigo or CODIGO. Every PrimaryKey assignment in this method relies on that
                    ' lookup.
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            ' Rows.Find on this table with a concept code returns Nothing when the employee has no
            ' importe row for that code in the liquidation, so a missing code and a stored zero
            ' are two different outcomes for the reader.
            Using dtaLegajos_conceptos_importe As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LIQUIDACION = " & M_PERIODO.LIQ & " AND LEGAJO = " & LEGAJO, sConn)
                With dtLiquidacion_legajos_conceptos_importe
                    .Rows.Clear()
                    dtaLegajos_conceptos_importe.Fill(dtLiquidacion_legajos_conceptos_importe)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            Using dtaLegajos_conceptos_porcentaje As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LIQUIDACION = " & M_PERIODO.LIQ & " AND LEGAJO = " & LEGAJO, sConn)
                With dtLiquidacion_legajos_conceptos_porcentaje
                    .Rows.Clear()
                    dtaLegajos_conceptos_porcentaje.Fill(dtLiquidacion_legajos_conceptos_porcentaje)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            Using dtaLegajos_conceptos_precio As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LIQUIDACION = " & M_PERIODO.LIQ & " AND LEGAJO = " & LEGAJO, sConn)
                With dtLiquidacion_legajos_conceptos_precio
                    .Rows.Clear()
                    dtaLegajos_conceptos_precio.Fill(dtLiquidacion_legajos_conceptos_precio)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            Using dtaLegajos_conceptos_cantidad As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LIQUIDACION = " & M_PERIODO.LIQ & " AND LEGAJO = " & LEGAJO, sConn)
                With dtLiquidacion_legajos_conceptos_cantidad
                    .Rows.Clear()
                    dtaLegajos_conceptos_cantidad.Fill(dtLiquidacion_legajos_conceptos_cantidad)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            Using dtaLegajos_conceptos_monto As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LIQUIDACION = " & M_PERIODO.LIQ & " AND LEGAJO = " & LEGAJO, sConn)
                With dtLiquidacion_legajos_conceptos_monto
                    .Rows.Clear()
                    dtaLegajos_conceptos_monto.Fill(dtLiquidacion_legajos_conceptos_monto)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            ' The valido table closes the employee-liquidation group. If any query or key
            ' assignment up to here throws, every table after it keeps the rows of the previous
            ' employee, because it has not been cleared yet.
            Using dtaLegajos_conceptos_valido As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LIQUIDACION = " & M_PERIODO.LIQ & " AND LEGAJO = " & LEGAJO, sConn)
                With dtLiquidacion_legajos_conceptos_valido
                    .Rows.Clear()
                    dtaLegajos_conceptos_valido.Fill(dtLiquidacion_legajos_conceptos_valido)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            ' Liquidation-wide concept tables are filtered by period and liquidation only, not by
            ' employee.
            Using dtaConceptos_activo As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_CONCEPTOS_ACTIVO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LIQUIDACION = " & M_PERIODO.LIQ, sConn)
                ' These eight queries return the same rows for every employee of the liquidation.
                ' Fetching them again on each LoadLegajo costs one round trip per table, but picks
                ' up any change made to them between two employees.
                With dtLiquidacion_conceptos_activo
                    .Rows.Clear()
                    dtaConceptos_activo.Fill(dtLiquidacion_conceptos_activo)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            Using dtaConceptos_incluir As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_CONCEPTOS_INCLUIR WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LIQUIDACION = " & M_PERIODO.LIQ, sConn)
                With dtLiquidacion_conceptos_incluir
                    .Rows.Clear()
                    dtaConceptos_incluir.Fill(dtLiquidacion_conceptos_incluir)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            Using dtaConceptos_importe As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_CONCEPTOS_IMPORTE WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LIQUIDACION = " & M_PERIODO.LIQ, sConn)
                With dtLiquidacion_conceptos_importe
                    .Rows.Clear()
                    dtaConceptos_importe.Fill(dtLiquidacion_conceptos_importe)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            Using dtaConceptos_porcentaje As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_CONCEPTOS_PORCENTAJE WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LIQUIDACION = " & M_PERIODO.LIQ, sConn)
                With dtLiquidacion_conceptos_porcentaje
                    .Rows.Clear()
                    dtaConceptos_porcentaje.Fill(dtLiquidacion_conceptos_porcentaje)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            Using dtaConceptos_precio As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_CONCEPTOS_PRECIO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LIQUIDACION = " & M_PERIODO.LIQ, sConn)
                With dtLiquidacion_conceptos_precio
                    .Rows.Clear()
                    dtaConceptos_precio.Fill(dtLiquidacion_conceptos_precio)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            Using dtaConceptos_cantidad As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_CONCEPTOS_CANTIDAD WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LIQUIDACION = " & M_PERIODO.LIQ, sConn)
                With dtLiquidacion_conceptos_cantidad
                    .Rows.Clear()
                    dtaConceptos_cantidad.Fill(dtLiquidacion_conceptos_cantidad)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            Using dtaConceptos_monto As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_CONCEPTOS_MONTO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LIQUIDACION = " & M_PERIODO.LIQ, sConn)
                With dtLiquidacion_conceptos_monto
                    .Rows.Clear()
                    dtaConceptos_monto.Fill(dtLiquidacion_conceptos_monto)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            Using dtaConceptos_valido As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_CONCEPTOS_VALIDO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LIQUIDACION = " & M_PERIODO.LIQ, sConn)
                With dtLiquidacion_conceptos_valido
                    .Rows.Clear()
                    dtaConceptos_valido.Fill(dtLiquidacion_conceptos_valido)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            ' Monthly employee concepts are filtered by year and month but not by liquidation
            ' number.
            Using dtaLegajos_conceptos_mensuales_activo As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LEGAJO = " & LEGAJO, sConn)
                With dtLegajos_conceptos_mensuales_activo
                    .Rows.Clear()
                    dtaLegajos_conceptos_mensuales_activo.Fill(dtLegajos_conceptos_mensuales_activo)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            Using dtaLegajos_conceptos_mensuales_incluir As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LEGAJO = " & LEGAJO, sConn)
                With dtLegajos_conceptos_mensuales_incluir
                    .Rows.Clear()
                    dtaLegajos_conceptos_mensuales_incluir.Fill(dtLegajos_conceptos_mensuales_incluir)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            ' The monthly blocks fill cantidad before importe, an order that differs from the
            ' field declarations but changes nothing, since each query stands on its own.
            Using dtaLegajos_conceptos_mensuales_cantidad As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LEGAJO = " & LEGAJO, sConn)
                With dtLegajos_conceptos_mensuales_cantidad
                    .Rows.Clear()
                    dtaLegajos_conceptos_mensuales_cantidad.Fill(dtLegajos_conceptos_mensuales_cantidad)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            Using dtaLegajos_conceptos_mensuales_importe As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LEGAJO = " & LEGAJO, sConn)
                With dtLegajos_conceptos_mensuales_importe
                    .Rows.Clear()
                    dtaLegajos_conceptos_mensuales_importe.Fill(dtLegajos_conceptos_mensuales_importe)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            Using dtaLegajos_conceptos_mensuales_monto As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LEGAJO = " & LEGAJO, sConn)
                With dtLegajos_conceptos_mensuales_monto
                    .Rows.Clear()
                    dtaLegajos_conceptos_mensuales_monto.Fill(dtLegajos_conceptos_mensuales_monto)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            Using dtaLegajos_conceptos_mensuales_porcentaje As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LEGAJO = " & LEGAJO, sConn)
                With dtLegajos_conceptos_mensuales_porcentaje
                    .Rows.Clear()
                    dtaLegajos_conceptos_mensuales_porcentaje.Fill(dtLegajos_conceptos_mensuales_porcentaje)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            Using dtaLegajos_conceptos_mensuales_precio As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LEGAJO = " & LEGAJO, sConn)
                With dtLegajos_conceptos_mensuales_precio
                    .Rows.Clear()
                    dtaLegajos_conceptos_mensuales_precio.Fill(dtLegajos_conceptos_mensuales_precio)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            Using dtaLegajos_conceptos_mensuales_valido As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LEGAJO = " & LEGAJO, sConn)
                With dtLegajos_conceptos_mensuales_valido
                    .Rows.Clear()
                    dtaLegajos_conceptos_mensuales_valido.Fill(dtLegajos_conceptos_mensuales_valido)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            ' Fixed employee concepts are not filtered by period at all.
            Using dtaLegajos_conceptos_fijos_vigencia As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO, sConn)
                With dtLegajos_conceptos_fijos_vigencia
                    .Rows.Clear()
                    dtaLegajos_conceptos_fijos_vigencia.Fill(dtLegajos_conceptos_fijos_vigencia)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            ' Like the vigencia table, the incluir, importe, porcentaje, precio, cantidad, monto
            ' and valido tables of the fixed group carry every row stored for the employee,
            ' whatever period it was entered for.
            Using dtaLegajos_conceptos_fijos_incluir As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO, sConn)
                With dtLegajos_conceptos_fijos_incluir
                    .Rows.Clear()
                    dtaLegajos_conceptos_fijos_incluir.Fill(dtLegajos_conceptos_fijos_incluir)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            Using dtaLegajos_conceptos_fijos_importe As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO, sConn)
                With dtLegajos_conceptos_fijos_importe
                    .Rows.Clear()
                    dtaLegajos_conceptos_fijos_importe.Fill(dtLegajos_conceptos_fijos_importe)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            Using dtaLegajos_conceptos_fijos_porcentaje As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO, sConn)
                With dtLegajos_conceptos_fijos_porcentaje
                    .Rows.Clear()
                    dtaLegajos_conceptos_fijos_porcentaje.Fill(dtLegajos_conceptos_fijos_porcentaje)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            Using dtaLegajos_conceptos_fijos_precio As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO, sConn)
                With dtLegajos_conceptos_fijos_precio
                    .Rows.Clear()
                    dtaLegajos_conceptos_fijos_precio.Fill(dtLegajos_conceptos_fijos_precio)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            Using dtaLegajos_conceptos_fijos_cantidad As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO, sConn)
                With dtLegajos_conceptos_fijos_cantidad
                    .Rows.Clear()
                    dtaLegajos_conceptos_fijos_cantidad.Fill(dtLegajos_conceptos_fijos_cantidad)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            Using dtaLegajos_conceptos_fijos_monto As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO, sConn)
                With dtLegajos_conceptos_fijos_monto
                    .Rows.Clear()
                    dtaLegajos_conceptos_fijos_monto.Fill(dtLegajos_conceptos_fijos_monto)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            Using dtaLegajos_conceptos_fijos_valido As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO, sConn)
                With dtLegajos_conceptos_fijos_valido
                    .Rows.Clear()
                    dtaLegajos_conceptos_fijos_valido.Fill(dtLegajos_conceptos_fijos_valido)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            ' COCO reads the category row loaded above, which is why this query comes after it.
            Using dtaconceptos_convenio As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM SJ_TABLA_CONCEPTOS_CONVENIOS WHERE CODIGO_CONVENIO = " & M_LEGAJOS.COCO, sConn)
                With dtConceptos_convenio
                    .Rows.Clear()
                    dtaconceptos_convenio.Fill(dtConceptos_convenio)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
            ' This is the only query in the method that passes a value as a parameter instead of
            ' concatenating it into the SQL text.
            Using dtaconceptos_tipo_liquidacion As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM SJ_TABLA_CONCEPTOS_TIPOS_LIQUIDACION WHERE TIPO = @TIPO", sConn)
                ' Concatenating "" turns a Nothing TILI into an empty string, so the parameter is
                ' never sent without a value.
                dtaconceptos_tipo_liquidacion.SelectCommand.Parameters.AddWithValue("@TIPO", M_PERIODO.TILI & "")
                With dtConceptos_tipo_liquidacion
                    .Rows.Clear()
                    dtaconceptos_tipo_liquidacion.Fill(dtConceptos_tipo_liquidacion)
                    .PrimaryKey = {.Columns("codigo")}
                End With
            End Using
        End Using
    End Sub
#End Region
#Region "Datos Legajos"
    ''' <summary>
    ''' ToString turns a DBNull name into an empty string, so once the employee is loaded this
    ''' accessor returns text even for a missing value.
    ''' </summary>
    Public Function NOMBRE() As String
        Return drowLegajo("nombre").ToString
    End Function
    Public Function SEXO() As String
        Return drowLegajo("sexo").ToString
    End Function
    ''' <summary>
    ''' CInt throws on a DBNull category code. LoadLegajo reads the same column to find the category
    ''' row, so this value and drowCategoria agree after a successful load.
    ''' </summary>
    Public Function COCA() As Integer
        Return CInt(drowLegajo("codigo_categoria"))
    End Function
    ''' <summary>
    ''' Read from the employee row; CInt throws if codigo_funcion is DBNull.
    ''' </summary>
    Public Function COFU() As Integer
        Return CInt(drowLegajo("codigo_funcion"))
    End Function
    ''' <summary>
    ''' Returns Nothing, that is Date.MinValue, when the category date is null.
    ''' </summary>
    Public Function FECA() As Date
        If Not IsDBNull(drowLegajo("fecha_categoria")) Then
            Return CDate(drowLegajo("fecha_categoria"))
        Else
            Return Nothing
        End If
    End Function
    Public Function COAR() As Integer
        Return CInt(drowLegajo("codigo_area"))
    End Function
    ''' <summary>
    ''' Reads the category row, not the employee row, so it is the base amount of the employee's
    ''' category as it was when LoadLegajo ran.
    ''' </summary>
    Public Function BASICO() As Decimal
        Return CDec(drowCategoria("basico"))
    End Function
    ''' <summary>
    ''' LoadLegajo calls this while loading to build the agreement concept query, which is why
    ''' drowCategoria must already be assigned at that point.
    ''' </summary>
    Public Function COCO() As Integer
        Return CInt(drowCategoria("codigo_convenio"))
    End Function
    ''' <summary>
    ''' CShort throws on DBNull and on a value outside the Short range.
    ''' </summary>
    Public Function COCN() As Short
        Return CShort(drowLegajo("condicion"))
    End Function
    ''' <summary>
    ''' Returns Nothing, that is Date.MinValue, when there is no birth date. EDAD checks for that
    ''' value.
    ''' </summary>
    Public Function NACI() As Date
        ' The value from the row is returned as Date through implicit conversion, with no CDate as
        ' in FECA.
        If Not IsDBNull(drowLegajo("FECHA_NACIMIENTO")) Then
            Return drowLegajo("FECHA_NACIMIENTO")
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Reads the alias added by LoadLegajo's join, so the text is the description of this
    ''' employee's marital status type.
    ''' </summary>
    Public Function ESCI() As String
        Return drowLegajo("DESCRIPCION_TIPO_ESTADO_CIVIL").ToString
    End Function
    ''' <summary>
    ''' There is no DBNull check, so a null hire date makes the implicit conversion to Date throw.
    ''' DIASLM calls this for every month it measures.
    ''' </summary>
    Public Function INGRE() As Date
        Return drowLegajo("FECHA_INGRESO")
    End Function
    ''' <summary>
    ''' A null exit date is returned as Date.MaxValue and means still in service.
    ''' </summary>
    Public Function EGRE() As Date
        If Not IsDBNull(drowLegajo("FECHA_EGRESO")) Then
            Return drowLegajo("FECHA_EGRESO")
        Else
            Return Date.MaxValue
        End If
    End Function
    ''' <summary>
    ''' CDec throws on DBNull; there is no default for a missing recognized seniority.
    ''' </summary>
    Public Function ANAC() As Decimal
        Return CDec(drowLegajo("ANTIGUEDAD_RECONOCIDA"))
    End Function
    ''' <summary>
    ''' ToString keeps the code as text, so DBNull comes back as an empty string instead of
    ''' throwing.
    ''' </summary>
    Public Function COSI() As String
        Return drowLegajo("codigo_situacion").ToString
    End Function
    Public Function TITU() As String
        Return drowLegajo("titulo").ToString
    End Function
    ''' <summary>
    ''' The Short comes from an implicit conversion of the dejos_regjub column, which throws on
    ''' DBNull.
    ''' </summary>
    Public Function REJU() As Short
        Return drowLegajo("dejos_regjub")
    End Function
    ''' <summary>
    ''' Seniority is taken for the period year and month, not for a date.
    ''' </summary>
    Public Function ANTI() As Int32
        ' Computed again on every call through AntiguedadLegajo with the loaded LEGAJO; nothing is
        ' cached, so MONTOANTIMUNI and ANTIGUAZU each trigger their own reads.
        Return AntiguedadLegajo(LEGAJO, M_PERIODO.ANIO, M_PERIODO.MES)
    End Function
    Public Function ADHOS() As Short
        ' Implicit conversion to Short, which throws on DBNull, as does ADHSF below.
        Return drowLegajo("adherentes_os")
    End Function
    Public Function ADHSF() As Short
        Return drowLegajo("adherentes_sf")
    End Function
    Public Function EDAD() As Integer
        ' Measures age at M_PERIODO.LIQH. The family counts further down measure children's ages
        ' at M_PERIODO.LIQD instead, so the two dates can give different ages in the same run.
        Return EDAD(M_PERIODO.LIQH)
    End Function
    ''' <summary>
    ''' Int32.MinValue means no birth date is recorded, so callers must not use it as an age.
    ''' </summary>
    Public Function EDAD(fecha As Date) As Integer
        ' Comparing a Date with Nothing compares it with Date.MinValue, the value NACI returns for
        ' a null birth date. NACI is called twice here, and a stored birth date equal to
        ' Date.MinValue would also be treated as absent.
        If NACI() <> Nothing Then
            Return CalculaEdad(NACI(), fecha)
        Else
            Return Int32.MinValue
        End If
    End Function
#End Region
#Region "Datos familiares"
    ''' <summary>
    ''' True when at least one active spouse row with SEXO 'FEMENINO' has ALTA on or before the last
    ''' day of the period month.
    ''' </summary>
    Public Function ESPOSA() As Boolean
        ' Opens its own connection for this single count, independent of the connection LoadLegajo
        ' used.
        Dim sConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
        sConn.Open()
        Dim lnroRows As Int64
        ' The count ignores GRUPO_FAMILIAR. Only active rows with PARENTESCO 'CONYUGE', SEXO
        ' 'FEMENINO' and ALTA up to the last day of the period month match, and two such rows give
        ' the same True as one.
        Dim sCmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ACTIVO = 1 AND LEGAJO = " & LEGAJO & " AND PARENTESCO = 'CONYUGE' AND SEXO = 'FEMENINO' AND ALTA <= '" & Format(DateSerial(M_PERIODO.ANIO, M_PERIODO.MES + 1, 0), "yyyyMMdd") & "'", sConn)
        ' COUNT(*) always yields one row, so ExecuteScalar returns a number even when no family
        ' member matches.
        lnroRows = CLng(sCmd.ExecuteScalar)
        sConn.Close()
        Return lnroRows > 0
    End Function
    ''' <summary>
    ''' The default Int32.MinValue means all family groups: the generated clause becomes
    ''' "GRUPO_FAMILIAR = -2147483648 OR 1 = 1". Any other value restricts the count to that group.
    ''' </summary>
    Public Function HIJOS(Optional grupo_familiar As Integer = Int32.MinValue) As Short
        ' The two parts are disjoint by SALUD ('NORMAL' vs 'INCAPACITADO'). A row with any other
        ' SALUD value is counted by neither.
        Return HIJOSN(grupo_familiar) + HIJOSIN(grupo_familiar)
    End Function
    ''' <summary>
    ''' Counts active non-disabled children and dependents registered by the end of the period
    ''' month. Age is checked first against two configured limits, and only members between them
    ''' need school data to count.
    ''' </summary>
    Public Function HIJOSN(Optional grupo_familiar As Integer = Int32.MinValue) As Short 'No Incapacitados
        ' The counter is a Short, and HIJOS adds this result to HIJOSIN's as Short too.
        Dim lhijosN As Short = 0
        Using sConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sConn.Open()
            Dim ledad_hijo_se As Short, ledad_hijo_ce As Short, lconstancia_finalizacion As Boolean
            ' The two age limits and the finalization flag are read once per call, while
            ' SJ_ANIO_LECTIVO is called again for each comparison inside the loop.
            ledad_hijo_se = SJ_EDAD_HIJO_SE(REGISTRO_CUIT)
            ledad_hijo_ce = SJ_EDAD_HIJO_CE(REGISTRO_CUIT)
            lconstancia_finalizacion = SJ_CONSTANCIA_FINALIZACION(REGISTRO_CUIT)
            ' The ALTA cutoff is the last day of the period month: DateSerial with day 0 of month
            ' MES + 1 gives it, e.g. MES 4 gives 30 April and MES 12 gives 31 December of the same
            ' year. The yyyyMMdd form makes the text comparison follow date order.
            Using sCmd As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO & " AND ACTIVO = 1 AND (GRUPO_FAMILIAR = " & grupo_familiar & " OR " & IIf(grupo_familiar = Int32.MinValue, "1 = 1", "1 = 0").ToString & ") AND NOT FECHA_NACIMIENTO IS NULL AND (PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND SALUD = 'NORMAL' AND ALTA <= '" & Format(DateSerial(M_PERIODO.ANIO, M_PERIODO.MES + 1, 0), "yyyyMMdd") & "'", sConn)
                Dim sRd As SqlDataReader
                sRd = sCmd.ExecuteReader
                Dim ledad As Short
                While sRd.Read
                    ' Age is measured at M_PERIODO.LIQD, while EDAD without an argument measures
                    ' it at M_PERIODO.LIQH.
                    ledad = CalculaEdad(CDate(sRd("FECHA_NACIMIENTO")), M_PERIODO.LIQD)
                    ' At or under the first age limit a child counts with no school condition.
                    ' Between that and the second limit, the child also needs a non-empty ESTUDIO,
                    ' a non-zero certificate type and the school year rule below.
                    If ledad <= ledad_hijo_se Then
                        ' Example with hypothetical limits 18 and 21: a child aged 17 counts here
                        ' whatever ESTUDIO holds, one aged 20 must pass the school checks below,
                        ' and one aged 22 is not counted by this function.
                        lhijosN = lhijosN + 1
                    Else
                        If ledad <= ledad_hijo_ce AndAlso sRd("estudio").ToString <> "" And CByte(sRd("tipo_constancia_escolar")) <> SJ_TiposConstanciaEscolar.Falta Then
                            ' A school year later than the configured one counts for any
                            ' certificate type other than Falta. A year earlier than the
                            ' configured one matches none of the branches and never counts.
                            If CShort(sRd("anio_lectivo")) > SJ_ANIO_LECTIVO(REGISTRO_CUIT) Then
                                lhijosN = lhijosN + 1
                            Else
                                ' In the configured school year, type 1 counts only while the
                                ' finalization flag is off, and type 2 counts regardless of the
                                ' flag.
                                If CShort(sRd("anio_lectivo")) = SJ_ANIO_LECTIVO(REGISTRO_CUIT) AndAlso CByte(sRd("tipo_constancia_escolar")) = SJ_TiposConstanciaEscolar.Inscripcion And lconstancia_finalizacion = False Then
                                    lhijosN = lhijosN + 1
                                Else
                                    If CShort(sRd("anio_lectivo")) = SJ_ANIO_LECTIVO(REGISTRO_CUIT) AndAlso CByte(sRd("tipo_constancia_escolar")) = SJ_TiposConstanciaEscolar.Finalizacion Then
                                        lhijosN = lhijosN + 1
                                    End If
                                End If
                            End If
                        End If
                    End If
                End While
                sRd.Close()
            End Using
        End Using
        Return lhijosN
    End Function
    ''' <summary>
    ''' Disabled members are counted with no age limit and no school condition. A row without a
    ''' birth date still counts here.
    ''' </summary>
    Public Function HIJOSIN(Optional grupo_familiar As Integer = Int32.MinValue) As Short
        Dim lhijosIN As Short = 0
        Using sConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sConn.Open()
            ' There is no FECHA_NACIMIENTO or ESTUDIO condition, so every active disabled child or
            ' dependent registered by the end of the month counts, with the group filter built as
            ' in HIJOSN.
            Using sCmd As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO & " AND ACTIVO = 1 AND (GRUPO_FAMILIAR = " & grupo_familiar & " OR " & IIf(grupo_familiar = Int32.MinValue, "1 = 1", "1 = 0").ToString & ") AND (PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND SALUD = 'INCAPACITADO' AND ALTA <= '" & Format(DateSerial(M_PERIODO.ANIO, M_PERIODO.MES + 1, 0), "yyyyMMdd") & "'", sConn)
                Dim sRd As SqlDataReader
                sRd = sCmd.ExecuteReader
                While sRd.Read
                    ' Each row read adds one, so the result is a row count taken on the client.
                    lhijosIN = lhijosIN + 1
                End While
                sRd.Close()
            End Using
        End Using
        Return lhijosIN
    End Function
    ''' <summary>
    ''' Counts family members for this employee in the current period using the configured age
    ''' limits and school certificates. The count is taken over all family groups.
    ''' </summary>
    Public Function FANU(Optional prenatal As Boolean = False) As Integer 'Familiares A Nutrir
        Dim lnutretotal As Integer = 0
        Dim ledad_hijo_se As Short, ledad_hijo_ce As Short, ledad_estudia_fn_desde As Short, ledad_estudia_fn_hasta As Short, ledad_no_estudia_fn_hasta As Short, ledad_estudia_fn_hasta_con_constancia As Short
        Dim lresultado As Integer
        ledad_hijo_se = SJ_EDAD_HIJO_SE(REGISTRO_CUIT)
        ledad_hijo_ce = SJ_EDAD_HIJO_CE(REGISTRO_CUIT)
        ' These configured ages shape the split below: the GENERA_FN_DESDE and GENERA_FN_HASTA
        ' pair bounds the band counted in contadorN, and COBRA_FN_NO_ESTUDIA is the age up to
        ' which a member counts in contadorNT with no certificate.
        ledad_estudia_fn_desde = SJ_EDAD_GENERA_FN_DESDE(REGISTRO_CUIT)
        ledad_estudia_fn_hasta = SJ_EDAD_GENERA_FN_HASTA(REGISTRO_CUIT)
        ledad_no_estudia_fn_hasta = SJ_EDAD_COBRA_FN_NO_ESTUDIA(REGISTRO_CUIT)
        ledad_estudia_fn_hasta_con_constancia = SJ_EDAD_COBRA_FN_ESTUDIA(REGISTRO_CUIT)
        ' contadorN collects members inside the band without a valid certificate; contadorNT
        ' collects those that can add to the result. The two are combined after the loop into the
        ' return value.
        Dim contadorN As Integer = 0, contadorNT As Integer = 0
        ' A prenatal case counts as one in contadorN from the start, so it lowers the reduction
        ' applied at the end by one.
        If prenatal Then
            contadorN = 1
        End If
        Using sConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sConn.Open()
            ' Unlike HIJOSN, this query has no SALUD filter and no GRUPO_FAMILIAR filter, so
            ' disabled and non-disabled members are read together and told apart by the salud text
            ' inside the loop.
            Using sCmd As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ACTIVO = 1 AND LEGAJO = " & LEGAJO & " AND NOT FECHA_NACIMIENTO IS NULL AND (PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND ALTA <= '" & Format(DateSerial(M_PERIODO.ANIO, M_PERIODO.MES + 1, 0), "yyyyMMdd") & "'", sConn)
                Dim ledad As Short
                Dim constancia_escolar_con_certificado As Boolean
                Dim sRd As SqlDataReader
                sRd = sCmd.ExecuteReader
                While sRd.Read
                    If Not IsDBNull(sRd("FECHA_NACIMIENTO")) Then
                        ledad = CalculaEdad(CDate(sRd("FECHA_NACIMIENTO")), M_PERIODO.LIQD)
                    Else
                        ' The query already excludes null birth dates. This value makes the age
                        ' exceed every configured age limit, so such a row could only count as
                        ' disabled.
                        ledad = Short.MaxValue
                    End If
                    ' Reset for every row so a certificate found for one member cannot carry over
                    ' to the next.
                    constancia_escolar_con_certificado = False
                    ' A certificate is valid when the school year is after the configured one. In
                    ' the same year, it is valid as type 1 only while the finalization flag is
                    ' off, and always valid as type 2.
                    If ledad <= ledad_hijo_ce AndAlso CByte(sRd("tipo_constancia_escolar")) <> SJ_TiposConstanciaEscolar.Falta Then 'hay constancia IES
                        If CShort(sRd("anio_lectivo")) > SJ_ANIO_LECTIVO(REGISTRO_CUIT) Then
                            constancia_escolar_con_certificado = True
                        Else
                            ' SJ_CONSTANCIA_FINALIZACION and SJ_ANIO_LECTIVO are called for each
                            ' row here, where HIJOSN reads the flag once before its loop.
                            If CShort(sRd("anio_lectivo")) = SJ_ANIO_LECTIVO(REGISTRO_CUIT) AndAlso CByte(sRd("tipo_constancia_escolar")) = SJ_TiposConstanciaEscolar.Inscripcion And SJ_CONSTANCIA_FINALIZACION(REGISTRO_CUIT) = False Then
                                constancia_escolar_con_certificado = True
                            Else
                                If CShort(sRd("anio_lectivo")) = SJ_ANIO_LECTIVO(REGISTRO_CUIT) AndAlso CByte(sRd("tipo_constancia_escolar")) = SJ_TiposConstanciaEscolar.Finalizacion Then
                                    constancia_escolar_con_certificado = True
                                End If
                            End If
                        End If
                    End If
                    ' A child inside the configured age band, not disabled and without a valid
                    ' school certificate, goes to contadorN. Otherwise the child goes to
                    ' contadorNT if disabled, at or under the non-student age limit, or older with
                    ' a valid certificate. Anyone else is counted in neither.
                    If ledad >= ledad_estudia_fn_desde And ledad <= ledad_estudia_fn_hasta AndAlso sRd("salud").ToString <> "INCAPACITADO" AndAlso Not constancia_escolar_con_certificado Then
                        ' Example with hypothetical limits DESDE 18, HASTA 21 and NO_ESTUDIA 17,
                        ' and a certificate limit of at least 19: a non-disabled member aged 19
                        ' without a certificate lands here; with a valid certificate the same
                        ' member goes to contadorNT; one aged 10 goes to contadorNT; a
                        ' non-disabled 23-year-old without a certificate counts in neither.
                        contadorN = contadorN + 1
                    Else
                        ' Or evaluates every operand, so the salud text and both age comparisons
                        ' are checked for each row that reaches this test.
                        If sRd("salud").ToString = "INCAPACITADO" Or ledad <= ledad_no_estudia_fn_hasta Or (ledad > ledad_no_estudia_fn_hasta AndAlso constancia_escolar_con_certificado) Then
                            contadorNT = contadorNT + 1
                        End If
                    End If
                End While
            End Using
        End Using
        ' The result is contadorNT reduced by whatever contadorN is short of 2, floored at 0. With
        ' contadorN ≥ 2 it is contadorNT unchanged. Example: contadorN 0 and contadorNT 5 give 3;
        ' contadorN 1 and contadorNT 1 give 0.
        If contadorN >= 2 Then
            ' With contadorN at 2 or more no reduction applies. Example: contadorN 3 and
            ' contadorNT 2 give 2.
            lresultado = contadorNT
        Else
            If contadorN = 1 Then
                If contadorNT - 1 > 0 Then
                    lresultado = contadorNT - 1
                Else
                    lresultado = 0
                End If
            Else
                ' The counters only grow from a start of 0 or 1, so the three branches cover every
                ' value contadorN can have, and lresultado is always assigned.
                If contadorN = 0 Then
                    If contadorNT - 2 > 0 Then
                        lresultado = contadorNT - 2
                    Else
                        lresultado = 0
                    End If
                End If
            End If
        End If
        Return lresultado
    End Function
    ''' <summary>
    ''' Adds the non-disabled and disabled preschool counts. Each part opens its own connection and
    ''' receives the same grupo_familiar.
    ''' </summary>
    Public Function HIJOSPRE(Optional grupo_familiar As Integer = Int32.MinValue) As Short
        Return HIJOSPREN(grupo_familiar) + HIJOSPREIN(grupo_familiar)
    End Function
    ''' <summary>
    ''' Only ESTUDIO = 'PREESCOLAR' with a non-zero certificate type and an age at or under the
    ''' lower schooling age limit is counted.
    ''' </summary>
    Public Function HIJOSPREN(Optional grupo_familiar As Integer = Int32.MinValue) As Short
        Dim lhijosN As Short = 0
        Dim ledad_hijo_ie As Short
        ' The lower schooling age is the only age limit for this level and there is no lower
        ' bound, so any age up to it qualifies.
        ledad_hijo_ie = SJ_EDAD_ESCOLARIDAD_INFERIOR(REGISTRO_CUIT)
        Using sConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sConn.Open()
            ' ESTUDIO and the non-zero certificate type are filtered in SQL here instead of in the
            ' loop as in HIJOSN, so rows without a certificate never reach the client.
            Using sCmd As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO & " AND ACTIVO = 1 AND (GRUPO_FAMILIAR = " & grupo_familiar & " OR " & IIf(grupo_familiar = Int32.MinValue, "1 = 1", "1 = 0").ToString & ") AND NOT FECHA_NACIMIENTO IS NULL AND (PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND SALUD = 'NORMAL' AND ESTUDIO = 'PREESCOLAR' AND TIPO_CONSTANCIA_ESCOLAR <> 0 AND ALTA <= '" & Format(DateSerial(M_PERIODO.ANIO, M_PERIODO.MES + 1, 0), "yyyyMMdd") & "'", sConn)
                Dim sRd As SqlDataReader
                sRd = sCmd.ExecuteReader
                While sRd.Read
                    ' Age is taken at M_PERIODO.LIQD. Example with a hypothetical lower limit of
                    ' 5: a child aged 5 passes, and one aged 6 is skipped without looking at the
                    ' school year.
                    If CalculaEdad(CDate(sRd("FECHA_NACIMIENTO")), M_PERIODO.LIQD) <= ledad_hijo_ie Then
                        ' Worked case with configured school year Y: anio_lectivo Y+1 counts for
                        ' any certificate, Y counts while the finalization flag is off, Y with the
                        ' flag on counts only for Finalizacion, and Y-1 never counts.
                        If CShort(sRd("anio_lectivo")) > SJ_ANIO_LECTIVO(REGISTRO_CUIT) Then
                            lhijosN = lhijosN + 1
                        Else
                            ' Unlike HIJOSN, in the configured school year any non-zero
                            ' certificate type counts while the finalization flag is off. Type 2
                            ' then counts even with the flag on.
                            If CShort(sRd("anio_lectivo")) = SJ_ANIO_LECTIVO(REGISTRO_CUIT) AndAlso SJ_CONSTANCIA_FINALIZACION(REGISTRO_CUIT) = False Then
                                lhijosN = lhijosN + 1
                            Else
                                If CShort(sRd("anio_lectivo")) = SJ_ANIO_LECTIVO(REGISTRO_CUIT) AndAlso CByte(sRd("tipo_constancia_escolar")) = SJ_TiposConstanciaEscolar.Finalizacion Then
                                    lhijosN = lhijosN + 1
                                End If
                            End If
                        End If
                    End If
                End While
                sRd.Close()
            End Using
        End Using
        Return lhijosN
    End Function
    ''' <summary>
    ''' Disabled preschool members are counted on certificate and school year alone, with no age
    ''' limit.
    ''' </summary>
    Public Function HIJOSPREIN(Optional grupo_familiar As Integer = Int32.MinValue) As Short
        Dim lhijosIN As Short = 0
        Using sConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sConn.Open()
            ' No FECHA_NACIMIENTO condition here, so a disabled preschool member without a birth
            ' date is still read and can count.
            Using sCmd As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO & " AND ACTIVO = 1 AND (GRUPO_FAMILIAR = " & grupo_familiar & " OR " & IIf(grupo_familiar = Int32.MinValue, "1 = 1", "1 = 0").ToString & ") AND (PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND SALUD = 'INCAPACITADO' AND ESTUDIO = 'PREESCOLAR' AND TIPO_CONSTANCIA_ESCOLAR <>0 AND ALTA <= '" & Format(DateSerial(M_PERIODO.ANIO, M_PERIODO.MES + 1, 0), "yyyyMMdd") & "'", sConn)
                Dim sRd As SqlDataReader
                sRd = sCmd.ExecuteReader
                While sRd.Read
                    If Not IsDBNull(sRd("FECHA_NACIMIENTO")) Then CalculaEdad(CDate(sRd("FECHA_NACIMIENTO")), M_PERIODO.LIQD)
                    ' Only the school year and the finalization flag decide the count, following
                    ' the same three steps as HIJOSPREN.
                    If CShort(sRd("anio_lectivo")) > SJ_ANIO_LECTIVO(REGISTRO_CUIT) Then
                        lhijosIN = lhijosIN + 1
                    Else
                        If CShort(sRd("anio_lectivo")) = SJ_ANIO_LECTIVO(REGISTRO_CUIT) AndAlso SJ_CONSTANCIA_FINALIZACION(REGISTRO_CUIT) = False Then
                            lhijosIN = lhijosIN + 1
                        Else
                            If CShort(sRd("anio_lectivo")) = SJ_ANIO_LECTIVO(REGISTRO_CUIT) AndAlso CByte(sRd("tipo_constancia_escolar")) = SJ_TiposConstanciaEscolar.Finalizacion Then
                                lhijosIN = lhijosIN + 1
                            End If
                        End If
                    End If
                End While
                sRd.Close()
            End Using
        End Using
        Return lhijosIN
    End Function
    ''' <summary>
    ''' A family row has one ESTUDIO value, so it can be counted by at most one of the preschool,
    ''' primary, secondary, tertiary and university functions, and their totals do not overlap.
    ''' </summary>
    Public Function HIJOSPRI(Optional grupo_familiar As Integer = Int32.MinValue) As Short
        Return HIJOSPRIN(grupo_familiar) + HIJOSPRIIN(grupo_familiar)
    End Function
    ''' <summary>
    ''' Same rules as HIJOSPREN for ESTUDIO = 'PRIMARIA', using the lower schooling age limit.
    ''' </summary>
    Public Function HIJOSPRIN(Optional grupo_familiar As Integer = Int32.MinValue) As Short
        Dim lhijosN As Short = 0
        Dim ledad_hijo_ie As Short
        ledad_hijo_ie = SJ_EDAD_ESCOLARIDAD_INFERIOR(REGISTRO_CUIT)
        Using sConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sConn.Open()
            Using sCmd As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO & " AND ACTIVO = 1 AND (GRUPO_FAMILIAR = " & grupo_familiar & " OR " & IIf(grupo_familiar = Int32.MinValue, "1 = 1", "1 = 0").ToString & ") AND NOT FECHA_NACIMIENTO IS NULL AND (PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND SALUD = 'NORMAL' AND ESTUDIO = 'PRIMARIA' AND TIPO_CONSTANCIA_ESCOLAR <> 0 AND ALTA <= '" & Format(DateSerial(M_PERIODO.ANIO, M_PERIODO.MES + 1, 0), "yyyyMMdd") & "'", sConn)
                Dim sRd As SqlDataReader
                sRd = sCmd.ExecuteReader
                While sRd.Read
                    ' A primary student over the lower schooling age is not counted at all, even
                    ' with a certificate for a later school year.
                    If CalculaEdad(CDate(sRd("FECHA_NACIMIENTO")), M_PERIODO.LIQD) <= ledad_hijo_ie Then
                        If CShort(sRd("anio_lectivo")) > SJ_ANIO_LECTIVO(REGISTRO_CUIT) Then
                            lhijosN = lhijosN + 1
                        Else
                            If CShort(sRd("anio_lectivo")) = SJ_ANIO_LECTIVO(REGISTRO_CUIT) AndAlso SJ_CONSTANCIA_FINALIZACION(REGISTRO_CUIT) = False Then
                                lhijosN = lhijosN + 1
                            Else
                                If CShort(sRd("anio_lectivo")) = SJ_ANIO_LECTIVO(REGISTRO_CUIT) AndAlso CByte(sRd("tipo_constancia_escolar")) = SJ_TiposConstanciaEscolar.Finalizacion Then
                                    lhijosN = lhijosN + 1
                                End If
                            End If
                        End If
                    End If
                End While
                sRd.Close()
            End Using
        End Using
        Return lhijosN
    End Function
    ''' <summary>
    ''' Disabled primary-level members are counted on certificate and school year alone, with no age
    ''' limit.
    ''' </summary>
    Public Function HIJOSPRIIN(Optional grupo_familiar As Integer = Int32.MinValue) As Short
        Dim lhijosIN As Short = 0
        Using sConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sConn.Open()
            ' Age plays no part here: a disabled primary student of any age with a non-zero
            ' certificate counts as long as the school year passes the same checks.
            Using sCmd As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO & " AND ACTIVO = 1 AND (GRUPO_FAMILIAR = " & grupo_familiar & " OR " & IIf(grupo_familiar = Int32.MinValue, "1 = 1", "1 = 0").ToString & ") AND (PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND SALUD = 'INCAPACITADO' AND ESTUDIO = 'PRIMARIA' AND TIPO_CONSTANCIA_ESCOLAR <>0 AND ALTA <= '" & Format(DateSerial(M_PERIODO.ANIO, M_PERIODO.MES + 1, 0), "yyyyMMdd") & "'", sConn)
                Dim sRd As SqlDataReader
                sRd = sCmd.ExecuteReader
                While sRd.Read
                    If CShort(sRd("anio_lectivo")) > SJ_ANIO_LECTIVO(REGISTRO_CUIT) Then
                        lhijosIN = lhijosIN + 1
                    Else
                        If CShort(sRd("anio_lectivo")) = SJ_ANIO_LECTIVO(REGISTRO_CUIT) AndAlso SJ_CONSTANCIA_FINALIZACION(REGISTRO_CUIT) = False Then
                            lhijosIN = lhijosIN + 1
                        Else
                            If CShort(sRd("anio_lectivo")) = SJ_ANIO_LECTIVO(REGISTRO_CUIT) AndAlso CByte(sRd("tipo_constancia_escolar")) = SJ_TiposConstanciaEscolar.Finalizacion Then
                                lhijosIN = lhijosIN + 1
                            End If
                        End If
                    End If
                End While
                sRd.Close()
            End Using
        End Using
        Return lhijosIN
    End Function
    ''' <summary>
    ''' Same rules as HIJOSPREN for ESTUDIO = 'SECUNDARIA', still using the lower schooling age
    ''' limit.
    ''' </summary>
    Public Function HIJOSSECN(Optional grupo_familiar As Integer = Int32.MinValue) As Short 'No incapacitados
        Dim lhijosN As Short = 0
        Dim ledad_hijo_ie As Short
        ' Reads the same lower limit as preschool and primary, so secondary students share the age
        ' ceiling of the younger levels.
        ledad_hijo_ie = SJ_EDAD_ESCOLARIDAD_INFERIOR(REGISTRO_CUIT)
        Using sConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sConn.Open()
            Using sCmd As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO & " AND ACTIVO = 1 AND (GRUPO_FAMILIAR = " & grupo_familiar & " OR " & IIf(grupo_familiar = Int32.MinValue, "1 = 1", "1 = 0").ToString & ") AND NOT FECHA_NACIMIENTO IS NULL AND (PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND SALUD = 'NORMAL' AND ESTUDIO = 'SECUNDARIA' AND TIPO_CONSTANCIA_ESCOLAR <> 0 AND ALTA <= '" & Format(DateSerial(M_PERIODO.ANIO, M_PERIODO.MES + 1, 0), "yyyyMMdd") & "'", sConn)
                Dim sRd As SqlDataReader
                sRd = sCmd.ExecuteReader
                While sRd.Read
                    ' Example with hypothetical limits 18 lower and 24 upper: a secondary student
                    ' aged 19 is skipped here, while the same age under TERCIARIO passes the test
                    ' in HIJOSTERN.
                    If CalculaEdad(CDate(sRd("FECHA_NACIMIENTO")), M_PERIODO.LIQD) <= ledad_hijo_ie Then
                        If CShort(sRd("anio_lectivo")) > SJ_ANIO_LECTIVO(REGISTRO_CUIT) Then
                            lhijosN = lhijosN + 1
                        Else
                            If CShort(sRd("anio_lectivo")) = SJ_ANIO_LECTIVO(REGISTRO_CUIT) AndAlso SJ_CONSTANCIA_FINALIZACION(REGISTRO_CUIT) = False Then
                                lhijosN = lhijosN + 1
                            Else
                                If CShort(sRd("anio_lectivo")) = SJ_ANIO_LECTIVO(REGISTRO_CUIT) AndAlso CByte(sRd("tipo_constancia_escolar")) = SJ_TiposConstanciaEscolar.Finalizacion Then
                                    lhijosN = lhijosN + 1
                                End If
                            End If
                        End If
                    End If
                End While
                sRd.Close()
            End Using
        End Using
        Return lhijosN
    End Function
    ''' <summary>
    ''' Disabled secondary-level members are counted on certificate and school year alone, with no
    ''' age limit.
    ''' </summary>
    Public Function HIJOSSECIN(Optional grupo_familiar As Integer = Int32.MinValue) As Short
        Dim lhijosIN As Short = 0
        Using sConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sConn.Open()
            ' The ESTUDIO value SECUNDARIA and SALUD 'INCAPACITADO' are the only differences from
            ' HIJOSPRIIN; the school-year steps in the loop are the same.
            Using sCmd As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO & " AND ACTIVO = 1 AND (GRUPO_FAMILIAR = " & grupo_familiar & " OR " & IIf(grupo_familiar = Int32.MinValue, "1 = 1", "1 = 0").ToString & ") AND (PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND SALUD = 'INCAPACITADO' AND ESTUDIO = 'SECUNDARIA' AND TIPO_CONSTANCIA_ESCOLAR <> 0 AND ALTA <= '" & Format(DateSerial(M_PERIODO.ANIO, M_PERIODO.MES + 1, 0), "yyyyMMdd") & "'", sConn)
                Dim sRd As SqlDataReader
                sRd = sCmd.ExecuteReader
                While sRd.Read
                    If CShort(sRd("anio_lectivo")) > SJ_ANIO_LECTIVO(REGISTRO_CUIT) Then
                        lhijosIN = lhijosIN + 1
                    Else
                        If CShort(sRd("anio_lectivo")) = SJ_ANIO_LECTIVO(REGISTRO_CUIT) AndAlso SJ_CONSTANCIA_FINALIZACION(REGISTRO_CUIT) = False Then
                            lhijosIN = lhijosIN + 1
                        Else
                            If CShort(sRd("anio_lectivo")) = SJ_ANIO_LECTIVO(REGISTRO_CUIT) AndAlso CByte(sRd("tipo_constancia_escolar")) = SJ_TiposConstanciaEscolar.Finalizacion Then
                                lhijosIN = lhijosIN + 1
                            End If
                        End If
                    End If
                End While
                sRd.Close()
            End Using
        End Using
        Return lhijosIN
    End Function
    ''' <summary>
    ''' Sums both secondary parts; HIJOSSECN contributes only members at or under the lower age
    ''' limit, HIJOSSECIN members of any age.
    ''' </summary>
    Public Function HIJOSSEC(Optional grupo_familiar As Integer = Int32.MinValue) As Short
        Return HIJOSSECN(grupo_familiar) + HIJOSSECIN(grupo_familiar)
    End Function
    Public Function HIJOSTER(Optional grupo_familiar As Integer = Int32.MinValue) As Short
        Return HIJOSTERN(grupo_familiar) + HIJOSTERIN(grupo_familiar)
    End Function
    ''' <summary>
    ''' The tertiary level uses the upper schooling age limit instead of the lower one used for
    ''' preschool, primary and secondary.
    ''' </summary>
    Public Function HIJOSTERN(Optional grupo_familiar As Integer = Int32.MinValue) As Short 'No incapacitados
        Dim lhijosN As Short = 0
        Dim ledad_hijo_ie_sup As Short
        ' SJ_EDAD_ESCOLARIDAD_SUPERIOR replaces the lower limit used by the younger levels; the
        ' school-year steps are unchanged.
        ledad_hijo_ie_sup = SJ_EDAD_ESCOLARIDAD_SUPERIOR(REGISTRO_CUIT)
        Using sConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sConn.Open()
            Using sCmd As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO & " AND ACTIVO = 1 AND (GRUPO_FAMILIAR = " & grupo_familiar & " OR " & IIf(grupo_familiar = Int32.MinValue, "1 = 1", "1 = 0").ToString & ") AND NOT FECHA_NACIMIENTO IS NULL AND (PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND SALUD = 'NORMAL' AND ESTUDIO = 'TERCIARIO' AND TIPO_CONSTANCIA_ESCOLAR <> 0 AND ALTA <= '" & Format(DateSerial(M_PERIODO.ANIO, M_PERIODO.MES + 1, 0), "yyyyMMdd") & "'", sConn)
                Dim sRd As SqlDataReader
                sRd = sCmd.ExecuteReader
                While sRd.Read
                    ' A tertiary student older than the upper limit is skipped regardless of
                    ' school year or certificate.
                    If CalculaEdad(CDate(sRd("FECHA_NACIMIENTO")), M_PERIODO.LIQD) <= ledad_hijo_ie_sup Then
                        If CShort(sRd("anio_lectivo")) > SJ_ANIO_LECTIVO(REGISTRO_CUIT) Then
                            lhijosN = lhijosN + 1
                        Else
                            If CShort(sRd("anio_lectivo")) = SJ_ANIO_LECTIVO(REGISTRO_CUIT) AndAlso SJ_CONSTANCIA_FINALIZACION(REGISTRO_CUIT) = False Then
                                lhijosN = lhijosN + 1
                            Else
                                If CShort(sRd("anio_lectivo")) = SJ_ANIO_LECTIVO(REGISTRO_CUIT) AndAlso CByte(sRd("tipo_constancia_escolar")) = SJ_TiposConstanciaEscolar.Finalizacion Then
                                    lhijosN = lhijosN + 1
                                End If
                            End If
                        End If
                    End If
                End While
                sRd.Close()
            End Using
        End Using
        Return lhijosN
    End Function
    ''' <summary>
    ''' Disabled tertiary-level members are counted on certificate and school year alone, with no
    ''' age limit.
    ''' </summary>
    Public Function HIJOSTERIN(Optional grupo_familiar As Integer = Int32.MinValue) As Short
        Dim lhijosIN As Short = 0
        Using sConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sConn.Open()
            ' Like the other disabled variants, it reads no birth date and applies no age limit.
            Using sCmd As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO & " AND ACTIVO = 1 AND (GRUPO_FAMILIAR = " & grupo_familiar & " OR " & IIf(grupo_familiar = Int32.MinValue, "1 = 1", "1 = 0").ToString & ") AND (PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND SALUD = 'INCAPACITADO' AND ESTUDIO = 'TERCIARIO' AND TIPO_CONSTANCIA_ESCOLAR <> 0 AND ALTA <= '" & Format(DateSerial(M_PERIODO.ANIO, M_PERIODO.MES + 1, 0), "yyyyMMdd") & "'", sConn)
                Dim sRd As SqlDataReader
                sRd = sCmd.ExecuteReader
                While sRd.Read
                    If CShort(sRd("anio_lectivo")) > SJ_ANIO_LECTIVO(REGISTRO_CUIT) Then
                        lhijosIN = lhijosIN + 1
                    Else
                        If CShort(sRd("anio_lectivo")) = SJ_ANIO_LECTIVO(REGISTRO_CUIT) AndAlso SJ_CONSTANCIA_FINALIZACION(REGISTRO_CUIT) = False Then
                            lhijosIN = lhijosIN + 1
                        Else
                            If CShort(sRd("anio_lectivo")) = SJ_ANIO_LECTIVO(REGISTRO_CUIT) AndAlso CByte(sRd("tipo_constancia_escolar")) = SJ_TiposConstanciaEscolar.Finalizacion Then
                                lhijosIN = lhijosIN + 1
                            End If
                        End If
                    End If
                End While
                sRd.Close()
            End Using
        End Using
        Return lhijosIN
    End Function
    ''' <summary>
    ''' Non-disabled university members only, despite the IN suffix. The rules are those of
    ''' HIJOSTERN, with the upper schooling age limit.
    ''' </summary>
    Public Function HIJOSUNIN(Optional grupo_familiar As Integer = Int32.MinValue) As Short
        Dim lhijosN As Short = 0
        Dim ledad_hijo_ie_sup As Short
        ledad_hijo_ie_sup = SJ_EDAD_ESCOLARIDAD_SUPERIOR(REGISTRO_CUIT)
        Using sConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sConn.Open()
            ' The WHERE clause requires SALUD = 'NORMAL' and a birth date, so disabled university
            ' students are left entirely to HIJOSUNIIN.
            Using sCmd As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO & " AND ACTIVO = 1 AND (GRUPO_FAMILIAR = " & grupo_familiar & " OR " & IIf(grupo_familiar = Int32.MinValue, "1 = 1", "1 = 0").ToString & ") AND NOT FECHA_NACIMIENTO IS NULL AND (PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND SALUD = 'NORMAL' AND ESTUDIO = 'UNIVERSIDAD' AND TIPO_CONSTANCIA_ESCOLAR <>0 AND ALTA <= '" & Format(DateSerial(M_PERIODO.ANIO, M_PERIODO.MES + 1, 0), "yyyyMMdd") & "'", sConn)
                Dim sRd As SqlDataReader
                sRd = sCmd.ExecuteReader
                While sRd.Read
                    If CalculaEdad(CDate(sRd("FECHA_NACIMIENTO")), M_PERIODO.LIQD) <= ledad_hijo_ie_sup Then
                        If CShort(sRd("anio_lectivo")) > SJ_ANIO_LECTIVO(REGISTRO_CUIT) Then
                            lhijosN = lhijosN + 1
                        Else
                            If CShort(sRd("anio_lectivo")) = SJ_ANIO_LECTIVO(REGISTRO_CUIT) AndAlso SJ_CONSTANCIA_FINALIZACION(REGISTRO_CUIT) = False Then
                                lhijosN = lhijosN + 1
                            Else
                                If CShort(sRd("anio_lectivo")) = SJ_ANIO_LECTIVO(REGISTRO_CUIT) AndAlso CByte(sRd("tipo_constancia_escolar")) = SJ_TiposConstanciaEscolar.Finalizacion Then
                                    lhijosN = lhijosN + 1
                                End If
                            End If
                        End If
                    End If
                End While
                sRd.Close()
            End Using
        End Using
        Return lhijosN
    End Function
    ''' <summary>
    ''' Disabled university members are counted on certificate and school year alone, with no age
    ''' limit.
    ''' </summary>
    Public Function HIJOSUNIIN(Optional grupo_familiar As Integer = Int32.MinValue) As Short
        Dim lhijosIN As Short = 0
        Using sConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sConn.Open()
            ' Mirror of HIJOSTERIN for ESTUDIO = 'UNIVERSIDAD'.
            Using sCmd As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO & " AND ACTIVO = 1 AND (GRUPO_FAMILIAR = " & grupo_familiar & " OR " & IIf(grupo_familiar = Int32.MinValue, "1 = 1", "1 = 0").ToString & ") AND (PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND SALUD = 'INCAPACITADO' AND ESTUDIO = 'UNIVERSIDAD' AND TIPO_CONSTANCIA_ESCOLAR <> 0 AND ALTA <= '" & Format(DateSerial(M_PERIODO.ANIO, M_PERIODO.MES + 1, 0), "yyyyMMdd") & "'", sConn)
                Dim sRd As SqlDataReader
                sRd = sCmd.ExecuteReader
                While sRd.Read
                    If CShort(sRd("anio_lectivo")) > SJ_ANIO_LECTIVO(REGISTRO_CUIT) Then
                        lhijosIN = lhijosIN + 1
                    Else
                        If CShort(sRd("anio_lectivo")) = SJ_ANIO_LECTIVO(REGISTRO_CUIT) AndAlso SJ_CONSTANCIA_FINALIZACION(REGISTRO_CUIT) = False Then
                            lhijosIN = lhijosIN + 1
                        Else
                            If CShort(sRd("anio_lectivo")) = SJ_ANIO_LECTIVO(REGISTRO_CUIT) AndAlso CByte(sRd("tipo_constancia_escolar")) = SJ_TiposConstanciaEscolar.Finalizacion Then
                                lhijosIN = lhijosIN + 1
                            End If
                        End If
                    End If
                End While
                sRd.Close()
            End Using
        End Using
        Return lhijosIN
    End Function
    ''' <summary>
    ''' HIJOSUNIN gives the non-disabled part and HIJOSUNIIN the disabled part.
    ''' </summary>
    Public Function HIJOSUNI(Optional grupo_familiar As Integer = Int32.MinValue) As Short
        ' The two parts are disjoint by SALUD, so no university member is counted twice.
        Return HIJOSUNIN(grupo_familiar) + HIJOSUNIIN(grupo_familiar)
    End Function
#End Region
#Region "Datos licencias sin goce de sueldo"
    ''' <summary>
    ''' Returns the DIAS value recorded in SJ_TABLA_LEGAJOS_DESCUENTOS for the employee in the
    ''' period month.
    ''' </summary>
    Public Function DIDE() As Decimal
        Dim dias As Decimal
        Dim ldias_d As Decimal
        ldias_d = 0
        Using sConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sConn.Open()
            ' Filters by employee, year and month only, with no liquidation number, so every
            ' liquidation of the month reads the same days.
            Using sCmd As New SqlCommand("SELECT DIAS FROM SJ_TABLA_LEGAJOS_DESCUENTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES, sConn)
                Dim sRd As SqlDataReader
                sRd = sCmd.ExecuteReader
                ' Only the first DIAS row for the employee and month is read. With no row the
                ' result is 0.
                If sRd.Read Then
                    ' CDec throws if the first row's DIAS is DBNull.
                    ldias_d = CDec(sRd.Item(0))
                Else
                    ldias_d = 0
                End If
            End Using
            dias = ldias_d
        End Using
        Return dias
    End Function
#End Region
#Region "Controlas Presentismo"
    ''' <summary>
    ''' True means the employee keeps attendance eligibility: no blocking license and no blocking
    ''' absence was found for the period.
    ''' </summary>
    Public Function PRES() As Boolean
        ' Starts True, so with no license or absence rows at all the result is True.
        Dim lpresencia As Boolean = True
        Using sConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sConn.Open()
            ' A license blocks attendance when its range overlaps the liquidation dates (starts by
            ' LIQH and ends on or after LIQD) and its PRESENTISMO flag is 0.
            Using sCmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_LICENCIAS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO & " AND VIGENCIA_DESDE <= '" & Format(M_PERIODO.LIQH, "yyyyMMdd") & "' AND HASTA >= '" & Format(M_PERIODO.LIQD, "yyyyMMdd") & "' AND PRESENTISMO = 0", sConn)
                ' One matching license is enough; the count is only compared with zero.
                If CInt(sCmd.ExecuteScalar) > 0 Then lpresencia = False
            End Using
        End Using
        ' Once a license has removed eligibility, the absence query is skipped. Either source
        ' alone is enough to return False.
        If lpresencia Then
            ' The second connection is opened only when the license check left the employee
            ' eligible.
            Using sConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                sConn.Open()
                ' Absences are matched by period year and month, not by the liquidation dates used
                ' for licenses.
                Using sCmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_FALTAS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND PRESENTISMO = 0", sConn)
                    If CInt(sCmd.ExecuteScalar) > 0 Then lpresencia = False
                End Using
            End Using
        End If
        Return lpresencia
    End Function
#End Region
#Region "Cálculos de SAC"
    ''' <summary>
    ''' Picks the semester from M_PERIODO.MES and passes the flag on positionally to the
    ''' three-argument overload.
    ''' </summary>
    Public Function SAC(Optional solo_tipo_remunerativos As Boolean = False) As Decimal
        ' Months 1–6 belong to semester 1 and months 7–12 to semester 2, always within
        ' M_PERIODO.ANIO.
        If M_PERIODO.MES < 7 Then
            Return SAC(M_PERIODO.ANIO, 1, solo_tipo_remunerativos)
        Else
            Return SAC(M_PERIODO.ANIO, 2, solo_tipo_remunerativos)
        End If
    End Function
    ''' <summary>
    ''' Returns the proportional bonus for one semester: the largest monthly net of SAC concepts,
    ''' scaled by the days worked in the semester over 360.
    ''' </summary>
    Public Function SAC(pAnio As Short, semestre As Byte, solo_tipo_remunerativo As Boolean) As Decimal
        Dim lsac As Decimal = 0
        Dim sConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
        sConn.Open()
        ' This query only checks that the employee exists for REGISTRO_CUIT; no column of the row
        ' is read afterwards.
        Dim sCmd As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO, sConn)
        ' Amounts are summed as Double and converted to Decimal only at the end, while SACRE,
        ' SACNR, RESAC and NRSAC work in Decimal throughout.
        Dim lmonto As Double, lmayor As Double
        ' ldias_total starts at 0 by default and grows by DIAST30 for each month with days; ldias
        ' is overwritten for every month.
        Dim ldias As Single, ldias_total As Single
        Dim oConcepto As ClassConceptoLiquidacion
        Dim i As Short
        Dim sRd As SqlDataReader = sCmd.ExecuteReader
        Dim lmes As Short
        Dim lsql As String
        Dim sRdConceptos As SqlDataReader
        ' If the employee has no row for the current REGISTRO_CUIT, the result is 0 before any
        ' month is read.
        If Not sRd.Read Then
            sRd.Close()
            sConn.Close()
            Return 0
        End If
        ' Only the highest net month of the semester counts, not the sum. The days from every
        ' month with work are added up for the proration below.
        lmayor = 0
        For i = 1 To 6
            ' Maps the position in the semester to a calendar month: semester 1 gives months 1–6
            ' and semester 2 gives 7–12, e.g. i = 1 in semester 2 is month 7.
            lmes = CShort(i + (semestre - 1) * 6)
            ' DIAST30 returns a Decimal, which is stored as Single here.
            ldias = CSng(DIAST30(pAnio, lmes))
            ' Months with no worked days are skipped entirely, so neither their amounts nor their
            ' days count.
            If ldias > 0 Then
                If Not solo_tipo_remunerativo Then
                    ' The two queries differ only in the final TIPO = 1 condition. Both join
                    ' SJ_TABLA_CONCEPTOS so that only concepts flagged SAC = 1 are taken from that
                    ' month's receipts.
                    lsql = "SELECT SJ_TABLA_CONCEPTOS.CODIGO, SJ_TABLA_CONCEPTOS.TIPO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & pAnio & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & lmes & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & LEGAJO & " AND SJ_TABLA_CONCEPTOS.SAC = 1"
                Else
                    lsql = "SELECT SJ_TABLA_CONCEPTOS.CODIGO, SJ_TABLA_CONCEPTOS.TIPO, MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & pAnio & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & lmes & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & LEGAJO & " AND SJ_TABLA_CONCEPTOS.SAC = 1 AND SJ_TABLA_CONCEPTOS.TIPO = 1"
                End If
                Dim sCmdConceptos As New SqlCommand(lsql, sConn)
                sRdConceptos = sCmdConceptos.ExecuteReader
                ' Reset for each month so every month's net is compared on its own against lmayor.
                lmonto = 0
                While sRdConceptos.Read
                    ' Type 2 rows subtract and every other type adds. In the full query that
                    ' includes type 4, while the remunerative-only query returns only type 1.
                    If CByte(sRdConceptos("tipo")) <> SJ_TiposConceptoENUM.Descuento Then
                        lmonto += CDbl(CDec(sRdConceptos("monto")))
                    Else
                        lmonto -= CDbl(CDec(sRdConceptos("monto")))
                    End If
                End While
                ' In the month being liquidated, the concepts computed in this run are added from
                ' memory, using the same sign rule as the stored rows.
                If pAnio = M_PERIODO.ANIO And M_PERIODO.MES = lmes Then
                    ' Only concepts with computa_SAC set contribute, and ValorMonto is called for
                    ' each of them.
                    For Each oConcepto In M_CONCEPTOS.ColeccionConceptosLiquidacion.Values
                        If oConcepto.computa_SAC Then
                            If oConcepto.tipo <> SJ_TiposConceptoENUM.Descuento Then
                                lmonto += CDbl(oConcepto.ValorMonto())
                            Else
                                lmonto -= CDbl(oConcepto.ValorMonto())
                            End If
                        End If
                    Next
                End If
                If lmayor < lmonto Then
                    lmayor = lmonto
                End If
                ' ldias_total includes only months that passed the ldias > 0 test, so for an
                ' employee who started in month 4 it sums the days of months 4 to 6 only.
                ldias_total += ldias
            End If
        Next
        ' Proration rule: highest monthly net × days / 360, with a floor of 30 days. Example:
        ' 120000 with 180 days gives 60000. With 20 days it still uses 30, giving 10000.
        If ldias_total >= 30 Then
            lsac = CDec(lmayor * ldias_total / 360)
        Else
            lsac = CDec(lmayor * 30 / 360)
        End If
        ' Six full months of 30 days give 180, half of 360, so the result is then half of the
        ' highest month.
        sConn.Close()
        Return lsac
    End Function
    ''' <summary>
    ''' Same semester choice as SAC, with no remunerative flag.
    ''' </summary>
    Public Function SACRE() As Decimal
        If M_PERIODO.MES < 7 Then
            Return SACRE(M_PERIODO.ANIO, 1)
        Else
            Return SACRE(M_PERIODO.ANIO, 2)
        End If
    End Function
    ''' <summary>
    ''' Returns the remunerative share of the bonus: the month is picked by its full total, then its
    ''' remunerative net is prorated by the semester's days.
    ''' </summary>
    Public Function SACRE(pAnio As Short, semestre As Byte) As Decimal
        Dim lsac As Decimal = 0
        Dim sConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
        sConn.Open()
        Dim sCmd As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO, sConn)
        Dim lmonto_total As Decimal, lmonto_rem As Decimal, lmayor_total As Decimal, lmayor_rem As Decimal
        Dim ldias As Single, ldias_total As Single
        Dim oConcepto As ClassConceptoLiquidacion
        Dim i As Short
        Dim sRd As SqlDataReader = sCmd.ExecuteReader
        Dim lmes As Short
        Dim lsql As String
        Dim sRdConceptos As SqlDataReader
        If Not sRd.Read Then
            sRd.Close()
            sConn.Close()
            Return 0
        End If
        ' Both maxima start at zero, so a month whose total is zero or negative is never chosen.
        ' If every month is like that, the result is 0.
        lmayor_total = 0
        lmayor_rem = 0
        For i = 1 To 6
            lmes = CShort(i + (semestre - 1) * 6)
            ldias = CSng(DIAST30(pAnio, lmes))
            If ldias > 0 Then
                ' Only TIPO 1, 2 and 4 are read from the receipts. A row matching none of the
                ' three enum members compared in the loop changes neither sum.
                lsql = "SELECT SJ_TABLA_CONCEPTOS.TIPO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & pAnio & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & lmes & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & LEGAJO & " AND SJ_TABLA_CONCEPTOS.SAC = 1 AND (SJ_TABLA_CONCEPTOS.TIPO = 1 OR SJ_TABLA_CONCEPTOS.TIPO = 2 OR SJ_TABLA_CONCEPTOS.TIPO = 4)"
                Dim sCmdConceptos As New SqlCommand(lsql, sConn)
                sRdConceptos = sCmdConceptos.ExecuteReader
                lmonto_total = 0
                lmonto_rem = 0
                While sRdConceptos.Read
                    ' Remunerative rows raise both the total and the remunerative part, discount
                    ' rows lower both, and non-remunerative rows raise only the total.
                    If CByte(sRdConceptos("tipo")) = SJ_TiposConceptoENUM.Remunerativo Then
                        lmonto_total += CDec(sRdConceptos("monto"))
                        lmonto_rem += CDec(sRdConceptos("monto"))
                    ElseIf CByte(sRdConceptos("tipo")) = SJ_TiposConceptoENUM.Descuento Then
                        lmonto_total -= CDec(sRdConceptos("monto"))
                        lmonto_rem -= CDec(sRdConceptos("monto"))
                    ElseIf CByte(sRdConceptos("tipo")) = SJ_TiposConceptoENUM.NoRemunerativo Then
                        lmonto_total += CDec(sRdConceptos("monto"))
                    End If
                End While
                ' The computa_SAC concepts of the current run are merged in with the same
                ' three-way split as the stored rows.
                If pAnio = M_PERIODO.ANIO And M_PERIODO.MES = lmes Then
                    For Each oConcepto In M_CONCEPTOS.ColeccionConceptosLiquidacion.Values
                        If oConcepto.computa_SAC Then
                            If oConcepto.tipo = SJ_TiposConceptoENUM.Remunerativo Then
                                lmonto_total += oConcepto.ValorMonto()
                                lmonto_rem += oConcepto.ValorMonto()
                            ElseIf oConcepto.tipo = SJ_TiposConceptoENUM.Descuento Then
                                lmonto_total -= oConcepto.ValorMonto()
                                lmonto_rem -= oConcepto.ValorMonto()
                            ElseIf oConcepto.tipo = SJ_TiposConceptoENUM.NoRemunerativo Then
                                lmonto_total += oConcepto.ValorMonto()
                            End If
                        End If
                    Next
                End If
                ' The best month is picked by its total (types 1 and 4 added, type 2 subtracted),
                ' but only that month's remunerative part (type 1 minus type 2) is kept. Example:
                ' month A total 100 with remunerative 80, month B total 90 with remunerative 90; A
                ' wins and 80 is used. The strict comparison keeps the earlier month on a tie.
                If lmayor_total < lmonto_total Then
                    lmayor_total = lmonto_total
                    lmayor_rem = lmonto_rem
                End If
                ' As in SAC, days are summed for every worked month, not only the chosen one, and
                ' the chosen month's amount is scaled by the whole semester's days.
                ldias_total += ldias
            End If
        Next
        ' This uses the same proration as SAC, applied to the remunerative part of the chosen
        ' month. Example: 90000 over 180 days gives 45000; fewer than 30 days counts as 30.
        If ldias_total >= 30 Then
            ' ldias_total is converted from Single to Decimal before the multiplication, so the
            ' division by 360 is done in Decimal.
            lsac = lmayor_rem * CDec(ldias_total) / 360
        Else
            lsac = lmayor_rem * 30 / 360
        End If
        sConn.Close()
        Return lsac
    End Function
    Public Function SACNR() As Decimal
        If M_PERIODO.MES < 7 Then
            Return SACNR(M_PERIODO.ANIO, 1)
        Else
            Return SACNR(M_PERIODO.ANIO, 2)
        End If
    End Function
    ''' <summary>
    ''' Mirror of SACRE for the non-remunerative share: the month is chosen by its full total, and
    ''' its non-remunerative part is prorated by the semester's days.
    ''' </summary>
    Public Function SACNR(pAnio As Short, semestre As Byte) As Decimal
        Dim lsac As Decimal = 0
        Dim sConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
        sConn.Open()
        Dim sCmd As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO, sConn)
        Dim lmonto_total As Decimal, lmonto_nr As Decimal, lmayor_total As Decimal, lmayor_nr As Decimal
        Dim ldias As Single, ldias_total As Single
        Dim oConcepto As ClassConceptoLiquidacion
        Dim i As Short
        Dim sRd As SqlDataReader = sCmd.ExecuteReader
        Dim lmes As Short
        Dim lsql As String
        Dim sRdConceptos As SqlDataReader
        If Not sRd.Read Then
            sRd.Close()
            sConn.Close()
            Return 0
        End If
        lmayor_total = 0
        lmayor_nr = 0
        For i = 1 To 6
            lmes = CShort(i + (semestre - 1) * 6)
            ldias = CSng(DIAST30(pAnio, lmes))
            If ldias > 0 Then
                lsql = "SELECT SJ_TABLA_CONCEPTOS.CODIGO, SJ_TABLA_CONCEPTOS.TIPO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & pAnio & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & lmes & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & LEGAJO & " AND SJ_TABLA_CONCEPTOS.SAC = 1 AND (SJ_TABLA_CONCEPTOS.TIPO = 1 OR SJ_TABLA_CONCEPTOS.TIPO = 2 OR SJ_TABLA_CONCEPTOS.TIPO = 4)"
                Dim sCmdConceptos As New SqlCommand(lsql, sConn)
                sRdConceptos = sCmdConceptos.ExecuteReader
                lmonto_total = 0
                lmonto_nr = 0
                While sRdConceptos.Read
                    ' Here remunerative rows raise only the total, while the non-remunerative
                    ' branch below raises both the total and lmonto_nr.
                    If CByte(sRdConceptos("tipo")) = SJ_TiposConceptoENUM.Remunerativo Then
                        lmonto_total += CDec(sRdConceptos("monto"))
                    ElseIf CByte(sRdConceptos("tipo")) = SJ_TiposConceptoENUM.Descuento Then
                        lmonto_total -= CDec(sRdConceptos("monto"))
                    ElseIf CByte(sRdConceptos("tipo")) = SJ_TiposConceptoENUM.NoRemunerativo Then
                        lmonto_total += CDec(sRdConceptos("monto"))
                        lmonto_nr += CDec(sRdConceptos("monto"))
                    End If
                End While
                If pAnio = M_PERIODO.ANIO And M_PERIODO.MES = lmes Then
                    For Each oConcepto In M_CONCEPTOS.ColeccionConceptosLiquidacion.Values
                        If oConcepto.computa_SAC Then
                            If oConcepto.tipo = SJ_TiposConceptoENUM.Remunerativo Then
                                lmonto_total += oConcepto.ValorMonto()
                            ElseIf oConcepto.tipo = SJ_TiposConceptoENUM.Descuento Then
                                lmonto_total -= oConcepto.ValorMonto()
                            ElseIf oConcepto.tipo = SJ_TiposConceptoENUM.NoRemunerativo Then
                                lmonto_total += oConcepto.ValorMonto()
                                lmonto_nr += oConcepto.ValorMonto()
                            End If
                        End If
                    Next
                End If
                ' The month is chosen by its total, as in SACRE, and only its type 4 part is kept.
                ' Example: month A total 100 with type 4 part 20, month B total 90 with type 4
                ' part 40; A wins and 20 is used.
                If lmayor_total < lmonto_total Then
                    lmayor_total = lmonto_total
                    lmayor_nr = lmonto_nr
                End If
                ldias_total += ldias
            End If
        Next
        ' Example: a chosen month whose non-remunerative part is 20000, over 90 days, gives 20000
        ' × 90 / 360 = 5000.
        If ldias_total >= 30 Then
            lsac = lmayor_nr * CDec(ldias_total) / 360
        Else
            lsac = lmayor_nr * 30 / 360
        End If
        sConn.Close()
        Return lsac
    End Function
    Public Function RESAC() As Decimal
        If M_PERIODO.MES < 7 Then
            Return RESAC(M_PERIODO.ANIO, 1)
        Else
            Return RESAC(M_PERIODO.ANIO, 2)
        End If
    End Function
    ''' <summary>
    ''' Returns, without proration, the remunerative net of the semester month with the highest
    ''' total.
    ''' </summary>
    Public Function RESAC(pAnio As Short, semestre As Byte) As Decimal
        Dim sConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
        sConn.Open()
        Dim sCmd As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO, sConn)
        Dim lmonto_total As Decimal, lmonto_rem As Decimal, lmayor_total As Decimal, lmayor_rem As Decimal
        Dim ldias As Single, ldias_total As Single
        Dim oConcepto As ClassConceptoLiquidacion
        Dim i As Short
        Dim sRd As SqlDataReader = sCmd.ExecuteReader
        Dim lmes As Short
        Dim lsql As String
        Dim sRdConceptos As SqlDataReader
        ' With no employee row the method returns 0 before reading any month, as the SAC functions
        ' do.
        If Not sRd.Read Then
            sRd.Close()
            sConn.Close()
            Return 0
        End If
        lmayor_total = 0
        lmayor_rem = 0
        For i = 1 To 6
            lmes = CShort(i + (semestre - 1) * 6)
            ldias = CSng(DIAST30(pAnio, lmes))
            If ldias > 0 Then
                lsql = "SELECT SJ_TABLA_CONCEPTOS.TIPO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & pAnio & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & lmes & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & LEGAJO & " AND SJ_TABLA_CONCEPTOS.SAC = 1 AND (SJ_TABLA_CONCEPTOS.TIPO = 1 OR SJ_TABLA_CONCEPTOS.TIPO = 2 OR SJ_TABLA_CONCEPTOS.TIPO = 4)"
                Dim sCmdConceptos As New SqlCommand(lsql, sConn)
                sRdConceptos = sCmdConceptos.ExecuteReader
                lmonto_total = 0
                lmonto_rem = 0
                While sRdConceptos.Read
                    If CByte(sRdConceptos("tipo")) = SJ_TiposConceptoENUM.Remunerativo Then
                        lmonto_total += CDec(sRdConceptos("monto"))
                        lmonto_rem += CDec(sRdConceptos("monto"))
                    ElseIf CByte(sRdConceptos("tipo")) = SJ_TiposConceptoENUM.Descuento Then
                        lmonto_total -= CDec(sRdConceptos("monto"))
                        lmonto_rem -= CDec(sRdConceptos("monto"))
                    ElseIf CByte(sRdConceptos("tipo")) = SJ_TiposConceptoENUM.NoRemunerativo Then
                        lmonto_total += CDec(sRdConceptos("monto"))
                    End If
                End While
                If pAnio = M_PERIODO.ANIO And M_PERIODO.MES = lmes Then
                    For Each oConcepto In M_CONCEPTOS.ColeccionConceptosLiquidacion.Values
                        If oConcepto.computa_SAC Then
                            If oConcepto.tipo = SJ_TiposConceptoENUM.Remunerativo Then
                                lmonto_total += oConcepto.ValorMonto()
                                lmonto_rem += oConcepto.ValorMonto()
                            ElseIf oConcepto.tipo = SJ_TiposConceptoENUM.Descuento Then
                                lmonto_total -= oConcepto.ValorMonto()
                                lmonto_rem -= oConcepto.ValorMonto()
                            ElseIf oConcepto.tipo = SJ_TiposConceptoENUM.NoRemunerativo Then
                                lmonto_total += oConcepto.ValorMonto()
                            End If
                        End If
                    Next
                End If
                ' The month is selected exactly as in SACRE, but the result is that month's
                ' remunerative part with no day proration. The day total is accumulated but does
                ' not affect the returned value.
                If lmayor_total < lmonto_total Then
                    lmayor_total = lmonto_total
                    lmayor_rem = lmonto_rem
                End If
                ldias_total += ldias
            End If
        Next
        sConn.Close()
        ' Example: months with totals 100, 120 and 110 and remunerative parts 90, 100 and 105
        ' return 100, the part of the month whose total is 120.
        Return lmayor_rem
    End Function
    Public Function NRSAC() As Decimal
        If M_PERIODO.MES < 7 Then
            Return NRSAC(M_PERIODO.ANIO, 1)
        Else
            Return NRSAC(M_PERIODO.ANIO, 2)
        End If
    End Function
    ''' <summary>
    ''' Returns, without proration, the non-remunerative part of the semester month with the highest
    ''' total.
    ''' </summary>
    Public Function NRSAC(pAnio As Short, semestre As Byte) As Decimal
        Dim sConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
        sConn.Open()
        Dim sCmd As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO, sConn)
        Dim lmonto_total As Decimal, lmonto_nr As Decimal, lmayor_total As Decimal, lmayor_nr As Decimal
        Dim ldias As Single, ldias_total As Single
        Dim oConcepto As ClassConceptoLiquidacion
        Dim i As Short
        Dim sRd As SqlDataReader = sCmd.ExecuteReader
        Dim lmes As Short
        Dim lsql As String
        Dim sRdConceptos As SqlDataReader
        If Not sRd.Read Then
            sRd.Close()
            sConn.Close()
            Return 0
        End If
        lmayor_total = 0
        lmayor_nr = 0
        For i = 1 To 6
            lmes = CShort(i + (semestre - 1) * 6)
            ldias = CSng(DIAST30(pAnio, lmes))
            If ldias > 0 Then
                lsql = "SELECT SJ_TABLA_CONCEPTOS.TIPO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & pAnio & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & lmes & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & LEGAJO & " AND SJ_TABLA_CONCEPTOS.SAC = 1 AND (SJ_TABLA_CONCEPTOS.TIPO = 1 OR SJ_TABLA_CONCEPTOS.TIPO = 2 OR SJ_TABLA_CONCEPTOS.TIPO = 4)"
                Dim sCmdConceptos As New SqlCommand(lsql, sConn)
                sRdConceptos = sCmdConceptos.ExecuteReader
                lmonto_total = 0
                lmonto_nr = 0
                While sRdConceptos.Read
                    If CByte(sRdConceptos("tipo")) = SJ_TiposConceptoENUM.Remunerativo Then
                        lmonto_total += CDec(sRdConceptos("monto"))
                    ElseIf CByte(sRdConceptos("tipo")) = SJ_TiposConceptoENUM.Descuento Then
                        lmonto_total -= CDec(sRdConceptos("monto"))
                    ElseIf CByte(sRdConceptos("tipo")) = SJ_TiposConceptoENUM.NoRemunerativo Then
                        lmonto_total += CDec(sRdConceptos("monto"))
                        lmonto_nr += CDec(sRdConceptos("monto"))
                    End If
                End While
                If pAnio = M_PERIODO.ANIO And M_PERIODO.MES = lmes Then
                    For Each oConcepto In M_CONCEPTOS.ColeccionConceptosLiquidacion.Values
                        If oConcepto.computa_SAC Then
                            If oConcepto.tipo = SJ_TiposConceptoENUM.Remunerativo Then
                                lmonto_total += oConcepto.ValorMonto()
                            ElseIf oConcepto.tipo = SJ_TiposConceptoENUM.Descuento Then
                                lmonto_total -= oConcepto.ValorMonto()
                            ElseIf oConcepto.tipo = SJ_TiposConceptoENUM.NoRemunerativo Then
                                lmonto_total += oConcepto.ValorMonto()
                                lmonto_nr += oConcepto.ValorMonto()
                            End If
                        End If
                    Next
                End If
                ' The month is selected exactly as in SACNR, and the result is that month's type 4
                ' part with no day proration.
                If lmayor_total < lmonto_total Then
                    lmayor_total = lmonto_total
                    lmayor_nr = lmonto_nr
                End If
                ldias_total += ldias
            End If
        Next
        sConn.Close()
        ' If no month has a positive total, lmayor_nr stays at 0 and 0 is returned.
        Return lmayor_nr
    End Function
#End Region
#Region "prestamos macro"
    ''' <summary>
    ''' Suma de los importes a descontar de las planillas de préstamos en las que el Legajo es el pagador
    ''' </summary>
    Public Function PRMACRO() As Decimal
        Using sConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sConn.Open()
            ' Only rows for the period year and month with this employee as LEGAJO_PAGADOR and
            ' DESCONTAR = 1 are summed.
            Using sCmd As New SqlCommand("SELECT SUM(IMPORTE) FROM PLANILLAS_PRESTAMOS_MACRO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & M_PERIODO.ANIO & " AND MES = " & M_PERIODO.MES & " AND LEGAJO_PAGADOR = " & LEGAJO & " AND DESCONTAR = 1", sConn)
                Dim sdr As SqlDataReader
                sdr = sCmd.ExecuteReader
                ' SUM returns NULL when no loan row matches, which is returned as 0.
                If sdr.Read Then
                    If Not IsDBNull(sdr(0)) Then Return CDec(sdr(0)) Else Return 0
                Else
                    Return 0
                End If
            End Using
        End Using
    End Function
#End Region
#Region "Calculos de antigüedad"
    ''' <summary>
    ''' Tiered amount by years of service. Each year adds 3% of base. The constant part adds 0.0112
    ''' per year for the first 10 years, 0.0093 per year for years 11–20 and 0.0074 per year after
    ''' 20. Example: 15 years, base 1000, constante 500 gives 450 + 56 + 23.25 = 529.25.
    ''' </summary>
    Public Function MONTOANTIMUNI(base As Decimal, constante As Decimal) As Decimal
        MONTOANTIMUNI = 0
        Dim antiguedad As Integer
        ' ANTI reads seniority for M_PERIODO, so the result depends on the loaded period as well
        ' as on the two arguments.
        antiguedad = ANTI()
        ' Example in this tier: 8 years, base 1000 and constante 500 give 240 + 44.8 = 284.8. At
        ' exactly 10 years the constant part is 56, and at 11 the next branch gives 56 + 4.65, so
        ' the tiers join without a jump.
        If antiguedad <= 10 Then
            ' The / operator yields a Double, so the whole expression is computed as Double and
            ' converted to Decimal when assigned to the function result.
            MONTOANTIMUNI = antiguedad * 3 / 100 * base + antiguedad * 0.0112 * constante
        Else
            ' Example beyond 20 years: 25 years, base 1000 and constante 500 give 750 + 56 + 46.5
            ' + 18.5 = 871.
            If antiguedad <= 20 Then
                ' 0.112 is the full first tier (10 × 0.0112), so only the years past 10 use the
                ' second rate.
                MONTOANTIMUNI = antiguedad * 3 / 100 * base + 0.112 * constante + (antiguedad - 10) * 0.0093 * constante
            Else
                ' 0.093 is the full second tier (10 × 0.0093), so only the years past 20 use the
                ' third rate.
                MONTOANTIMUNI = antiguedad * 3 / 100 * base + 0.112 * constante + 0.093 * constante + (antiguedad - 20) * 0.0074 * constante
            End If
        End If
    End Function
    ''' <summary>
    ''' Uses the first-tier rates for every year with no step down. ANTI is evaluated twice.
    ''' Example: 25 years, Remun 1000, C 500 gives 750 + 140 = 890.
    ''' </summary>
    Public Function ANTIGUAZU(Remun As Decimal, C As Decimal) As Decimal
        ' Computed in Double like MONTOANTIMUNI and converted to Decimal on return.
        Return ANTI() * 3 / 100 * Remun + ANTI() * 0.0112 * C
    End Function
#End Region
#Region "Función de Días"
    ''' <summary>
    ''' Worked days in the period month. SAC and related functions use the same count to skip months
    ''' with none.
    ''' </summary>
    Public Function DIAST30() As Decimal
        Return DIAST30(M_PERIODO.ANIO, M_PERIODO.MES)
    End Function
    Public Function DIAST30(anio As Short, mes As Short) As Decimal
        ' Delegates to DiasTrabajadosMes30 with the loaded LEGAJO. SAC, SACRE, SACNR, RESAC and
        ' NRSAC call this overload for each month to decide which months enter their sums.
        Return DiasTrabajadosMes30(LEGAJO, anio, mes)
    End Function
    Public Function DIAST180() As Integer
        Dim lresupuesto As Integer
        ' Months 1–6 use semester 1 and the rest semester 2 of the period year.
        If M_PERIODO.MES >= 1 And M_PERIODO.MES <= 6 Then
            lresupuesto = DIAST180(M_PERIODO.ANIO, 1)
        Else
            lresupuesto = DIAST180(M_PERIODO.ANIO, 2)
        End If
        DIAST180 = lresupuesto
    End Function
    Public Function DIAST180(anio As Short, semestre As Byte) As Integer
        ' Delegates to DiasTrabajadosSemestreCargo30 for the loaded LEGAJO.
        Return DiasTrabajadosSemestreCargo30(LEGAJO, anio, semestre)
    End Function
    Public Function DIAST360() As Integer
        ' Uses the period year only; the month in M_PERIODO plays no part.
        Return DIAST360(M_PERIODO.ANIO)
    End Function
    Public Function DIAST360(anio As Short) As Integer
        ' The yearly count is the sum of both semesters, each measured on its own.
        Return DIAST180(anio, 1) + DIAST180(anio, 2)
    End Function
    Public Function DIASLM() As Integer
        Return DIASLM(M_PERIODO.ANIO, M_PERIODO.MES)
    End Function
    Public Function DIASLM(anio As Integer, mes As Integer) As Integer
        ' The window is the whole month, from day 1 to the last day via day 0 of the next month.
        ' The hire and exit dates are passed so the limits can be computed against them.
        Dim ldesde As Date = CalculaFechaDesdeComputable(INGRE(), DateSerial(anio, mes, 1), DateSerial(anio, mes + 1, 0))
        ' EGRE gives Date.MaxValue when there is no exit date, so an employee still in service
        ' never has an earlier end passed in.
        Dim lhasta As Date = CalculaFechaHastaComputable(EGRE(), DateSerial(anio, mes, 1), DateSerial(anio, mes + 1, 0))
        ' The day count comes from DiasLicenciaSinGoce over the window computed above for the
        ' loaded LEGAJO.
        Return DiasLicenciaSinGoce(LEGAJO, ldesde, lhasta)
    End Function
    Public Function DIAST() As Integer
        Return DIAST(M_PERIODO.ANIO, M_PERIODO.MES)
    End Function
    Public Function DIAST(anio As Short, mes As Short) As Integer
        ' Delegates to SELECT_DIAS_TRABAJADOS_CANTIDAD for the loaded LEGAJO.
        Return SELECT_DIAS_TRABAJADOS_CANTIDAD(LEGAJO, anio, mes)
    End Function
    Public Function DIASF() As Integer
        Return DIASF(M_PERIODO.ANIO, M_PERIODO.MES)
    End Function
    Public Function DIASF(anio As Short, mes As Short) As Integer
        ' Delegates to SELECT_DIAS_FERIADOS_CANTIDAD for the loaded LEGAJO.
        Return SELECT_DIAS_FERIADOS_CANTIDAD(LEGAJO, anio, mes)
    End Function
#End Region
#Region "Ganancias"
    Public Function Tipo_tabla_deducciones_ganancias(ejercicio As String) As Short
        ' Passes the loaded LEGAJO and the ejercicio text to SELECT_TIPO_TABLA.
        Return SELECT_TIPO_TABLA(LEGAJO, ejercicio)
    End Function
#End Region
    Public Function CODOS() As String
        ' Looks up the code for the loaded LEGAJO through SELECT_SICOSS_CODIGO_OS on each call.
        Return SELECT_SICOSS_CODIGO_OS(LEGAJO)
    End Function
End Module
