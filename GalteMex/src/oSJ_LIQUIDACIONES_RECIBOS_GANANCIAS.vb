' Creates and fills the SQL Server table SJ_LIQUIDACIONES_RECIBOS_GANANCIAS, which holds one row
' of income-tax figures per registro, year, month, liquidacion and legajo. Both methods are shared
' and run on the connection of the SqlTransaction the caller passes in, so nothing here opens,
' commits or rolls back. CREATE builds the table with a five-column composite primary key and a
' long list of nullable MONEY columns. INSERT first works out the next ORDEN number for the year,
' month and legajo under an update lock, then writes the row. CREATE has to have run on the
' database before INSERT can succeed.
Imports System.Data.SqlClient

''' <summary>
''' Holds no instance state: both members are Shared and take the transaction as their first
''' argument, so callers use the class name directly and never construct it.
''' </summary>
Public Class oSJ_LIQUIDACIONES_RECIBOS_GANANCIAS
    ''' <summary>
    ''' Issues a plain CREATE TABLE with no existence check, so calling it when the table is already
    ''' there makes SQL Server raise an error and the SqlException reaches the caller. Because it
    ''' runs inside trs, a rollback of that transaction also undoes the table creation.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)

        ' Only the five key columns are NOT NULL; every amount column and ORDEN accept NULL, so a
        ' row can be stored with any subset of figures. The clustered primary key on
        ' REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO orders the table physically by those
        ' values and rejects a second row with the same five values. MONEY keeps four decimal
        ' places, so amounts with finer fractions are rounded on storage. CANTIDAD_HIJOS is also
        ' MONEY, so a count is stored as a money value, for example 2 becomes 2.0000.
        Dim sqlCMD As String = "CREATE TABLE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS " +
                             "(REGISTRO_CUIT INT NOT NULL," +
                             "ANIO SMALLINT NOT NULL, " +
                             "MES SMALLINT NOT NULL, " +
                             "LIQUIDACION SMALLINT NOT NULL, " +
                             "LEGAJO BIGINT NOT NULL, " +
                             "REMUNERACION_BRUTA MONEY," +
                             "REMUNERACION_BRUTA_EVENTUAL MONEY," +
                             "REMUNERACION_SAC_1RACUOTA MONEY," +
                             "REMUNERACION_SAC_2DACUOTA MONEY," +
                             "REMUNERACION_HORAS_EXTRAS MONEY," +
                             "REMUNERACION_MOVILIDAD_VIATICOS MONEY," +
                             "REMUNERACION_MATERIAL_DIDACTICO MONEY," +
                             "REMUNERACION_BONOS_PRODUCTIVIDAD MONEY," +
                             "REMUNERACION_FALLO_CAJA MONEY," +
                             "REMUNERACION_EXENTO MONEY," +
                             "REMUNERACION_HORAS_EXTRAS_EXENTO MONEY," +
                             "REMUNERACION_MOVILIDAD_VIATICOS_EXENTO MONEY," +
                             "REMUNERACION_MATERIAL_DIDACTICO_EXENTO MONEY," +
                             "REMUNERACION_EXENTO_L27549 MONEY," +
                             "REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO MONEY," +
                             "REMUNERACION_FALLO_CAJA_EXENTO MONEY," +
                             "REMUNERACION_SAC_1RACUOTA_EXENTO MONEY," +
                             "REMUNERACION_SAC_2DACUOTA_EXENTO MONEY," +
                             "REMUNERACION_EMPLEADORES_BRUTA MONEY," +
                             "REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL MONEY," +
                             "REMUNERACION_EMPLEADORES_SAC_1RACUOTA MONEY," +
                             "REMUNERACION_EMPLEADORES_SAC_2RACUOTA MONEY," +
                             "REMUNERACION_EMPLEADORES_HORAS_EXTRAS_GRAVADO MONEY," +
                             "REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_GRAVADO MONEY," +
                             "REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO MONEY," +
                             "REMUNERACION_EMPLEADORES_EXENTO MONEY," +
                             "REMUNERACION_EMPLEADORES_HORAS_EXTRAS_EXENTO MONEY," +
                             "REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_EXENTO MONEY," +
                             "REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO_EXENTO MONEY," +
                             "TOTAL_REMUNERACIONES_GRAVADO MONEY," +
                             "TOTAL_REMUNERACIONES_EXENTO MONEY," +
                             "TOTAL_REMUNERACIONES MONEY," +
                             "DEDUCCION_JUBILACION MONEY," +
                             "DEDUCCION_OBRA_SOCIAL MONEY," +
                             "DEDUCCION_CUOTA_SINDICAL MONEY," +
                             "DEDUCCION_OTROS_DESCUENTOS MONEY," +
                             "DEDUCCION_EMPLEADORES_JUBILACION MONEY," +
                             "DEDUCCION_EMPLEADORES_OBRA_SOCIAL MONEY," +
                             "DEDUCCION_EMPLEADORES_CUOTA_SINDICAL MONEY," +
                             "DEDUCCION_EMPLEADORES_OTROS MONEY," +
                             "DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES MONEY, " +
                             "DEDUCCION_SEGURO_VIDA MONEY," +
                             "DEDUCCION_PLAN_RETIRO_PRIVADO MONEY," +
                             "DEDUCCION_PLAN_RETIRO_PRIVADO_SSN MONEY," +
                             "DEDUCCION_CUOTAPARTES_FONDOS_INVERSION MONEY," +
                             "DEDUCCION_GASTOS_SEPELIO MONEY," +
                             "DEDUCCION_GASTOS_AMORTIZACION_RODADOS MONEY," +
                             "DEDUCCION_DONACIONES_FISCO MONEY," +
                             "DEDUCCION_HONORARIOS_MEDICOS MONEY," +
                             "DEDUCCION_INTERESES_HIPOTECARIOS MONEY," +
                             "DEDUCCION_APORTES_CAPITAL_SOCIAL MONEY," +
                             "DEDUCCION_APORTES_CAJA_PREVISION MONEY," +
                             "DEDUCCION_ALQUILER_VIVIENDA MONEY," +
                             "DEDUCCION_PERSONAL_DOMESTICO MONEY," +
                             "DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR MONEY," +
                             "DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO MONEY," +
                             "TOTAL_DEDUCCIONES MONEY," +
                             "DEDUCCION_GNI MONEY, " +
                             "DEDUCCION_ESPECIAL MONEY, " +
                             "DEDUCCION_ESPECIAL_UNO_LEY20628 MONEY, " +
                             "DEDUCCION_ESPECIAL_DOS_LEY20628 MONEY, " +
                             "DEDUCCION_ESPECIFICA MONEY, " +
                             "DEDUCCION_FAMILIARES MONEY, " +
                             "DEDUCCION_CONYUGE MONEY, " +
                             "CANTIDAD_HIJOS MONEY, " +
                             "DEDUCCION_HIJOS MONEY, " +
                             "TOTAL_DEDUCCIONES_PERSONALES MONEY," +
                             "IMPUESTO_REMUNERACION_NETA MONEY, " +
                             "IMPUESTO_ALICUOTA_90 MONEY, " +
                             "IMPUESTO_ALICUOTA_SIN_HORAS MONEY, " +
                             "IMPUESTO_DETERMINADO MONEY, " +
                             "IMPUESTO_RETENIDO MONEY, " +
                             "IMPUESTO_PAGOS_CUENTA MONEY, " +
                             "IMPUESTO_SALDO MONEY, " +
                             "INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628 MONEY, " +
                             "INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628 MONEY, " +
                             "ORDEN INT, " +
                             "CONSTRAINT PK_SJ_LIQUIDACIONES_RECIBOS_GANANCIAS PRIMARY KEY CLUSTERED (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO))"

        ' The command must be given both trs.Connection and trs: SqlClient refuses to execute a
        ' command on a connection that has an open transaction unless that transaction is attached
        ' to the command.
        Using cmd As New SqlCommand(sqlCMD, trs.Connection, trs)
            ' The Using block disposes only the SqlCommand; the connection and the transaction
            ' stay open and remain owned by the caller.
            cmd.ExecuteNonQuery()
        End Using

    End Sub


    ''' <summary>
    ''' Each argument maps one-to-one onto a table column, except REGISTRO_CUIT, which is not in the
    ''' parameter list, and ORDEN, which the method computes itself. The call runs two statements in
    ''' the same transaction: a locked MAX lookup, then the INSERT. If the INSERT fails, for example
    ''' on a duplicate primary key, the exception propagates, and the lock taken by the first
    ''' statement is held until the caller ends trs.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlTransaction,
                             ByVal anio As Int16,
                             ByVal mes As Int16,
                             ByVal liquidacion As Int16,
                             ByVal legajo As Int64,
                             ByVal remuneracion_bruta As Decimal,
                             ByVal remuneracion_bruta_eventual As Decimal,
                             ByVal remuneracion_sac_1racuota As Decimal,
                             ByVal remuneracion_sac_2dacuota As Decimal,
                             ByVal remuneracion_horas_extras As Decimal,
                             ByVal remuneracion_movilidad_viaticos As Decimal,
                             ByVal remuneracion_material_didactico As Decimal,
                             ByVal remuneracion_bonos_productividad As Decimal,
                             ByVal remuneracion_fallo_caja As Decimal,
                             ByVal remuneracion_exento As Decimal,
                             ByVal remuneracion_horas_extras_exento As Decimal,
                             ByVal remuneracion_movilidad_viaticos_exento As Decimal,
                             ByVal remuneracion_material_didactico_exento As Decimal,
                             ByVal remuneracion_exento_l27549 As Decimal,
                             ByVal remuneracion_bonos_productividad_exento As Decimal,
                             ByVal remuneracion_fallo_caja_exento As Decimal,
                             ByVal remuneracion_sac_1racuota_exento As Decimal,
                             ByVal remuneracion_sac_2dacuota_exento As Decimal,
                             ByVal remuneracion_empleadores_bruta As Decimal,
                             ByVal remuneracion_empleadores_bruta_eventual As Decimal,
                             ByVal remuneracion_empleadores_sac_1racuota As Decimal,
                             ByVal remuneracion_empleadores_sac_2dacuota As Decimal,
                             ByVal remuneracion_empleadores_horas_extras As Decimal,
                             ByVal remuneracion_empleadores_movilidad_viaticos As Decimal,
                             ByVal remuneracion_empleadores_material_didactico As Decimal,
                             ByVal remuneracion_empleadores_exento As Decimal,
                             ByVal remuneracion_empleadores_horas_extras_exento As Decimal,
                             ByVal remuneracion_empleadores_movilidad_viaticos_exento As Decimal,
                             ByVal remuneracion_empleadores_material_didactico_exento As Decimal,
                             ByVal total_remuneraciones_gravado As Decimal,
                             ByVal total_remuneraciones_exento As Decimal,
                             ByVal total_remuneraciones As Decimal,
                             ByVal deduccion_jubilacion As Decimal,
                             ByVal deduccion_obra_social As Decimal,
                             ByVal deduccion_cuota_sindical As Decimal,
                             ByVal deduccion_otros_descuentos As Decimal,
                             ByVal deduccion_empleadores_jubilacion As Decimal,
                             ByVal deduccion_empleadores_obra_social As Decimal,
                             ByVal deduccion_empleadores_cuota_sindical As Decimal,
                             ByVal deduccion_empleadores_otros As Decimal,
                             ByVal deduccion_cuotas_medico_asistenciales As Decimal,
                             ByVal deduccion_seguro_vida As Decimal,
                             ByVal deduccion_plan_retiro_privado As Decimal,
                             ByVal deduccion_cuotapartes_fondos_inversion As Decimal,
                             ByVal deduccion_gastos_sepelio As Decimal,
                             ByVal deduccion_gastos_amortizacion_rodados As Decimal,
                             ByVal deduccion_donaciones_fisco As Decimal,
                             ByVal deduccion_honorarios_medicos As Decimal,
                             ByVal deduccion_intereses_hipotecarios As Decimal,
                             ByVal deduccion_aportes_capital_social As Decimal,
                             ByVal deduccion_aportes_caja_prevision As Decimal,
                             ByVal deduccion_alquiler_vivienda As Decimal,
                             ByVal deduccion_personal_domestico As Decimal,
                             ByVal deducion_gastos_viaticos_pagados_por_empleador As Decimal,
                             ByVal deduccion_gastos_indumentaria_trabajo As Decimal,
                             ByVal total_deducciones As Decimal,
                             ByVal deduccion_gni As Decimal,
                             ByVal deduccion_especial As Decimal,
                             ByVal deduccion_especial_uno_ley20628 As Decimal,
                             ByVal deduccion_especial_dos_ley20628 As Decimal,
                             ByVal deduccion_especifica As Decimal,
                             ByVal deduccion_familiares As Decimal,
                             ByVal deduccion_conyuge As Decimal,
                             ByVal cantidad_hijos As Decimal,
                             ByVal deduccion_hijos As Decimal,
                             ByVal total_deducciones_personales As Decimal,
                             ByVal impuesto_remuneracion_neta As Decimal,
                             ByVal impuesto_alicuota_90 As Decimal,
                             ByVal impuesto_alicuota_sin_horas As Decimal,
                             ByVal impuesto_determinado As Decimal,
                             ByVal impuesto_retenido As Decimal,
                             ByVal impuesto_pagos_cuenta As Decimal,
                             ByVal impuesto_saldo As Decimal,
                             ByVal incremento_deduccion_especial_uno_l20628 As Decimal,
                             ByVal incremento_deduccion_especial_dos_l20628 As Decimal
                             )

        'OBTENER ORDEN
        Dim oRDEN As Integer

        ' Computes ORDEN as one more than the highest ORDEN already stored for the same ANIO, MES
        ' and LEGAJO. UPDLOCK with HOLDLOCK keeps an update range lock on the matching rows and
        ' key range until trs finishes. A second transaction running this same query for the same
        ' year, month and legajo therefore waits instead of reading the same maximum, so two
        ' concurrent calls cannot both compute the same ORDEN.
        Using cmd As New SqlCommand("SELECT ISNULL(MAX(ORDEN), 0) FROM SJ_LIQUIDACIONES_RECIBOS_GANANCIAS WITH (UPDLOCK, HOLDLOCK) WHERE ANIO = @ANIO AND MES = @MES AND LEGAJO = @LEGAJO", trs.Connection, trs)
            ' AddWithValue infers the SQL type from the .NET type: Int16 becomes smallint and
            ' Int64 becomes bigint, which match the SMALLINT and BIGINT key columns, so the
            ' comparison needs no conversion.
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            ' The filter leaves out REGISTRO_CUIT and LIQUIDACION. ORDEN therefore counts across
            ' every liquidacion, and every registro, stored for that legajo in that month. For
            ' example, with liquidacion 1 stored with ORDEN 1 and liquidacion 2 stored with ORDEN
            ' 2 for the same year, month and legajo, a new liquidacion 3 gets ORDEN 3.
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)

            ' MAX over no matching rows returns NULL, and ISNULL turns that into 0, so
            ' ExecuteScalar always returns a number and CInt never receives DBNull. The first row
            ' for a year, month and legajo gets 0 + 1 = 1, and if the highest stored value is 4
            ' the new row gets 5. A row whose stored ORDEN is NULL is ignored by MAX.
            oRDEN = CInt(cmd.ExecuteScalar()) + 1

        End Using

        ' Values are bound to columns by position, not by placeholder name. The n-th entry of the
        ' column list receives the n-th @ placeholder of VALUES, so a new column must be added at
        ' the same position in both lists and given a matching AddWithValue. For instance, the
        ' placeholder @REMUNERACION_SAC_2RACUOTA sits in the slot of column
        ' REMUNERACION_SAC_2DACUOTA and fills that column. Table columns absent from this list,
        ' such as DEDUCCION_PLAN_RETIRO_PRIVADO_SSN, are left NULL in every row this method
        ' writes.
        Dim sqlCMD As String =
        "INSERT INTO SJ_LIQUIDACIONES_RECIBOS_GANANCIAS " +
        "(REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, " +
        "REMUNERACION_BRUTA,REMUNERACION_BRUTA_EVENTUAL,REMUNERACION_SAC_1RACUOTA,REMUNERACION_SAC_2DACUOTA,REMUNERACION_HORAS_EXTRAS,REMUNERACION_MOVILIDAD_VIATICOS,REMUNERACION_MATERIAL_DIDACTICO,REMUNERACION_BONOS_PRODUCTIVIDAD,REMUNERACION_FALLO_CAJA,REMUNERACION_EXENTO,REMUNERACION_HORAS_EXTRAS_EXENTO,REMUNERACION_MOVILIDAD_VIATICOS_EXENTO,REMUNERACION_MATERIAL_DIDACTICO_EXENTO,REMUNERACION_EXENTO_L27549,REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO,REMUNERACION_FALLO_CAJA_EXENTO, " +
        "REMUNERACION_SAC_1RACUOTA_EXENTO,REMUNERACION_SAC_2DACUOTA_EXENTO,REMUNERACION_EMPLEADORES_BRUTA,REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL,REMUNERACION_EMPLEADORES_SAC_1RACUOTA,REMUNERACION_EMPLEADORES_SAC_2RACUOTA,REMUNERACION_EMPLEADORES_HORAS_EXTRAS_GRAVADO,REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_GRAVADO,REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO,REMUNERACION_EMPLEADORES_EXENTO,REMUNERACION_EMPLEADORES_HORAS_EXTRAS_EXENTO,REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_EXENTO,REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO_EXENTO," +
        "TOTAL_REMUNERACIONES_GRAVADO,TOTAL_REMUNERACIONES_EXENTO,TOTAL_REMUNERACIONES,DEDUCCION_JUBILACION,DEDUCCION_OBRA_SOCIAL,DEDUCCION_CUOTA_SINDICAL,DEDUCCION_OTROS_DESCUENTOS,DEDUCCION_EMPLEADORES_JUBILACION,DEDUCCION_EMPLEADORES_OBRA_SOCIAL,DEDUCCION_EMPLEADORES_CUOTA_SINDICAL,DEDUCCION_EMPLEADORES_OTROS,DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES, DEDUCCION_SEGURO_VIDA,DEDUCCION_PLAN_RETIRO_PRIVADO,DEDUCCION_CUOTAPARTES_FONDOS_INVERSION,DEDUCCION_GASTOS_SEPELIO,DEDUCCION_GASTOS_AMORTIZACION_RODADOS,DEDUCCION_DONACIONES_FISCO,DEDUCCION_HONORARIOS_MEDICOS,DEDUCCION_INTERESES_HIPOTECARIOS,DEDUCCION_APORTES_CAPITAL_SOCIAL,DEDUCCION_APORTES_CAJA_PREVISION,DEDUCCION_ALQUILER_VIVIENDA,DEDUCCION_PERSONAL_DOMESTICO,DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR,DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO,TOTAL_DEDUCCIONES," +
        "DEDUCCION_GNI, DEDUCCION_ESPECIAL, DEDUCCION_ESPECIAL_UNO_LEY20628, DEDUCCION_ESPECIAL_DOS_LEY20628, DEDUCCION_ESPECIFICA, DEDUCCION_FAMILIARES, DEDUCCION_CONYUGE, CANTIDAD_HIJOS, DEDUCCION_HIJOS, TOTAL_DEDUCCIONES_PERSONALES," +
        "IMPUESTO_REMUNERACION_NETA, IMPUESTO_ALICUOTA_90, IMPUESTO_ALICUOTA_SIN_HORAS, IMPUESTO_DETERMINADO, IMPUESTO_RETENIDO, IMPUESTO_PAGOS_CUENTA, IMPUESTO_SALDO," +
        "INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628, INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628, ORDEN) " +
        "VALUES (@REGISTRO_CUIT, @ANIO, @MES, @LIQUIDACION, @LEGAJO, " +
        "@REMUNERACION_BRUTA,@REMUNERACION_BRUTA_EVENTUAL,@REMUNERACION_SAC_1RACUOTA,@REMUNERACION_SAC_2RACUOTA,@REMUNERACION_HORAS_EXTRAS,@REMUNERACION_MOVILIDAD_VIATICOS,@REMUNERACION_MATERIAL_DIDACTICO,@REMUNERACION_BONOS_PRODUCTIVIDAD,@REMUNERACION_FALLO_CAJA,@REMUNERACION_EXENTO,@REMUNERACION_HORAS_EXTRAS_EXENTO,@REMUNERACION_MOVILIDAD_VIATICOS_EXENTO,@REMUNERACION_MATERIAL_DIDACTICO_EXENTO,@REMUNERACION_EXENTO_L27549,@REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO,@REMUNERACION_FALLO_CAJA_EXENTO," +
        "@REMUNERACION_SAC_1RACUOTA_EXENTO,@REMUNERACION_SAC_2DACUOTA_EXENTO,@REMUNERACION_EMPLEADORES_BRUTA,@REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL,@REMUNERACION_EMPLEADORES_SAC_1RACUOTA,@REMUNERACION_EMPLEADORES_SAC_2RACUOTA,@REMUNERACION_EMPLEADORES_HORAS_EXTRAS_GRAVADO,@REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_GRAVADO,@REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO,@REMUNERACION_EMPLEADORES_EXENTO,@REMUNERACION_EMPLEADORES_HORAS_EXTRAS_EXENTO,@REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_EXENTO,@REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO_EXENTO," +
        "@TOTAL_REMUNERACIONES_GRAVADO,@TOTAL_REMUNERACIONES_EXENTO,@TOTAL_REMUNERACIONES,@DEDUCCION_JUBILACION,@DEDUCCION_OBRA_SOCIAL,@DEDUCCION_CUOTA_SINDICAL,@DEDUCCION_OTROS_DESCUENTOS,@DEDUCCION_EMPLEADORES_JUBILACION,@DEDUCCION_EMPLEADORES_OBRA_SOCIAL,@DEDUCCION_EMPLEADORES_CUOTA_SINDICAL,@DEDUCCION_EMPLEADORES_OTROS,@DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES, @DEDUCCION_SEGURO_VIDA,@DEDUCCION_PLAN_RETIRO_PRIVADO,@DEDUCCION_CUOTAPARTES_FONDOS_INVERSION,@DEDUCCION_GASTOS_SEPELIO,@DEDUCCION_GASTOS_AMORTIZACION_RODADOS,@DEDUCCION_DONACIONES_FISCO,@DEDUCCION_HONORARIOS_MEDICOS,@DEDUCCION_INTERESES_HIPOTECARIOS,@DEDUCCION_APORTES_CAPITAL_SOCIAL,@DEDUCCION_APORTES_CAJA_PREVISION,@DEDUCCION_ALQUILER_VIVIENDA,@DEDUCCION_PERSONAL_DOMESTICO,@DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR,@DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO,@TOTAL_DEDUCCIONES," +
        "@DEDUCCION_GNI, @DEDUCCION_ESPECIAL, @DEDUCCION_ESPECIAL_UNO_LEY20628, @DEDUCCION_ESPECIAL_DOS_LEY20628, @DEDUCCION_ESPECIFICA, @DEDUCCION_FAMILIARES, @DEDUCCION_CONYUGE, @CANTIDAD_HIJOS, @DEDUCCION_HIJOS, @TOTAL_DEDUCCIONES_PERSONALES," +
        "@IMPUESTO_REMUNERACION_NETA, @IMPUESTO_ALICUOTA_90, @IMPUESTO_ALICUOTA_SIN_HORAS, @IMPUESTO_DETERMINADO, @IMPUESTO_RETENIDO,@IMPUESTO_PAGOS_CUENTA, @IMPUESTO_SALDO," +
        "@INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628, @INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628, @ORDEN)"
        ' This command is bound to the same connection and transaction as the ORDEN lookup, so the
        ' INSERT runs while the range lock from that query is still held.
        Using cmd As New SqlCommand(sqlCMD, trs.Connection, trs)

            ' REGISTRO_CUIT is not supplied by the caller: the value is whatever that name holds
            ' when INSERT runs. It is also the first primary-key column, so two calls with the
            ' same year, month, liquidacion and legajo under the same REGISTRO_CUIT value collide
            ' on the key.
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            ' The same anio, mes and legajo values used to compute ORDEN are written to the row. A
            ' later ORDEN lookup for that legajo and month therefore sees this row once trs
            ' commits, and within trs itself before that.
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            ' LIQUIDACION is part of the primary key but plays no part in computing ORDEN, so it
            ' is the caller's job to keep liquidacion values unique within a registro, year, month
            ' and legajo. A repeat raises a primary-key violation.
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)

            ' The Decimal arguments are sent as SQL decimal parameters and converted to MONEY on
            ' insert. A value outside the MONEY range makes the statement fail, and more than four
            ' decimal places are rounded. Because the arguments are non-nullable Decimal, none of
            ' these columns can be written as NULL through this method: an absent figure has to be
            ' passed as 0.
            cmd.Parameters.AddWithValue("@REMUNERACION_BRUTA", remuneracion_bruta)
            cmd.Parameters.AddWithValue("@REMUNERACION_BRUTA_EVENTUAL", remuneracion_bruta_eventual)
            cmd.Parameters.AddWithValue("@REMUNERACION_SAC_1RACUOTA", remuneracion_sac_1racuota)
            ' The placeholder name here ends in 2RACUOTA while the argument and column use
            ' 2DACUOTA; it still lands in REMUNERACION_SAC_2DACUOTA because the name matches the
            ' placeholder written at that position in the VALUES list.
            cmd.Parameters.AddWithValue("@REMUNERACION_SAC_2RACUOTA", remuneracion_sac_2dacuota)
            cmd.Parameters.AddWithValue("@REMUNERACION_HORAS_EXTRAS", remuneracion_horas_extras)
            cmd.Parameters.AddWithValue("@REMUNERACION_MOVILIDAD_VIATICOS", remuneracion_movilidad_viaticos)
            cmd.Parameters.AddWithValue("@REMUNERACION_MATERIAL_DIDACTICO", remuneracion_material_didactico)
            cmd.Parameters.AddWithValue("@REMUNERACION_BONOS_PRODUCTIVIDAD", remuneracion_bonos_productividad)
            cmd.Parameters.AddWithValue("@REMUNERACION_FALLO_CAJA", remuneracion_fallo_caja)
            cmd.Parameters.AddWithValue("@REMUNERACION_EXENTO", remuneracion_exento)
            cmd.Parameters.AddWithValue("@REMUNERACION_HORAS_EXTRAS_EXENTO", remuneracion_horas_extras_exento)
            cmd.Parameters.AddWithValue("@REMUNERACION_MOVILIDAD_VIATICOS_EXENTO", remuneracion_movilidad_viaticos_exento)
            cmd.Parameters.AddWithValue("@REMUNERACION_MATERIAL_DIDACTICO_EXENTO", remuneracion_material_didactico_exento)
            cmd.Parameters.AddWithValue("@REMUNERACION_EXENTO_L27549", remuneracion_exento_l27549)
            cmd.Parameters.AddWithValue("@REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO", remuneracion_bonos_productividad_exento)
            cmd.Parameters.AddWithValue("@REMUNERACION_FALLO_CAJA_EXENTO", remuneracion_fallo_caja_exento)
            cmd.Parameters.AddWithValue("@REMUNERACION_SAC_1RACUOTA_EXENTO", remuneracion_sac_1racuota_exento)
            cmd.Parameters.AddWithValue("@REMUNERACION_SAC_2DACUOTA_EXENTO", remuneracion_sac_2dacuota_exento)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_BRUTA", remuneracion_empleadores_bruta)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL", remuneracion_empleadores_bruta_eventual)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_SAC_1RACUOTA", remuneracion_empleadores_sac_1racuota)
            ' This is the reverse case: the argument is remuneracion_empleadores_sac_2dacuota, but
            ' the placeholder and the target column are both named with 2RACUOTA, the spelling the
            ' table uses for the employer second-installment column.
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_SAC_2RACUOTA", remuneracion_empleadores_sac_2dacuota)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_HORAS_EXTRAS_GRAVADO", remuneracion_empleadores_horas_extras)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_GRAVADO", remuneracion_empleadores_movilidad_viaticos)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO", remuneracion_empleadores_material_didactico)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_EXENTO", remuneracion_empleadores_exento)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_HORAS_EXTRAS_EXENTO", remuneracion_empleadores_horas_extras_exento)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_EXENTO", remuneracion_empleadores_movilidad_viaticos_exento)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO_EXENTO", remuneracion_empleadores_material_didactico_exento)
            ' The three totals are stored as passed in. The method does not add up the individual
            ' remuneration amounts, so the caller has to keep TOTAL_REMUNERACIONES consistent with
            ' the gravado and exento parts.
            cmd.Parameters.AddWithValue("@TOTAL_REMUNERACIONES_GRAVADO", total_remuneraciones_gravado)
            cmd.Parameters.AddWithValue("@TOTAL_REMUNERACIONES_EXENTO", total_remuneraciones_exento)
            cmd.Parameters.AddWithValue("@TOTAL_REMUNERACIONES", total_remuneraciones)
            cmd.Parameters.AddWithValue("@DEDUCCION_JUBILACION", deduccion_jubilacion)
            cmd.Parameters.AddWithValue("@DEDUCCION_OBRA_SOCIAL", deduccion_obra_social)
            cmd.Parameters.AddWithValue("@DEDUCCION_CUOTA_SINDICAL", deduccion_cuota_sindical)
            cmd.Parameters.AddWithValue("@DEDUCCION_OTROS_DESCUENTOS", deduccion_otros_descuentos)
            cmd.Parameters.AddWithValue("@DEDUCCION_EMPLEADORES_JUBILACION", deduccion_empleadores_jubilacion)
            cmd.Parameters.AddWithValue("@DEDUCCION_EMPLEADORES_OBRA_SOCIAL", deduccion_empleadores_obra_social)
            cmd.Parameters.AddWithValue("@DEDUCCION_EMPLEADORES_CUOTA_SINDICAL", deduccion_empleadores_cuota_sindical)
            cmd.Parameters.AddWithValue("@DEDUCCION_EMPLEADORES_OTROS", deduccion_empleadores_otros)
            cmd.Parameters.AddWithValue("@DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES", deduccion_cuotas_medico_asistenciales)
            cmd.Parameters.AddWithValue("@DEDUCCION_SEGURO_VIDA", deduccion_seguro_vida)
            cmd.Parameters.AddWithValue("@DEDUCCION_PLAN_RETIRO_PRIVADO", deduccion_plan_retiro_privado)
            cmd.Parameters.AddWithValue("@DEDUCCION_CUOTAPARTES_FONDOS_INVERSION", deduccion_cuotapartes_fondos_inversion)
            cmd.Parameters.AddWithValue("@DEDUCCION_GASTOS_SEPELIO", deduccion_gastos_sepelio)
            cmd.Parameters.AddWithValue("@DEDUCCION_GASTOS_AMORTIZACION_RODADOS", deduccion_gastos_amortizacion_rodados)
            cmd.Parameters.AddWithValue("@DEDUCCION_DONACIONES_FISCO", deduccion_donaciones_fisco)
            cmd.Parameters.AddWithValue("@DEDUCCION_HONORARIOS_MEDICOS", deduccion_honorarios_medicos)
            cmd.Parameters.AddWithValue("@DEDUCCION_INTERESES_HIPOTECARIOS", deduccion_intereses_hipotecarios)
            cmd.Parameters.AddWithValue("@DEDUCCION_APORTES_CAPITAL_SOCIAL", deduccion_aportes_capital_social)
            cmd.Parameters.AddWithValue("@DEDUCCION_APORTES_CAJA_PREVISION", deduccion_aportes_caja_prevision)
            cmd.Parameters.AddWithValue("@DEDUCCION_ALQUILER_VIVIENDA", deduccion_alquiler_vivienda)
            cmd.Parameters.AddWithValue("@DEDUCCION_PERSONAL_DOMESTICO", deduccion_personal_domestico)
            ' The argument is spelled deducion, with a single c, and is bound to the
            ' DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR placeholder. Renaming the argument
            ' means updating this line too.
            cmd.Parameters.AddWithValue("@DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR", deducion_gastos_viaticos_pagados_por_empleador)
            cmd.Parameters.AddWithValue("@DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO", deduccion_gastos_indumentaria_trabajo)
            ' TOTAL_DEDUCCIONES, like the other totals, is copied from the caller without being
            ' checked against the individual deduction amounts above it.
            cmd.Parameters.AddWithValue("@TOTAL_DEDUCCIONES", total_deducciones)
            cmd.Parameters.AddWithValue("@DEDUCCION_GNI", deduccion_gni)
            cmd.Parameters.AddWithValue("@DEDUCCION_ESPECIAL", deduccion_especial)
            cmd.Parameters.AddWithValue("@DEDUCCION_ESPECIAL_UNO_LEY20628", deduccion_especial_uno_ley20628)
            cmd.Parameters.AddWithValue("@DEDUCCION_ESPECIAL_DOS_LEY20628", deduccion_especial_dos_ley20628)
            cmd.Parameters.AddWithValue("@DEDUCCION_ESPECIFICA", deduccion_especifica)
            cmd.Parameters.AddWithValue("@DEDUCCION_FAMILIARES", deduccion_familiares)
            cmd.Parameters.AddWithValue("@DEDUCCION_CONYUGE", deduccion_conyuge)
            ' cantidad_hijos is a Decimal written to a MONEY column, so a fractional value is
            ' accepted as is and nothing here limits it to whole numbers.
            cmd.Parameters.AddWithValue("@CANTIDAD_HIJOS", cantidad_hijos)
            cmd.Parameters.AddWithValue("@DEDUCCION_HIJOS", deduccion_hijos)
            cmd.Parameters.AddWithValue("@TOTAL_DEDUCCIONES_PERSONALES", total_deducciones_personales)
            cmd.Parameters.AddWithValue("@IMPUESTO_REMUNERACION_NETA", impuesto_remuneracion_neta)
            cmd.Parameters.AddWithValue("@IMPUESTO_ALICUOTA_90", impuesto_alicuota_90)
            cmd.Parameters.AddWithValue("@IMPUESTO_ALICUOTA_SIN_HORAS", impuesto_alicuota_sin_horas)
            ' The tax amounts, from the net remuneration through the final balance, are stored
            ' exactly as calculated by the caller. No arithmetic between them is performed or
            ' checked here.
            cmd.Parameters.AddWithValue("@IMPUESTO_DETERMINADO", impuesto_determinado)
            cmd.Parameters.AddWithValue("@IMPUESTO_RETENIDO", impuesto_retenido)
            cmd.Parameters.AddWithValue("@IMPUESTO_PAGOS_CUENTA", impuesto_pagos_cuenta)
            cmd.Parameters.AddWithValue("@IMPUESTO_SALDO", impuesto_saldo)
            ' The parameters are named with l20628 while the columns use LEY20628. Binding still
            ' works because only the placeholder name on the left has to match the SQL text.
            cmd.Parameters.AddWithValue("@INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628", incremento_deduccion_especial_uno_l20628)
            cmd.Parameters.AddWithValue("@INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628", incremento_deduccion_especial_dos_l20628)
            ' oRDEN is the value computed under the lock. It is the only column value that comes
            ' from the database rather than from the caller.
            cmd.Parameters.AddWithValue("@ORDEN", oRDEN)

            ' A duplicate primary key, a missing table or an overflowing MONEY value raises a
            ' SqlException here. The row and the ORDEN lock both remain part of trs, so the
            ' caller's commit or rollback decides whether the row is kept.
            cmd.ExecuteNonQuery()
        End Using
    End Sub


End Class
