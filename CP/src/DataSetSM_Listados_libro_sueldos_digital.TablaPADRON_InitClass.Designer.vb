Option Strict Off
Option Explicit On

Partial Public Class DataSetSM_Listados_libro_sueldos_digital
    Inherits Global.System.Data.DataSet
    
    Partial Public Class PADRONDataTable
        Inherits Global.System.Data.TypedTableBase(Of PADRONRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            Me.columnRENGLON = New Global.System.Data.DataColumn("RENGLON", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRENGLON)
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnCUIL = New Global.System.Data.DataColumn("CUIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUIL)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnLOCALIDAD = New Global.System.Data.DataColumn("LOCALIDAD", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLOCALIDAD)
            Me.columnCONYUGE = New Global.System.Data.DataColumn("CONYUGE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONYUGE)
            Me.columnCANTIDAD_HIJOS = New Global.System.Data.DataColumn("CANTIDAD_HIJOS", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCANTIDAD_HIJOS)
            Me.columnCODIGO_SITUACION = New Global.System.Data.DataColumn("CODIGO_SITUACION", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_SITUACION)
            Me.columnCODIGO_CONDICION = New Global.System.Data.DataColumn("CODIGO_CONDICION", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_CONDICION)
            Me.columnCODIGO_ACTIVIDAD = New Global.System.Data.DataColumn("CODIGO_ACTIVIDAD", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_ACTIVIDAD)
            Me.columnCODIGO_SINIESTRADO = New Global.System.Data.DataColumn("CODIGO_SINIESTRADO", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_SINIESTRADO)
            Me.columnCODIGO_ZONA = New Global.System.Data.DataColumn("CODIGO_ZONA", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_ZONA)
            Me.columnPORCENTAJE_APORTE_ADICIONAL_SS = New Global.System.Data.DataColumn("PORCENTAJE_APORTE_ADICIONAL_SS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPORCENTAJE_APORTE_ADICIONAL_SS)
            Me.columnCODIGO_CONTRATACION = New Global.System.Data.DataColumn("CODIGO_CONTRATACION", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_CONTRATACION)
            Me.columnCODIGO_OBRA_SOCIAL = New Global.System.Data.DataColumn("CODIGO_OBRA_SOCIAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_OBRA_SOCIAL)
            Me.columnCORRESPONDE_REDUCCION = New Global.System.Data.DataColumn("CORRESPONDE_REDUCCION", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCORRESPONDE_REDUCCION)
            Me.columnTRABAJADOR_CONVENCIONADO = New Global.System.Data.DataColumn("TRABAJADOR_CONVENCIONADO", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTRABAJADOR_CONVENCIONADO)
            Me.columnTIPO_EMPLEADOR = New Global.System.Data.DataColumn("TIPO_EMPLEADOR", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO_EMPLEADOR)
            Me.columnADHERENTES_OS = New Global.System.Data.DataColumn("ADHERENTES_OS", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADHERENTES_OS)
            Me.columnCODIGO_SITUACION_REVISTA1 = New Global.System.Data.DataColumn("CODIGO_SITUACION_REVISTA1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_SITUACION_REVISTA1)
            Me.columnDIA_SITUACION_REVISTA1 = New Global.System.Data.DataColumn("DIA_SITUACION_REVISTA1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDIA_SITUACION_REVISTA1)
            Me.columnCODIGO_SITUACION_REVISTA2 = New Global.System.Data.DataColumn("CODIGO_SITUACION_REVISTA2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_SITUACION_REVISTA2)
            Me.columnDIA_SITUACION_REVISTA2 = New Global.System.Data.DataColumn("DIA_SITUACION_REVISTA2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDIA_SITUACION_REVISTA2)
            Me.columnCODIGO_SITUACION_REVISTA3 = New Global.System.Data.DataColumn("CODIGO_SITUACION_REVISTA3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_SITUACION_REVISTA3)
            Me.columnDIA_SITUACION_REVISTA3 = New Global.System.Data.DataColumn("DIA_SITUACION_REVISTA3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDIA_SITUACION_REVISTA3)
            Me.columnDIAS_TRABAJADOS = New Global.System.Data.DataColumn("DIAS_TRABAJADOS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDIAS_TRABAJADOS)
            Me.columnHORAS_TRABAJADAS_MES = New Global.System.Data.DataColumn("HORAS_TRABAJADAS_MES", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHORAS_TRABAJADAS_MES)
            Me.columnCANTIDAD_HORAS_EXTRAS = New Global.System.Data.DataColumn("CANTIDAD_HORAS_EXTRAS", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCANTIDAD_HORAS_EXTRAS)
            Me.columnPORCENTAJE_TAREA_DIFERENCIAL = New Global.System.Data.DataColumn("PORCENTAJE_TAREA_DIFERENCIAL", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPORCENTAJE_TAREA_DIFERENCIAL)
            Me.columnSCVO = New Global.System.Data.DataColumn("SCVO", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSCVO)
            Me.columnREMUNERACION_TIPO1 = New Global.System.Data.DataColumn("REMUNERACION_TIPO1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO1)
            Me.columnREMUNERACION_TIPO2 = New Global.System.Data.DataColumn("REMUNERACION_TIPO2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO2)
            Me.columnREMUNERACION_TIPO3 = New Global.System.Data.DataColumn("REMUNERACION_TIPO3", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO3)
            Me.columnREMUNERACION_TIPO4 = New Global.System.Data.DataColumn("REMUNERACION_TIPO4", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO4)
            Me.columnREMUNERACION_TIPO5 = New Global.System.Data.DataColumn("REMUNERACION_TIPO5", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO5)
            Me.columnREMUNERACION_TIPO6 = New Global.System.Data.DataColumn("REMUNERACION_TIPO6", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO6)
            Me.columnREMUNERACION_TIPO7 = New Global.System.Data.DataColumn("REMUNERACION_TIPO7", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO7)
            Me.columnREMUNERACION_TIPO8 = New Global.System.Data.DataColumn("REMUNERACION_TIPO8", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO8)
            Me.columnREMUNERACION_TIPO9 = New Global.System.Data.DataColumn("REMUNERACION_TIPO9", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO9)
            Me.columnREMUNERACION_TIPO10 = New Global.System.Data.DataColumn("REMUNERACION_TIPO10", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO10)
            Me.columnREMUNERACION_TIPO11 = New Global.System.Data.DataColumn("REMUNERACION_TIPO11", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO11)
            Me.columnREMUNERACION_TIPO12 = New Global.System.Data.DataColumn("REMUNERACION_TIPO12", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO12)
            Me.columnREMUNERACION_TIPO13 = New Global.System.Data.DataColumn("REMUNERACION_TIPO13", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO13)
            Me.columnREMUNERACION_TIPO14 = New Global.System.Data.DataColumn("REMUNERACION_TIPO14", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO14)
            Me.columnREMUNERACION_TIPO15 = New Global.System.Data.DataColumn("REMUNERACION_TIPO15", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO15)
            Me.columnREMUNERACION_TIPO16 = New Global.System.Data.DataColumn("REMUNERACION_TIPO16", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO16)
            Me.columnREMUNERACION_TIPO17 = New Global.System.Data.DataColumn("REMUNERACION_TIPO17", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO17)
            Me.columnREMUNERACION_TIPO18 = New Global.System.Data.DataColumn("REMUNERACION_TIPO18", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO18)
            Me.columnREMUNERACION_TIPO19 = New Global.System.Data.DataColumn("REMUNERACION_TIPO19", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO19)
            Me.columnREMUNERACION_TIPO20 = New Global.System.Data.DataColumn("REMUNERACION_TIPO20", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO20)
            Me.columnREMUNERACION_TIPO21 = New Global.System.Data.DataColumn("REMUNERACION_TIPO21", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO21)
            Me.columnREMUNERACION_TIPO22 = New Global.System.Data.DataColumn("REMUNERACION_TIPO22", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO22)
            Me.columnREMUNERACION_TIPO23 = New Global.System.Data.DataColumn("REMUNERACION_TIPO23", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO23)
            Me.columnREMUNERACION_TIPO24 = New Global.System.Data.DataColumn("REMUNERACION_TIPO24", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO24)
            Me.columnREMUNERACION_TIPO25 = New Global.System.Data.DataColumn("REMUNERACION_TIPO25", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO25)
            Me.columnREMUNERACION_TIPO26 = New Global.System.Data.DataColumn("REMUNERACION_TIPO26", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO26)
            Me.columnREMUNERACION_TIPO27 = New Global.System.Data.DataColumn("REMUNERACION_TIPO27", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO27)
            Me.columnREMUNERACION_TIPO28 = New Global.System.Data.DataColumn("REMUNERACION_TIPO28", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO28)
            Me.columnREMUNERACION_TIPO29 = New Global.System.Data.DataColumn("REMUNERACION_TIPO29", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO29)
            Me.columnREMUNERACION_TIPO30 = New Global.System.Data.DataColumn("REMUNERACION_TIPO30", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO30)
            Me.columnREMUNERACION_TIPO31 = New Global.System.Data.DataColumn("REMUNERACION_TIPO31", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO31)
            Me.columnREMUNERACION_TIPO32 = New Global.System.Data.DataColumn("REMUNERACION_TIPO32", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO32)
            Me.columnREMUNERACION_TOTAL = New Global.System.Data.DataColumn("REMUNERACION_TOTAL", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TOTAL)
            Me.columnREMUNERACION1 = New Global.System.Data.DataColumn("REMUNERACION1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION1)
            Me.columnREMUNERACION2 = New Global.System.Data.DataColumn("REMUNERACION2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION2)
            Me.columnREMUNERACION3 = New Global.System.Data.DataColumn("REMUNERACION3", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION3)
            Me.columnREMUNERACION4 = New Global.System.Data.DataColumn("REMUNERACION4", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION4)
            Me.columnREMUNERACION5 = New Global.System.Data.DataColumn("REMUNERACION5", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION5)
            Me.columnREMUNERACION6 = New Global.System.Data.DataColumn("REMUNERACION6", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION6)
            Me.columnREMUNERACION7 = New Global.System.Data.DataColumn("REMUNERACION7", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION7)
            Me.columnREMUNERACION8 = New Global.System.Data.DataColumn("REMUNERACION8", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION8)
            Me.columnREMUNERACION9 = New Global.System.Data.DataColumn("REMUNERACION9", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION9)
            Me.columnREMUNERACION10 = New Global.System.Data.DataColumn("REMUNERACION10", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION10)
            Me.columnREMUNERACION11 = New Global.System.Data.DataColumn("REMUNERACION11", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION11)
            Me.columnLRT_FIJO_PAGADO = New Global.System.Data.DataColumn("LRT_FIJO_PAGADO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLRT_FIJO_PAGADO)
            Me.columnLRT_VARIABLE_PAGADO = New Global.System.Data.DataColumn("LRT_VARIABLE_PAGADO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLRT_VARIABLE_PAGADO)
            Me.columnLRT_TOTAL_PAGADO = New Global.System.Data.DataColumn("LRT_TOTAL_PAGADO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLRT_TOTAL_PAGADO)
            Me.columnSCVO_PAGADO = New Global.System.Data.DataColumn("SCVO_PAGADO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSCVO_PAGADO)
            Me.columnOMITIR931 = New Global.System.Data.DataColumn("OMITIR931", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOMITIR931)
            Me.columnVALIDO = New Global.System.Data.DataColumn("VALIDO", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALIDO)
            Me.columnDESCRIPCION_ERROR = New Global.System.Data.DataColumn("DESCRIPCION_ERROR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_ERROR)
            Me.columnREMUNERATIVOS = New Global.System.Data.DataColumn("REMUNERATIVOS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERATIVOS)
            Me.columnDESCUENTO = New Global.System.Data.DataColumn("DESCUENTO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCUENTO)
            Me.columnSAC = New Global.System.Data.DataColumn("SAC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSAC)
            Me.columnNO_REMUNERATIVOS = New Global.System.Data.DataColumn("NO_REMUNERATIVOS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNO_REMUNERATIVOS)
            Me.columnREDONDEO = New Global.System.Data.DataColumn("REDONDEO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREDONDEO)
            Me.columnNO_IMPONIBLE_INDEMNIZACIONES = New Global.System.Data.DataColumn("NO_IMPONIBLE_INDEMNIZACIONES", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNO_IMPONIBLE_INDEMNIZACIONES)
            Me.columnTIPO_SICOSS_OTROS_NO_IMPONIBLES = New Global.System.Data.DataColumn("TIPO_SICOSS_OTROS_NO_IMPONIBLES", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO_SICOSS_OTROS_NO_IMPONIBLES)
            Me.columnREMUNERACION_ESPERADA_9 = New Global.System.Data.DataColumn("REMUNERACION_ESPERADA_9", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_ESPERADA_9)
            Me.columnDEPENDENCIA = New Global.System.Data.DataColumn("DEPENDENCIA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDEPENDENCIA)
            Me.columnCBU = New Global.System.Data.DataColumn("CBU", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBU)
            Me.columnCANTIDAD_DIAS_TOPES = New Global.System.Data.DataColumn("CANTIDAD_DIAS_TOPES", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCANTIDAD_DIAS_TOPES)
            Me.columnEXISTE_RECIBO = New Global.System.Data.DataColumn("EXISTE_RECIBO", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEXISTE_RECIBO)
            Me.columnFECHA_INGRESO = New Global.System.Data.DataColumn("FECHA_INGRESO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFECHA_INGRESO)
            Me.columnFECHA_EGRESO = New Global.System.Data.DataColumn("FECHA_EGRESO", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFECHA_EGRESO)
            Me.columnFECHA_PAGO = New Global.System.Data.DataColumn("FECHA_PAGO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFECHA_PAGO)
            Me.columnFORMA_PAGO = New Global.System.Data.DataColumn("FORMA_PAGO", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFORMA_PAGO)
            Me.columnCODIGO_SITUACION_REVISTA2.Caption = "CODIGO_SITUACION_REVISTA1"
            Me.columnDIA_SITUACION_REVISTA2.Caption = "DIAS_SITUACION_REVISTA1"
            Me.columnCODIGO_SITUACION_REVISTA3.Caption = "CODIGO_SITUACION_REVISTA1"
            Me.columnDIA_SITUACION_REVISTA3.Caption = "DIAS_SITUACION_REVISTA1"
            Me.columnREMUNERACION_TIPO2.Caption = "TIPO_REMUNERACION1"
            Me.columnREMUNERACION_TIPO3.Caption = "TIPO_REMUNERACION1"
            Me.columnREMUNERACION_TIPO4.Caption = "TIPO_REMUNERACION1"
            Me.columnREMUNERACION_TIPO5.Caption = "TIPO_REMUNERACION1"
            Me.columnREMUNERACION_TIPO6.Caption = "TIPO_REMUNERACION1"
            Me.columnREMUNERACION_TIPO7.Caption = "TIPO_REMUNERACION1"
            Me.columnREMUNERACION_TIPO8.Caption = "TIPO_REMUNERACION1"
            Me.columnREMUNERACION_TIPO9.Caption = "TIPO_REMUNERACION1"
            Me.columnREMUNERACION_TIPO10.Caption = "TIPO_REMUNERACION1"
            Me.columnREMUNERACION_TIPO11.Caption = "TIPO_REMUNERACION1"
            Me.columnREMUNERACION_TIPO12.Caption = "TIPO_REMUNERACION1"
            Me.columnREMUNERACION_TIPO13.Caption = "TIPO_REMUNERACION1"
            Me.columnREMUNERACION_TIPO14.Caption = "TIPO_REMUNERACION1"
            Me.columnREMUNERACION_TIPO15.Caption = "TIPO_REMUNERACION1"
            Me.columnREMUNERACION_TIPO16.Caption = "TIPO_REMUNERACION1"
            Me.columnREMUNERACION_TIPO17.Caption = "TIPO_REMUNERACION1"
            Me.columnREMUNERACION_TIPO18.Caption = "TIPO_REMUNERACION1"
            Me.columnREMUNERACION_TIPO19.Caption = "TIPO_REMUNERACION1"
            Me.columnREMUNERACION_TIPO20.Caption = "TIPO_REMUNERACION1"
            Me.columnREMUNERACION_TIPO21.Caption = "TIPO_REMUNERACION1"
            Me.columnREMUNERACION_TIPO22.Caption = "TIPO_REMUNERACION1"
            Me.columnREMUNERACION_TIPO32.Caption = "REMUNERACION_TIPO31"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function NewPADRONRow() As PADRONRow
            Return CType(Me.NewRow,PADRONRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PADRONRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PADRONRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.PADRONRowChangedEvent) Is Nothing) Then
                RaiseEvent PADRONRowChanged(Me, New PADRONRowChangeEvent(CType(e.Row,PADRONRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.PADRONRowChangingEvent) Is Nothing) Then
                RaiseEvent PADRONRowChanging(Me, New PADRONRowChangeEvent(CType(e.Row,PADRONRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.PADRONRowDeletedEvent) Is Nothing) Then
                RaiseEvent PADRONRowDeleted(Me, New PADRONRowChangeEvent(CType(e.Row,PADRONRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.PADRONRowDeletingEvent) Is Nothing) Then
                RaiseEvent PADRONRowDeleting(Me, New PADRONRowChangeEvent(CType(e.Row,PADRONRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub RemovePADRONRow(ByVal row As PADRONRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
