' Stores one SJ_F1357 row of monetary figures per REGISTRO_CUIT, ANIO, MES and LEGAJO, and offers
' static helpers to create the table, insert a row, delete a row and test whether rows exist.
' CREATE, INSERT and DELETE run on the caller's SqlTransaction and its connection, so the caller
' owns commit and rollback. EXISTE_MENSUAL and EXISTE_ANUAL instead open their own connection from
' CADENA_CONEXION_SQLSERVER. No method takes the registry value as an argument; each one reads
' REGISTRO_CUIT when it runs. There is no update, so changing a stored row means DELETE followed
' by INSERT for the same key.
Imports System.Data.SqlClient

''' <summary>
''' The class holds no instance state and every member is Shared, so it is used only through its
''' type name. Every call depends on the current REGISTRO_CUIT and on either the caller's
''' transaction or the connection string.
''' </summary>
Public Class oSJ_F1357

    ''' <summary>
    ''' Issues CREATE TABLE on trs.Connection inside trs, so the table only persists once the caller
    ''' commits. If SJ_F1357 already exists, SQL Server raises an error that surfaces as a
    ''' SqlException from ExecuteNonQuery, and nothing here checks for the table first.
    ''' </summary>
    Shared Sub CREATE(ByVal trs As SqlTransaction)
        Dim sSQL As String
        ' Only the four key columns and TIPO are NOT NULL; every other column accepts NULL. The
        ' clustered primary key is REGISTRO_CUIT, ANIO, MES, LEGAJO, and TIPO is outside it, so a
        ' month holds a single row per LEGAJO whatever its TIPO. For example, inserting an Anual
        ' row and a monthly row for the same ANIO, MES and LEGAJO makes the second insert fail.
        ' The column order here does not matter to INSERT, which names its columns explicitly.
        sSQL = "CREATE TABLE SJ_F1357 (" + _
          "REGISTRO_CUIT INT NOT NULL, " + _
          "ANIO SMALLINT NOT NULL, " + _
          "MES SMALLINT NOT NULL, " + _
          "TIPO TINYINT NOT NULL, " + _
          "LEGAJO BIGINT NOT NULL, " + _
          "NOMBRE NVARCHAR(40), " + _
          "FECHA_DESDE DATETIME, " + _
          "FECHA_HASTA DATETIME, " + _
          "MESES INT, " + _
          "BENEFICIO TINYINT," + _
          "TRANSPORTE_LARGA_DISTANCIA TINYINT," + _
          "REMUNERACION_BRUTA MONEY," + _
          "REMUNERACION_BRUTA_EVENTUAL MONEY," + _
          "REMUNERACION_SAC_1RACUOTA MONEY," + _
          "REMUNERACION_SAC_2DACUOTA MONEY," + _
          "REMUNERACION_HORAS_EXTRAS MONEY," + _
          "REMUNERACION_MOVILIDAD_VIATICOS MONEY," + _
          "REMUNERACION_MATERIAL_DIDACTICO MONEY," + _
          "REMUNERACION_EXENTO MONEY," + _
          "REMUNERACION_HORAS_EXTRAS_EXENTO MONEY," + _
          "REMUNERACION_MOVILIDAD_VIATICOS_EXENTO MONEY," + _
          "REMUNERACION_MATERIAL_DIDACTICO_EXENTO MONEY," + _
          "REMUNERACION_EMPLEADORES_BRUTA MONEY," + _
          "REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL MONEY," + _
          "REMUNERACION_EMPLEADORES_SAC_1RACUOTA MONEY," + _
          "REMUNERACION_EMPLEADORES_SAC_2RACUOTA MONEY," + _
          "REMUNERACION_EMPLEADORES_HORAS_EXTRAS MONEY," + _
          "REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS MONEY," + _
          "REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO MONEY," + _
          "REMUNERACION_EMPLEADORES_EXENTO MONEY," + _
          "REMUNERACION_EMPLEADORES_HORAS_EXTRAS_EXENTO MONEY," + _
          "REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_EXENTO MONEY," + _
          "REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO_EXENTO MONEY," + _
          "TOTAL_REMUNERACIONES_GRAVADO MONEY," + _
          "TOTAL_REMUNERACIONES_EXENTO MONEY," + _
          "TOTAL_REMUNERACIONES MONEY," + _
          "DEDUCCION_JUBILACION MONEY," + _
          "DEDUCCION_OBRA_SOCIAL MONEY," + _
          "DEDUCCION_CUOTA_SINDICAL MONEY," + _
          "DEDUCCION_OTROS_DESCUENTOS MONEY," + _
    "DEDUCCION_EMPLEADORES_JUBILACION MONEY," + _
          "DEDUCCION_EMPLEADORES_OBRA_SOCIAL MONEY," + _
          "DEDUCCION_EMPLEADORES_CUOTA_SINDICAL MONEY," + _
          "DEDUCCION_EMPLEADORES_OTROS_DESCUENTOS MONEY," + _
          "DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES MONEY, " + _
    "DEDUCCION_SEGURO_VIDA MONEY," + _
    "DEDUCCION_PLAN_RETIRO_PRIVADO MONEY," + _
          "DEDUCCION_CUOTAPARTES_FONDOS_INVERSION MONEY," + _
          "DEDUCCION_GASTOS_SEPELIO MONEY," + _
          "DEDUCCION_GASTOS_AMORTIZACION_RODADOS MONEY," + _
          "DEDUCCION_DONACIONES_FISCO MONEY," + _
          "DEDUCCION_HONORARIOS_MEDICOS MONEY," + _
          "DEDUCCION_INTERESES_HIPOTECARIOS MONEY," + _
          "DEDUCCION_APORTES_CAPITAL_SOCIAL MONEY," + _
          "DEDUCCION_APORTES_CAJA_PREVISION MONEY," + _
          "DEDUCCION_ALQUILER_VIVIENDA MONEY," + _
          "DEDUCCION_PERSONAL_DOMESTICO MONEY," + _
          "DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR MONEY," + _
          "DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO MONEY," + _
          "TOTAL_DEDUCCIONES MONEY," + _
          "DEDUCCION_GNI MONEY, " + _
          "DEDUCCION_ESPECIAL MONEY, " + _
          "DEDUCCION_ESPECIFICA MONEY, " + _
          "DEDUCCION_FAMILIARES MONEY, " + _
          "DEDUCCION_CONYUGE MONEY, " + _
          "CANTIDAD_HIJOS MONEY, " + _
    "DEDUCCION_HIJOS MONEY, " + _
    "TOTAL_DEDUCCIONES_PERSONALES MONEY," + _
    "IMPUESTO_REMUNERACION_NETA MONEY, " + _
          "IMPUESTO_ALICUOTA_90 MONEY, " + _
          "IMPUESTO_ALICUOTA_SIN_HORAS MONEY, " + _
          "IMPUESTO_DETERMINADO MONEY, " + _
          "IMPUESTO_RETENIDO MONEY, " + _
          "IMPUESTO_PAGOS_CUENTA MONEY, " + _
          "IMPUESTO_SALDO MONEY, " + _
          "REMUNERACION_SAC_1RACUOTA_EXENTO MONEY, REMUNERACION_SAC_2DACUOTA_EXENTO MONEY, REMUNERACION_BONOS_PRODUCTIVIDAD MONEY, REMUNERACION_FALLO_CAJA MONEY, REMUNERACION_EXENTO_L27549 MONEY, " + _
          "REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO MONEY, REMUNERACION_FALLO_CAJA_EXENTO MONEY, DEDUCCION_ESPECIAL_UNO_LEY20628 MONEY, DEDUCCION_ESPECIAL_DOS_LEY20628 MONEY, " + _
          "CONSTRAINT PK_SJ_F1357 PRIMARY KEY CLUSTERED (REGISTRO_CUIT, ANIO, MES, LEGAJO))"
        ' Passing trs as the third argument enlists the command in the transaction. SqlClient
        ' rejects a command run on a connection with a pending local transaction unless the
        ' command is given that transaction.
        Using oCommand As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
            ' The value returned by ExecuteNonQuery is ignored; success is signalled only by the
            ' absence of an exception.
            oCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Writes one row from the given values inside trs. REGISTRO_CUIT is read rather than passed,
    ''' and together with anio, mes and legajo it forms the primary key. A second call with the same
    ''' anio, mes and legajo under the same REGISTRO_CUIT therefore throws a SqlException for the
    ''' key violation; run DELETE with that key first when replacing a row. Totals such as
    ''' total_remuneraciones or impuesto_saldo are stored exactly as given and are never recomputed
    ''' here, so the caller keeps them consistent with the detail amounts.
    ''' </summary>
    Shared Sub INSERT(ByVal trs As SqlTransaction, _
            ByVal anio As Short, ByVal mes As Short, ByVal tipo As mSJ_TIPOS.TiposLiquidacionGananciasENUM, ByVal legajo As Long, ByVal nombre As String, _
            ByVal fecha_desde As Date, ByVal fecha_hasta As Date, ByVal meses As Byte, ByVal beneficio As Byte, ByVal transpoerte_larga_distancia As Byte, _
            ByVal remuneracion_bruta As Decimal, _
            ByVal remuneracion_bruta_eventual As Decimal, _
            ByVal remuneracion_sac_1racuota As Decimal, _
            ByVal remuneracion_sac_2dacuota As Decimal, _
            ByVal remuneracion_horas_extras As Decimal, _
            ByVal remuneracion_movilidad_viaticos As Decimal, _
            ByVal remuneracion_material_didactico As Decimal, _
            ByVal remuneracion_exento As Decimal, _
            ByVal remuneracion_horas_extras_exento As Decimal, _
            ByVal remuneracion_movilidad_viaticos_exento As Decimal, _
            ByVal remuneracion_material_didactico_exento As Decimal, _
            ByVal remuneracion_empleadores_bruta As Decimal, _
            ByVal remuneracion_empleadores_bruta_eventual As Decimal, _
            ByVal remuneracion_empleadores_sac_1racuota As Decimal, _
            ByVal remuneracion_empleadores_sac_2dacuota As Decimal, _
            ByVal remuneracion_empleadores_horas_extras As Decimal, _
            ByVal remuneracion_empleadores_movilidad_viaticos As Decimal, _
            ByVal remuneracion_empleadores_material_didactico As Decimal, _
            ByVal remuneracion_empleadores_exento As Decimal, _
            ByVal remuneracion_empleadores_horas_extras_exento As Decimal, _
            ByVal remuneracion_empleadores_movilidad_viaticos_exento As Decimal, _
            ByVal remuneracion_empleadores_material_didactico_exento As Decimal, _
            ByVal total_remuneraciones_gravado As Decimal, _
            ByVal total_remuneraciones_exento As Decimal, _
            ByVal total_remuneraciones As Decimal, _
            ByVal deduccion_jubilacion As Decimal, _
            ByVal deduccion_obra_social As Decimal, _
            ByVal deduccion_cuota_sindical As Decimal, _
            ByVal deduccion_otros_descuentos As Decimal, _
            ByVal deduccion_empleadores_jubilacion As Decimal, _
            ByVal deduccion_empleadores_obra_social As Decimal, _
            ByVal deduccion_empleadores_cuota_sindical As Decimal, _
            ByVal deduccion_empleadores_otros_descuentos As Decimal, _
          ByVal deduccion_cuotas_medico_asistenciales As Decimal, _
        ByVal deduccion_seguro_vida As Decimal, _
        ByVal deduccion_plan_retiro_privado As Decimal, _
            ByVal deduccion_cuotapartes_fondos_inversion As Decimal, _
            ByVal deduccion_gastos_sepelio As Decimal, _
            ByVal deduccion_gastos_amortizacion_rodados As Decimal, _
            ByVal deduccion_donaciones_fisco As Decimal, _
            ByVal deduccion_honorarios_medicos As Decimal, _
            ByVal deduccion_intereses_hipotecarios As Decimal, _
                ByVal deduccion_aportes_capital_social As Decimal, _
                ByVal deduccion_aportes_caja_prevision As Decimal, _
                ByVal deduccion_alquiler_vivienda As Decimal, _
                ByVal deduccion_personal_domestico As Decimal, _
                ByVal deducion_gastos_viaticos_pagados_por_empleador As Decimal, _
            ByVal deduccion_gastos_indumentaria_trabajo As Decimal, _
            ByVal total_deducciones As Decimal, _
            ByVal deduccion_gni As Decimal, _
            ByVal deduccion_especial As Decimal, _
            ByVal deduccion_especifica As Decimal, _
            ByVal deduccion_familiares As Decimal, _
            ByVal deduccion_conyuge As Decimal, _
            ByVal cantidad_hijos As Decimal, _
            ByVal deduccion_hijos As Decimal, _
            ByVal total_deducciones_personales As Decimal, _
            ByVal impuesto_remuneracion_neta As Decimal, _
            ByVal impuesto_alicuota_90 As Decimal, _
            ByVal impuesto_alicuota_sin_horas As Decimal, _
            ByVal impuesto_determinado As Decimal, _
            ByVal impuesto_retenido As Decimal, _
            ByVal impuesto_pagos_cuenta As Decimal, _
            ByVal impuesto_saldo As Decimal, _
            ByVal remuneracion_sac_1racuota_exento As Decimal, ByVal remuneracion_sac_2dacuota_exento As Decimal, ByVal remuneracion_bonos_productividad As Decimal, ByVal remuneracion_fallo_caja As Decimal, ByVal remuneracion_exento_l27549 As Decimal, _
            ByVal remuneracion_bonos_productividad_exento As Decimal, ByVal remuneracion_fallo_caja_exento As Decimal, ByVal deduccion_especial_uno_ley20628 As Decimal, ByVal deduccion_especial_dos_ley20628 As Decimal)


        Dim sSQL As String
        ' The column list and the VALUES list are matched by position, and each placeholder is
        ' matched by name to a parameter added below. Adding a column therefore means three edits:
        ' the column list, the same position in VALUES, and an AddWithValue call with the
        ' identical placeholder name. A placeholder left without a parameter makes SQL Server
        ' reject the statement.
        sSQL = "INSERT INTO SJ_F1357 (" + _
            "REGISTRO_CUIT, " + _
            "ANIO, " + _
            "MES, " + _
            "TIPO, " + _
            "LEGAJO, " + _
            "NOMBRE, " + _
            "FECHA_DESDE, " + _
            "FECHA_HASTA, " + _
            "MESES, " + _
            "BENEFICIO, " + _
            "TRANSPORTE_LARGA_DISTANCIA, " + _
            "REMUNERACION_BRUTA, " + _
            "REMUNERACION_BRUTA_EVENTUAL, " + _
            "REMUNERACION_SAC_1RACUOTA, " + _
            "REMUNERACION_SAC_2DACUOTA, " + _
            "REMUNERACION_HORAS_EXTRAS, " + _
            "REMUNERACION_MOVILIDAD_VIATICOS, " + _
            "REMUNERACION_MATERIAL_DIDACTICO, " + _
            "REMUNERACION_EXENTO, " + _
            "REMUNERACION_HORAS_EXTRAS_EXENTO, " + _
            "REMUNERACION_MOVILIDAD_VIATICOS_EXENTO, " + _
            "REMUNERACION_MATERIAL_DIDACTICO_EXENTO, " + _
            "REMUNERACION_EMPLEADORES_BRUTA, " + _
            "REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL, " + _
            "REMUNERACION_EMPLEADORES_SAC_1RACUOTA, " + _
            "REMUNERACION_EMPLEADORES_SAC_2RACUOTA, " + _
            "REMUNERACION_EMPLEADORES_HORAS_EXTRAS, " + _
            "REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS," + _
            "REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO," + _
            "REMUNERACION_EMPLEADORES_EXENTO," + _
            "REMUNERACION_EMPLEADORES_HORAS_EXTRAS_EXENTO," + _
            "REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_EXENTO," + _
            "REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO_EXENTO," + _
            "TOTAL_REMUNERACIONES_GRAVADO," + _
            "TOTAL_REMUNERACIONES_EXENTO," + _
            "TOTAL_REMUNERACIONES," + _
            "DEDUCCION_JUBILACION," + _
            "DEDUCCION_OBRA_SOCIAL," + _
            "DEDUCCION_CUOTA_SINDICAL," + _
            "DEDUCCION_OTROS_DESCUENTOS," + _
            "DEDUCCION_EMPLEADORES_JUBILACION," + _
            "DEDUCCION_EMPLEADORES_OBRA_SOCIAL," + _
            "DEDUCCION_EMPLEADORES_CUOTA_SINDICAL," + _
            "DEDUCCION_EMPLEADORES_OTROS_DESCUENTOS," + _
            "DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES, " + _
            "DEDUCCION_SEGURO_VIDA," + _
            "DEDUCCION_PLAN_RETIRO_PRIVADO, " + _
            "DEDUCCION_CUOTAPARTES_FONDOS_INVERSION," + _
            "DEDUCCION_GASTOS_SEPELIO," + _
            "DEDUCCION_GASTOS_AMORTIZACION_RODADOS," + _
            "DEDUCCION_DONACIONES_FISCO," + _
            "DEDUCCION_HONORARIOS_MEDICOS," + _
            "DEDUCCION_INTERESES_HIPOTECARIOS," + _
            "DEDUCCION_APORTES_CAPITAL_SOCIAL," + _
            "DEDUCCION_APORTES_CAJA_PREVISION," + _
            "DEDUCCION_ALQUILER_VIVIENDA," + _
            "DEDUCCION_PERSONAL_DOMESTICO," + _
            "DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR," + _
            "DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO," + _
            "TOTAL_DEDUCCIONES," + _
            "DEDUCCION_GNI, " + _
            "DEDUCCION_ESPECIAL, " + _
            "DEDUCCION_ESPECIFICA, " + _
            "DEDUCCION_FAMILIARES, " + _
            "DEDUCCION_CONYUGE, " + _
            "CANTIDAD_HIJOS, " + _
            "DEDUCCION_HIJOS, " + _
            "TOTAL_DEDUCCIONES_PERSONALES," + _
            "IMPUESTO_REMUNERACION_NETA, " + _
            "IMPUESTO_ALICUOTA_90, " + _
            "IMPUESTO_ALICUOTA_SIN_HORAS, " + _
            "IMPUESTO_DETERMINADO, " + _
            "IMPUESTO_RETENIDO, " + _
            "IMPUESTO_PAGOS_CUENTA, " + _
            "IMPUESTO_SALDO, " + _
            "REMUNERACION_SAC_1RACUOTA_EXENTO, REMUNERACION_SAC_2DACUOTA_EXENTO, REMUNERACION_BONOS_PRODUCTIVIDAD, REMUNERACION_FALLO_CAJA, REMUNERACION_EXENTO_L27549, REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO, REMUNERACION_FALLO_CAJA_EXENTO, DEDUCCION_ESPECIAL_UNO_LEY20628, DEDUCCION_ESPECIAL_DOS_LEY20628) VALUES (" + _
            "@REGISTRO_CUIT, " + _
            "@ANIO, " + _
            "@MES, " + _
            "@TIPO, " + _
            "@LEGAJO, " + _
            "@NOMBRE, " + _
            "@FECHA_DESDE, " + _
            "@FECHA_HASTA, " + _
            "@MESES, " + _
            "@BENEFICIO, " + _
            "@TRANSPORTE_LARGA_DISTANCIA, " + _
            "@REMUNERACION_BRUTA," + _
            "@REMUNERACION_BRUTA_EVENTUAL," + _
            "@REMUNERACION_SAC_1RACUOTA," + _
            "@REMUNERACION_SAC_2RACUOTA," + _
            "@REMUNERACION_HORAS_EXTRAS," + _
            "@REMUNERACION_MOVILIDAD_VIATICOS," + _
            "@REMUNERACION_MATERIAL_DIDACTICO," + _
            "@REMUNERACION_EXENTO," + _
            "@REMUNERACION_HORAS_EXTRAS_EXENTO," + _
            "@REMUNERACION_MOVILIDAD_VIATICOS_EXENTO," + _
            "@REMUNERACION_MATERIAL_DIDACTICO_EXENTO," + _
            "@REMUNERACION_EMPLEADORES_BRUTA," + _
            "@REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL," + _
            "@REMUNERACION_EMPLEADORES_SAC_1RACUOTA," + _
            "@REMUNERACION_EMPLEADORES_SAC_2RACUOTA," + _
            "@REMUNERACION_EMPLEADORES_HORAS_EXTRAS," + _
            "@REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS," + _
            "@REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO," + _
            "@REMUNERACION_EMPLEADORES_EXENTO," + _
            "@REMUNERACION_EMPLEADORES_HORAS_EXTRAS_EXENTO," + _
            "@REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_EXENTO," + _
            "@REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO_EXENTO," + _
            "@TOTAL_REMUNERACIONES_GRAVADO," + _
            "@TOTAL_REMUNERACIONES_EXENTO," + _
            "@TOTAL_REMUNERACIONES," + _
            "@DEDUCCION_JUBILACION," + _
            "@DEDUCCION_OBRA_SOCIAL," + _
            "@DEDUCCION_CUOTA_SINDICAL," + _
            "@DEDUCCION_OTROS_DESCUENTOS," + _
            "@DEDUCCION_EMPLEADORES_JUBILACION," + _
            "@DEDUCCION_EMPLEADORES_OBRA_SOCIAL," + _
            "@DEDUCCION_EMPLEADORES_CUOTA_SINDICAL," + _
            "@DEDUCCION_EMPLEADORES_OTROS_DESCUENTOS," + _
            "@DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES, " + _
            "@DEDUCCION_SEGURO_VIDA," + _
            "@DEDUCCION_PLAN_RETIRO_PRIVADO, " + _
            "@DEDUCCION_CUOTAPARTES_FONDOS_INVERSION," + _
            "@DEDUCCION_GASTOS_SEPELIO," + _
            "@DEDUCCION_GASTOS_AMORTIZACION_RODADOS," + _
            "@DEDUCCION_DONACIONES_FISCO," + _
            "@DEDUCCION_HONORARIOS_MEDICOS," + _
            "@DEDUCCION_INTERESES_HIPOTECARIOS," + _
            "@DEDUCCION_APORTES_CAPITAL_SOCIAL," + _
            "@DEDUCCION_APORTES_CAJA_PREVISION," + _
            "@DEDUCCION_ALQUILER_VIVIENDA," + _
            "@DEDUCCION_PERSONAL_DOMESTICO," + _
            "@DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR," + _
            "@DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO," + _
            "@TOTAL_DEDUCCIONES," + _
            "@DEDUCCION_GNI, " + _
            "@DEDUCCION_ESPECIAL, " + _
            "@DEDUCCION_ESPECIFICA, " + _
            "@DEDUCCION_FAMILIARES, " + _
            "@DEDUCCION_CONYUGE, " + _
            "@CANTIDAD_HIJOS, " + _
            "@DEDUCCION_HIJOS, " + _
            "@TOTAL_DEDUCCIONES_PERSONALES," + _
            "@IMPUESTO_REMUNERACION_NETA, " + _
            "@IMPUESTO_ALICUOTA_90, " + _
            "@IMPUESTO_ALICUOTA_SIN_HORAS, " + _
            "@IMPUESTO_DETERMINADO, " + _
            "@IMPUESTO_RETENIDO, " + _
            "@IMPUESTO_PAGOS_CUENTA, " + _
            "@IMPUESTO_SALDO, " + _
            "@REMUNERACION_SAC_1RACUOTA_EXENTO, @REMUNERACION_SAC_2DACUOTA_EXENTO, @REMUNERACION_BONOS_PRODUCTIVIDAD, @REMUNERACION_FALLO_CAJA, @REMUNERACION_EXENTO_L27549, @REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO, @REMUNERACION_FALLO_CAJA_EXENTO, @DEDUCCION_ESPECIAL_UNO_LEY20628, @DEDUCCION_ESPECIAL_DOS_LEY20628)"
        ' Every value is sent as a parameter, so names, dates and amounts are never spliced into
        ' the SQL text. AddWithValue infers each SQL type from the .NET type of the argument:
        ' Short becomes smallint, Long bigint, Byte tinyint, Date datetime, Decimal decimal and
        ' String nvarchar. SQL Server then converts each value to the column type on insert.
        Using oCommand As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
            ' REGISTRO_CUIT is not an argument of INSERT, so the value current at the moment of
            ' the call becomes part of the key. If it changes between this INSERT and a later
            ' DELETE or existence check, those calls address different rows.
            oCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            oCommand.Parameters.AddWithValue("@ANIO", anio)
            oCommand.Parameters.AddWithValue("@MES", mes)
            ' tipo is a mSJ_TIPOS.TiposLiquidacionGananciasENUM value stored in a TINYINT column.
            ' EXISTE_ANUAL later compares this column with the Anual member, so an annual row is
            ' only found if it was stored with that member's value.
            oCommand.Parameters.AddWithValue("@TIPO", tipo)
            oCommand.Parameters.AddWithValue("@LEGAJO", legajo)
            ' NOMBRE is NVARCHAR(40), so under default connection settings a longer nombre makes
            ' the insert fail with a truncation error rather than being cut. A nombre of Nothing
            ' leaves the parameter without a value, which SQL Server reports as a parameter that
            ' was not supplied, so callers pass a string, possibly empty.
            oCommand.Parameters.AddWithValue("@NOMBRE", nombre)
            oCommand.Parameters.AddWithValue("@FECHA_DESDE", fecha_desde)
            oCommand.Parameters.AddWithValue("@FECHA_HASTA", fecha_hasta)
            ' meses, beneficio and transpoerte_larga_distancia are Byte, so only values 0 to 255
            ' can be passed. These values reach the INT and TINYINT columns unchanged.
            oCommand.Parameters.AddWithValue("@MESES", meses)
            oCommand.Parameters.AddWithValue("@BENEFICIO", beneficio)
            oCommand.Parameters.AddWithValue("@TRANSPORTE_LARGA_DISTANCIA", transpoerte_larga_distancia)
            oCommand.Parameters.AddWithValue("@REMUNERACION_BRUTA", remuneracion_bruta)
            oCommand.Parameters.AddWithValue("@REMUNERACION_BRUTA_EVENTUAL", remuneracion_bruta_eventual)
            oCommand.Parameters.AddWithValue("@REMUNERACION_SAC_1RACUOTA", remuneracion_sac_1racuota)
            ' The placeholder here is @REMUNERACION_SAC_2RACUOTA while the column is
            ' REMUNERACION_SAC_2DACUOTA. The statement text uses the same placeholder spelling, so
            ' the value still lands in that column. The name added here must keep matching the
            ' placeholder, not the column.
            oCommand.Parameters.AddWithValue("@REMUNERACION_SAC_2RACUOTA", remuneracion_sac_2dacuota)
            oCommand.Parameters.AddWithValue("@REMUNERACION_HORAS_EXTRAS", remuneracion_horas_extras)
            oCommand.Parameters.AddWithValue("@REMUNERACION_MOVILIDAD_VIATICOS", remuneracion_movilidad_viaticos)
            oCommand.Parameters.AddWithValue("@REMUNERACION_MATERIAL_DIDACTICO", remuneracion_material_didactico)
            oCommand.Parameters.AddWithValue("@REMUNERACION_EXENTO", remuneracion_exento)
            oCommand.Parameters.AddWithValue("@REMUNERACION_HORAS_EXTRAS_EXENTO", remuneracion_horas_extras_exento)
            oCommand.Parameters.AddWithValue("@REMUNERACION_MOVILIDAD_VIATICOS_EXENTO", remuneracion_movilidad_viaticos_exento)
            oCommand.Parameters.AddWithValue("@REMUNERACION_MATERIAL_DIDACTICO_EXENTO", remuneracion_material_didactico_exento)
            oCommand.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_BRUTA", remuneracion_empleadores_bruta)
            oCommand.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL", remuneracion_empleadores_bruta_eventual)
            oCommand.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_SAC_1RACUOTA", remuneracion_empleadores_sac_1racuota)
            ' The employer second-installment column is spelled
            ' REMUNERACION_EMPLEADORES_SAC_2RACUOTA in the table, the column list and the
            ' placeholder. Its argument, however, is named remuneracion_empleadores_sac_2dacuota.
            oCommand.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_SAC_2RACUOTA", remuneracion_empleadores_sac_2dacuota)
            oCommand.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_HORAS_EXTRAS", remuneracion_empleadores_horas_extras)
            oCommand.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS", remuneracion_empleadores_movilidad_viaticos)
            oCommand.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO", remuneracion_empleadores_material_didactico)
            oCommand.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_EXENTO", remuneracion_empleadores_exento)
            oCommand.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_HORAS_EXTRAS_EXENTO", remuneracion_empleadores_horas_extras_exento)
            oCommand.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_EXENTO", remuneracion_empleadores_movilidad_viaticos_exento)
            oCommand.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO_EXENTO", remuneracion_empleadores_material_didactico_exento)
            oCommand.Parameters.AddWithValue("@TOTAL_REMUNERACIONES_GRAVADO", total_remuneraciones_gravado)
            oCommand.Parameters.AddWithValue("@TOTAL_REMUNERACIONES_EXENTO", total_remuneraciones_exento)
            oCommand.Parameters.AddWithValue("@TOTAL_REMUNERACIONES", total_remuneraciones)
            oCommand.Parameters.AddWithValue("@DEDUCCION_JUBILACION", deduccion_jubilacion)
            oCommand.Parameters.AddWithValue("@DEDUCCION_OBRA_SOCIAL", deduccion_obra_social)
            oCommand.Parameters.AddWithValue("@DEDUCCION_CUOTA_SINDICAL", deduccion_cuota_sindical)
            oCommand.Parameters.AddWithValue("@DEDUCCION_OTROS_DESCUENTOS", deduccion_otros_descuentos)
            oCommand.Parameters.AddWithValue("@DEDUCCION_EMPLEADORES_JUBILACION", deduccion_empleadores_jubilacion)
            oCommand.Parameters.AddWithValue("@DEDUCCION_EMPLEADORES_OBRA_SOCIAL", deduccion_empleadores_obra_social)
            oCommand.Parameters.AddWithValue("@DEDUCCION_EMPLEADORES_CUOTA_SINDICAL", deduccion_empleadores_cuota_sindical)
            oCommand.Parameters.AddWithValue("@DEDUCCION_EMPLEADORES_OTROS_DESCUENTOS", deduccion_empleadores_otros_descuentos)
            oCommand.Parameters.AddWithValue("@DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES", deduccion_cuotas_medico_asistenciales)
            oCommand.Parameters.AddWithValue("@DEDUCCION_SEGURO_VIDA", deduccion_seguro_vida)
            oCommand.Parameters.AddWithValue("@DEDUCCION_PLAN_RETIRO_PRIVADO", deduccion_plan_retiro_privado)
            oCommand.Parameters.AddWithValue("@DEDUCCION_CUOTAPARTES_FONDOS_INVERSION", deduccion_cuotapartes_fondos_inversion)
            oCommand.Parameters.AddWithValue("@DEDUCCION_GASTOS_SEPELIO", deduccion_gastos_sepelio)
            oCommand.Parameters.AddWithValue("@DEDUCCION_GASTOS_AMORTIZACION_RODADOS", deduccion_gastos_amortizacion_rodados)
            oCommand.Parameters.AddWithValue("@DEDUCCION_DONACIONES_FISCO", deduccion_donaciones_fisco)
            oCommand.Parameters.AddWithValue("@DEDUCCION_HONORARIOS_MEDICOS", deduccion_honorarios_medicos)
            oCommand.Parameters.AddWithValue("@DEDUCCION_INTERESES_HIPOTECARIOS", deduccion_intereses_hipotecarios)
            oCommand.Parameters.AddWithValue("@DEDUCCION_APORTES_CAPITAL_SOCIAL", deduccion_aportes_capital_social)
            oCommand.Parameters.AddWithValue("@DEDUCCION_APORTES_CAJA_PREVISION", deduccion_aportes_caja_prevision)
            oCommand.Parameters.AddWithValue("@DEDUCCION_ALQUILER_VIVIENDA", deduccion_alquiler_vivienda)
            oCommand.Parameters.AddWithValue("@DEDUCCION_PERSONAL_DOMESTICO", deduccion_personal_domestico)
            ' The argument deducion_gastos_viaticos_pagados_por_empleador fills
            ' DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR. A search by the column's spelling
            ' will not find this argument.
            oCommand.Parameters.AddWithValue("@DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR", deducion_gastos_viaticos_pagados_por_empleador)
            oCommand.Parameters.AddWithValue("@DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO", deduccion_gastos_indumentaria_trabajo)
            oCommand.Parameters.AddWithValue("@TOTAL_DEDUCCIONES", total_deducciones)
            oCommand.Parameters.AddWithValue("@DEDUCCION_GNI", deduccion_gni)
            oCommand.Parameters.AddWithValue("@DEDUCCION_ESPECIAL", deduccion_especial)
            oCommand.Parameters.AddWithValue("@DEDUCCION_ESPECIFICA", deduccion_especifica)
            oCommand.Parameters.AddWithValue("@DEDUCCION_FAMILIARES", deduccion_familiares)
            oCommand.Parameters.AddWithValue("@DEDUCCION_CONYUGE", deduccion_conyuge)
            ' cantidad_hijos is a Decimal stored in a MONEY column like the amounts, not in an
            ' integer column.
            oCommand.Parameters.AddWithValue("@CANTIDAD_HIJOS", cantidad_hijos)
            oCommand.Parameters.AddWithValue("@DEDUCCION_HIJOS", deduccion_hijos)
            oCommand.Parameters.AddWithValue("@TOTAL_DEDUCCIONES_PERSONALES", total_deducciones_personales)
            oCommand.Parameters.AddWithValue("@IMPUESTO_REMUNERACION_NETA", impuesto_remuneracion_neta)
            oCommand.Parameters.AddWithValue("@IMPUESTO_ALICUOTA_90", impuesto_alicuota_90)
            oCommand.Parameters.AddWithValue("@IMPUESTO_ALICUOTA_SIN_HORAS", impuesto_alicuota_sin_horas)
            oCommand.Parameters.AddWithValue("@IMPUESTO_DETERMINADO", impuesto_determinado)
            oCommand.Parameters.AddWithValue("@IMPUESTO_RETENIDO", impuesto_retenido)
            oCommand.Parameters.AddWithValue("@IMPUESTO_PAGOS_CUENTA", impuesto_pagos_cuenta)
            oCommand.Parameters.AddWithValue("@IMPUESTO_SALDO", impuesto_saldo)
            ' These nine trailing values map to the columns on the last lines of the column list,
            ' in the same order. They also sit at the end of the argument list in that same order.
            oCommand.Parameters.AddWithValue("@REMUNERACION_SAC_1RACUOTA_EXENTO", remuneracion_sac_1racuota_exento)
            oCommand.Parameters.AddWithValue("@REMUNERACION_SAC_2DACUOTA_EXENTO", remuneracion_sac_2dacuota_exento)
            oCommand.Parameters.AddWithValue("@REMUNERACION_BONOS_PRODUCTIVIDAD", remuneracion_bonos_productividad)
            oCommand.Parameters.AddWithValue("@REMUNERACION_FALLO_CAJA", remuneracion_fallo_caja)
            oCommand.Parameters.AddWithValue("@REMUNERACION_EXENTO_L27549", remuneracion_exento_l27549)
            oCommand.Parameters.AddWithValue("@REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO", remuneracion_bonos_productividad_exento)
            oCommand.Parameters.AddWithValue("@REMUNERACION_FALLO_CAJA_EXENTO", remuneracion_fallo_caja_exento)
            oCommand.Parameters.AddWithValue("@DEDUCCION_ESPECIAL_UNO_LEY20628", deduccion_especial_uno_ley20628)
            oCommand.Parameters.AddWithValue("@DEDUCCION_ESPECIAL_DOS_LEY20628", deduccion_especial_dos_ley20628)
            ' This statement either inserts exactly one row or throws, and the affected-row count
            ' is discarded. On an exception this statement writes nothing, and the decision to
            ' roll back trs is left to the caller.
            oCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Removes the row for REGISTRO_CUIT, anio, mes and legajo inside trs. The WHERE clause covers
    ''' the whole primary key, so at most one row is deleted. When no row matches, the command
    ''' affects zero rows and raises no error. TIPO is not in the filter, so the row at that key is
    ''' removed whatever its TIPO.
    ''' </summary>
    Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal anio As Short, ByVal mes As Short, ByVal legajo As Long)
        ' anio and mes are Short and legajo is Long, the same .NET types INSERT uses. The key
        ' values are therefore sent as smallint and bigint, just as they were written.
        Using oCommand As New SqlClient.SqlCommand("DELETE FROM SJ_F1357 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LEGAJO = @LEGAJO", trs.Connection, trs)
            oCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            oCommand.Parameters.AddWithValue("@ANIO", anio)
            oCommand.Parameters.AddWithValue("@MES", mes)
            oCommand.Parameters.AddWithValue("@LEGAJO", legajo)
            ' The delete runs within trs, so it is undone if the caller rolls back. This lets a
            ' DELETE followed by an INSERT for the same key replace a row as one unit.
            oCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Reports whether a row exists for REGISTRO_CUIT, anio, mes and legajo. It opens and disposes
    ''' its own connection, so its query runs outside any transaction passed to INSERT or DELETE.
    ''' Because the filter is the full primary key, COUNT(*) can only be 0 or 1 here.
    ''' </summary>
    Shared Function EXISTE_MENSUAL(ByVal anio As Short, ByVal mes As Short, ByVal legajo As Long) As Boolean
        ' The Using blocks close and dispose the connection when the function leaves them,
        ' including on the Return statements and on exceptions.
        Using oConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConnection.Open()
            Using oCommand As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_F1357 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LEGAJO = @LEGAJO", oConnection)
                oCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                oCommand.Parameters.AddWithValue("@ANIO", anio)
                oCommand.Parameters.AddWithValue("@MES", mes)
                oCommand.Parameters.AddWithValue("@LEGAJO", legajo)
                ' COUNT(*) comes back as an Integer inside an Object, and CLng converts it for the
                ' comparison. For example, a count of 1 gives True and 0 gives False.
                If CLng(oCommand.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Reports whether REGISTRO_CUIT has an Anual-type row for legajo in anio, in any month, since
    ''' MES is not filtered. Several rows across months can match, and any count above zero counts
    ''' as present. Monthly-type rows alone give False. Like EXISTE_MENSUAL, it opens its own
    ''' connection from CADENA_CONEXION_SQLSERVER.
    ''' </summary>
    Shared Function EXISTE_ANUAL(ByVal anio As Short, ByVal legajo As Long) As Boolean
        Using oConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConnection.Open()
            ' This follows the same count pattern as EXISTE_MENSUAL, but TIPO replaces MES in the
            ' filter. The query is therefore not confined to a single primary-key value.
            Using oCommand As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_F1357 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND TIPO = @TIPO AND LEGAJO = @LEGAJO", oConnection)
                oCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                oCommand.Parameters.AddWithValue("@ANIO", anio)
                ' The TIPO value is fixed to the Anual member of
                ' mSJ_TIPOS.TiposLiquidacionGananciasENUM, matching what INSERT stored from its
                ' tipo argument. An annual row written under any other member is not found.
                oCommand.Parameters.AddWithValue("@TIPO", mSJ_TIPOS.TiposLiquidacionGananciasENUM.Anual)
                oCommand.Parameters.AddWithValue("@LEGAJO", legajo)
                ' For example, one Anual row stored in MES 12 gives a count of 1 and True. Rows of
                ' another TIPO in MES 1 to 11 are excluded, so without the Anual row the count is
                ' 0 and the result is False.
                If CLng(oCommand.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function



End Class
