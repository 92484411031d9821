Option Strict Off
Option Explicit On

Partial Public Class DataSetSM_Listados_libro_sueldos_digital
    Inherits Global.System.Data.DataSet
    
    Partial Public Class PADRONDataTable
        Inherits Global.System.Data.TypedTableBase(Of PADRONRow)
        
        Private columnRENGLON As Global.System.Data.DataColumn
        
        Private columnLEGAJO As Global.System.Data.DataColumn
        
        Private columnCUIL As Global.System.Data.DataColumn
        
        Private columnNOMBRE As Global.System.Data.DataColumn
        
        Private columnLOCALIDAD As Global.System.Data.DataColumn
        
        Private columnCONYUGE As Global.System.Data.DataColumn
        
        Private columnCANTIDAD_HIJOS As Global.System.Data.DataColumn
        
        Private columnCODIGO_SITUACION As Global.System.Data.DataColumn
        
        Private columnCODIGO_CONDICION As Global.System.Data.DataColumn
        
        Private columnCODIGO_ACTIVIDAD As Global.System.Data.DataColumn
        
        Private columnCODIGO_SINIESTRADO As Global.System.Data.DataColumn
        
        Private columnCODIGO_ZONA As Global.System.Data.DataColumn
        
        Private columnPORCENTAJE_APORTE_ADICIONAL_SS As Global.System.Data.DataColumn
        
        Private columnCODIGO_CONTRATACION As Global.System.Data.DataColumn
        
        Private columnCODIGO_OBRA_SOCIAL As Global.System.Data.DataColumn
        
        Private columnCORRESPONDE_REDUCCION As Global.System.Data.DataColumn
        
        Private columnTRABAJADOR_CONVENCIONADO As Global.System.Data.DataColumn
        
        Private columnTIPO_EMPLEADOR As Global.System.Data.DataColumn
        
        Private columnADHERENTES_OS As Global.System.Data.DataColumn
        
        Private columnCODIGO_SITUACION_REVISTA1 As Global.System.Data.DataColumn
        
        Private columnDIA_SITUACION_REVISTA1 As Global.System.Data.DataColumn
        
        Private columnCODIGO_SITUACION_REVISTA2 As Global.System.Data.DataColumn
        
        Private columnDIA_SITUACION_REVISTA2 As Global.System.Data.DataColumn
        
        Private columnCODIGO_SITUACION_REVISTA3 As Global.System.Data.DataColumn
        
        Private columnDIA_SITUACION_REVISTA3 As Global.System.Data.DataColumn
        
        Private columnDIAS_TRABAJADOS As Global.System.Data.DataColumn
        
        Private columnHORAS_TRABAJADAS_MES As Global.System.Data.DataColumn
        
        Private columnCANTIDAD_HORAS_EXTRAS As Global.System.Data.DataColumn
        
        Private columnPORCENTAJE_TAREA_DIFERENCIAL As Global.System.Data.DataColumn
        
        Private columnSCVO As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO1 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO2 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO3 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO4 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO5 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO6 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO7 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO8 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO9 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO10 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO11 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO12 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO13 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO14 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO15 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO16 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO17 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO18 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO19 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO20 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO21 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO22 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO23 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO24 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO25 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO26 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO27 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO28 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO29 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO30 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO31 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TIPO32 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_TOTAL As Global.System.Data.DataColumn
        
        Private columnREMUNERACION1 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION2 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION3 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION4 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION5 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION6 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION7 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION8 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION9 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION10 As Global.System.Data.DataColumn
        
        Private columnREMUNERACION11 As Global.System.Data.DataColumn
        
        Private columnLRT_FIJO_PAGADO As Global.System.Data.DataColumn
        
        Private columnLRT_VARIABLE_PAGADO As Global.System.Data.DataColumn
        
        Private columnLRT_TOTAL_PAGADO As Global.System.Data.DataColumn
        
        Private columnSCVO_PAGADO As Global.System.Data.DataColumn
        
        Private columnOMITIR931 As Global.System.Data.DataColumn
        
        Private columnVALIDO As Global.System.Data.DataColumn
        
        Private columnDESCRIPCION_ERROR As Global.System.Data.DataColumn
        
        Private columnREMUNERATIVOS As Global.System.Data.DataColumn
        
        Private columnDESCUENTO As Global.System.Data.DataColumn
        
        Private columnSAC As Global.System.Data.DataColumn
        
        Private columnNO_REMUNERATIVOS As Global.System.Data.DataColumn
        
        Private columnREDONDEO As Global.System.Data.DataColumn
        
        Private columnNO_IMPONIBLE_INDEMNIZACIONES As Global.System.Data.DataColumn
        
        Private columnTIPO_SICOSS_OTROS_NO_IMPONIBLES As Global.System.Data.DataColumn
        
        Private columnREMUNERACION_ESPERADA_9 As Global.System.Data.DataColumn
        
        Private columnDEPENDENCIA As Global.System.Data.DataColumn
        
        Private columnCBU As Global.System.Data.DataColumn
        
        Private columnCANTIDAD_DIAS_TOPES As Global.System.Data.DataColumn
        
        Private columnEXISTE_RECIBO As Global.System.Data.DataColumn
        
        Private columnFECHA_INGRESO As Global.System.Data.DataColumn
        
        Private columnFECHA_EGRESO As Global.System.Data.DataColumn
        
        Private columnFECHA_PAGO As Global.System.Data.DataColumn
        
        Private columnFORMA_PAGO As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Function AddPADRONRow(ByVal RENGLON As Integer, ByVal LEGAJO As Long, ByVal CUIL As String, ByVal NOMBRE As String, ByVal LOCALIDAD As String, ByVal CONYUGE As Boolean, ByVal CANTIDAD_HIJOS As Short, ByVal CODIGO_SITUACION As Short, ByVal CODIGO_CONDICION As Short, ByVal CODIGO_ACTIVIDAD As Short, ByVal CODIGO_SINIESTRADO As Short, ByVal CODIGO_ZONA As Short, ByVal PORCENTAJE_APORTE_ADICIONAL_SS As Decimal, ByVal CODIGO_CONTRATACION As Short, ByVal CODIGO_OBRA_SOCIAL As String, ByVal CORRESPONDE_REDUCCION As Boolean, ByVal TRABAJADOR_CONVENCIONADO As Boolean, ByVal TIPO_EMPLEADOR As Byte, ByVal ADHERENTES_OS As Short, ByVal CODIGO_SITUACION_REVISTA1 As String, ByVal DIA_SITUACION_REVISTA1 As String, ByVal CODIGO_SITUACION_REVISTA2 As String, ByVal DIA_SITUACION_REVISTA2 As String, ByVal CODIGO_SITUACION_REVISTA3 As String, ByVal DIA_SITUACION_REVISTA3 As String, ByVal DIAS_TRABAJADOS As Decimal, ByVal HORAS_TRABAJADAS_MES As Decimal, ByVal CANTIDAD_HORAS_EXTRAS As Short, ByVal PORCENTAJE_TAREA_DIFERENCIAL As Decimal, ByVal SCVO As Boolean, ByVal REMUNERACION_TIPO1 As Decimal, ByVal REMUNERACION_TIPO2 As Decimal, ByVal REMUNERACION_TIPO3 As Decimal, ByVal REMUNERACION_TIPO4 As Decimal, ByVal REMUNERACION_TIPO5 As Decimal, ByVal REMUNERACION_TIPO6 As Decimal, ByVal REMUNERACION_TIPO7 As Decimal, ByVal REMUNERACION_TIPO8 As Decimal, ByVal REMUNERACION_TIPO9 As Decimal, ByVal REMUNERACION_TIPO10 As Decimal, ByVal REMUNERACION_TIPO11 As Decimal, ByVal REMUNERACION_TIPO12 As Decimal, ByVal REMUNERACION_TIPO13 As Decimal, ByVal REMUNERACION_TIPO14 As Decimal, ByVal REMUNERACION_TIPO15 As Decimal, ByVal REMUNERACION_TIPO16 As Decimal, ByVal REMUNERACION_TIPO17 As Decimal, ByVal REMUNERACION_TIPO18 As Decimal, ByVal REMUNERACION_TIPO19 As Decimal, ByVal REMUNERACION_TIPO20 As Decimal, ByVal REMUNERACION_TIPO21 As Decimal, ByVal REMUNERACION_TIPO22 As Decimal, ByVal REMUNERACION_TIPO23 As Decimal, ByVal REMUNERACION_TIPO24 As Decimal, ByVal REMUNERACION_TIPO25 As Decimal, ByVal REMUNERACION_TIPO26 As Decimal, ByVal REMUNERACION_TIPO27 As Decimal, ByVal REMUNERACION_TIPO28 As Decimal, ByVal REMUNERACION_TIPO29 As Decimal, ByVal REMUNERACION_TIPO30 As Decimal, ByVal REMUNERACION_TIPO31 As Decimal, ByVal REMUNERACION_TIPO32 As Decimal, ByVal REMUNERACION_TOTAL As Decimal, ByVal REMUNERACION1 As Decimal, ByVal REMUNERACION2 As Decimal, ByVal REMUNERACION3 As Decimal, ByVal REMUNERACION4 As Decimal, ByVal REMUNERACION5 As Decimal, ByVal REMUNERACION6 As Decimal, ByVal REMUNERACION7 As Decimal, ByVal REMUNERACION8 As Decimal, ByVal REMUNERACION9 As Decimal, ByVal REMUNERACION10 As Decimal, ByVal REMUNERACION11 As Decimal, ByVal LRT_FIJO_PAGADO As Decimal, ByVal LRT_VARIABLE_PAGADO As Decimal, ByVal LRT_TOTAL_PAGADO As Decimal, ByVal SCVO_PAGADO As Decimal, ByVal OMITIR931 As Boolean, ByVal VALIDO As Boolean, ByVal DESCRIPCION_ERROR As String, ByVal REMUNERATIVOS As Decimal, ByVal DESCUENTO As Decimal, ByVal SAC As Decimal, ByVal NO_REMUNERATIVOS As Decimal, ByVal REDONDEO As Decimal, ByVal NO_IMPONIBLE_INDEMNIZACIONES As Decimal, ByVal TIPO_SICOSS_OTROS_NO_IMPONIBLES As Decimal, ByVal REMUNERACION_ESPERADA_9 As Decimal, ByVal DEPENDENCIA As String, ByVal CBU As String, ByVal CANTIDAD_DIAS_TOPES As Integer, ByVal EXISTE_RECIBO As Boolean, ByVal FECHA_INGRESO As Date, ByVal FECHA_EGRESO As Object, ByVal FECHA_PAGO As Date, ByVal FORMA_PAGO As Byte) As PADRONRow
            Dim rowPADRONRow As PADRONRow = CType(Me.NewRow,PADRONRow)
            Dim columnValuesArray() As Object = New Object() {RENGLON, LEGAJO, CUIL, NOMBRE, LOCALIDAD, CONYUGE, CANTIDAD_HIJOS, CODIGO_SITUACION, CODIGO_CONDICION, CODIGO_ACTIVIDAD, CODIGO_SINIESTRADO, CODIGO_ZONA, PORCENTAJE_APORTE_ADICIONAL_SS, CODIGO_CONTRATACION, CODIGO_OBRA_SOCIAL, CORRESPONDE_REDUCCION, TRABAJADOR_CONVENCIONADO, TIPO_EMPLEADOR, ADHERENTES_OS, CODIGO_SITUACION_REVISTA1, DIA_SITUACION_REVISTA1, CODIGO_SITUACION_REVISTA2, DIA_SITUACION_REVISTA2, CODIGO_SITUACION_REVISTA3, DIA_SITUACION_REVISTA3, DIAS_TRABAJADOS, HORAS_TRABAJADAS_MES, CANTIDAD_HORAS_EXTRAS, PORCENTAJE_TAREA_DIFERENCIAL, SCVO, REMUNERACION_TIPO1, REMUNERACION_TIPO2, REMUNERACION_TIPO3, REMUNERACION_TIPO4, REMUNERACION_TIPO5, REMUNERACION_TIPO6, REMUNERACION_TIPO7, REMUNERACION_TIPO8, REMUNERACION_TIPO9, REMUNERACION_TIPO10, REMUNERACION_TIPO11, REMUNERACION_TIPO12, REMUNERACION_TIPO13, REMUNERACION_TIPO14, REMUNERACION_TIPO15, REMUNERACION_TIPO16, REMUNERACION_TIPO17, REMUNERACION_TIPO18, REMUNERACION_TIPO19, REMUNERACION_TIPO20, REMUNERACION_TIPO21, REMUNERACION_TIPO22, REMUNERACION_TIPO23, REMUNERACION_TIPO24, REMUNERACION_TIPO25, REMUNERACION_TIPO26, REMUNERACION_TIPO27, REMUNERACION_TIPO28, REMUNERACION_TIPO29, REMUNERACION_TIPO30, REMUNERACION_TIPO31, REMUNERACION_TIPO32, REMUNERACION_TOTAL, REMUNERACION1, REMUNERACION2, REMUNERACION3, REMUNERACION4, REMUNERACION5, REMUNERACION6, REMUNERACION7, REMUNERACION8, REMUNERACION9, REMUNERACION10, REMUNERACION11, LRT_FIJO_PAGADO, LRT_VARIABLE_PAGADO, LRT_TOTAL_PAGADO, SCVO_PAGADO, OMITIR931, VALIDO, DESCRIPCION_ERROR, REMUNERATIVOS, DESCUENTO, SAC, NO_REMUNERATIVOS, REDONDEO, NO_IMPONIBLE_INDEMNIZACIONES, TIPO_SICOSS_OTROS_NO_IMPONIBLES, REMUNERACION_ESPERADA_9, DEPENDENCIA, CBU, CANTIDAD_DIAS_TOPES, EXISTE_RECIBO, FECHA_INGRESO, FECHA_EGRESO, FECHA_PAGO, FORMA_PAGO}
            rowPADRONRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowPADRONRow)
            Return rowPADRONRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PADRONDataTable = CType(MyBase.Clone,PADRONDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PADRONDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnRENGLON = MyBase.Columns("RENGLON")
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnCUIL = MyBase.Columns("CUIL")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnLOCALIDAD = MyBase.Columns("LOCALIDAD")
            Me.columnCONYUGE = MyBase.Columns("CONYUGE")
            Me.columnCANTIDAD_HIJOS = MyBase.Columns("CANTIDAD_HIJOS")
            Me.columnCODIGO_SITUACION = MyBase.Columns("CODIGO_SITUACION")
            Me.columnCODIGO_CONDICION = MyBase.Columns("CODIGO_CONDICION")
            Me.columnCODIGO_ACTIVIDAD = MyBase.Columns("CODIGO_ACTIVIDAD")
            Me.columnCODIGO_SINIESTRADO = MyBase.Columns("CODIGO_SINIESTRADO")
            Me.columnCODIGO_ZONA = MyBase.Columns("CODIGO_ZONA")
            Me.columnPORCENTAJE_APORTE_ADICIONAL_SS = MyBase.Columns("PORCENTAJE_APORTE_ADICIONAL_SS")
            Me.columnCODIGO_CONTRATACION = MyBase.Columns("CODIGO_CONTRATACION")
            Me.columnCODIGO_OBRA_SOCIAL = MyBase.Columns("CODIGO_OBRA_SOCIAL")
            Me.columnCORRESPONDE_REDUCCION = MyBase.Columns("CORRESPONDE_REDUCCION")
            Me.columnTRABAJADOR_CONVENCIONADO = MyBase.Columns("TRABAJADOR_CONVENCIONADO")
            Me.columnTIPO_EMPLEADOR = MyBase.Columns("TIPO_EMPLEADOR")
            Me.columnADHERENTES_OS = MyBase.Columns("ADHERENTES_OS")
            Me.columnCODIGO_SITUACION_REVISTA1 = MyBase.Columns("CODIGO_SITUACION_REVISTA1")
            Me.columnDIA_SITUACION_REVISTA1 = MyBase.Columns("DIA_SITUACION_REVISTA1")
            Me.columnCODIGO_SITUACION_REVISTA2 = MyBase.Columns("CODIGO_SITUACION_REVISTA2")
            Me.columnDIA_SITUACION_REVISTA2 = MyBase.Columns("DIA_SITUACION_REVISTA2")
            Me.columnCODIGO_SITUACION_REVISTA3 = MyBase.Columns("CODIGO_SITUACION_REVISTA3")
            Me.columnDIA_SITUACION_REVISTA3 = MyBase.Columns("DIA_SITUACION_REVISTA3")
            Me.columnDIAS_TRABAJADOS = MyBase.Columns("DIAS_TRABAJADOS")
            Me.columnHORAS_TRABAJADAS_MES = MyBase.Columns("HORAS_TRABAJADAS_MES")
            Me.columnCANTIDAD_HORAS_EXTRAS = MyBase.Columns("CANTIDAD_HORAS_EXTRAS")
            Me.columnPORCENTAJE_TAREA_DIFERENCIAL = MyBase.Columns("PORCENTAJE_TAREA_DIFERENCIAL")
            Me.columnSCVO = MyBase.Columns("SCVO")
            Me.columnREMUNERACION_TIPO1 = MyBase.Columns("REMUNERACION_TIPO1")
            Me.columnREMUNERACION_TIPO2 = MyBase.Columns("REMUNERACION_TIPO2")
            Me.columnREMUNERACION_TIPO3 = MyBase.Columns("REMUNERACION_TIPO3")
            Me.columnREMUNERACION_TIPO4 = MyBase.Columns("REMUNERACION_TIPO4")
            Me.columnREMUNERACION_TIPO5 = MyBase.Columns("REMUNERACION_TIPO5")
            Me.columnREMUNERACION_TIPO6 = MyBase.Columns("REMUNERACION_TIPO6")
            Me.columnREMUNERACION_TIPO7 = MyBase.Columns("REMUNERACION_TIPO7")
            Me.columnREMUNERACION_TIPO8 = MyBase.Columns("REMUNERACION_TIPO8")
            Me.columnREMUNERACION_TIPO9 = MyBase.Columns("REMUNERACION_TIPO9")
            Me.columnREMUNERACION_TIPO10 = MyBase.Columns("REMUNERACION_TIPO10")
            Me.columnREMUNERACION_TIPO11 = MyBase.Columns("REMUNERACION_TIPO11")
            Me.columnREMUNERACION_TIPO12 = MyBase.Columns("REMUNERACION_TIPO12")
            Me.columnREMUNERACION_TIPO13 = MyBase.Columns("REMUNERACION_TIPO13")
            Me.columnREMUNERACION_TIPO14 = MyBase.Columns("REMUNERACION_TIPO14")
            Me.columnREMUNERACION_TIPO15 = MyBase.Columns("REMUNERACION_TIPO15")
            Me.columnREMUNERACION_TIPO16 = MyBase.Columns("REMUNERACION_TIPO16")
            Me.columnREMUNERACION_TIPO17 = MyBase.Columns("REMUNERACION_TIPO17")
            Me.columnREMUNERACION_TIPO18 = MyBase.Columns("REMUNERACION_TIPO18")
            Me.columnREMUNERACION_TIPO19 = MyBase.Columns("REMUNERACION_TIPO19")
            Me.columnREMUNERACION_TIPO20 = MyBase.Columns("REMUNERACION_TIPO20")
            Me.columnREMUNERACION_TIPO21 = MyBase.Columns("REMUNERACION_TIPO21")
            Me.columnREMUNERACION_TIPO22 = MyBase.Columns("REMUNERACION_TIPO22")
            Me.columnREMUNERACION_TIPO23 = MyBase.Columns("REMUNERACION_TIPO23")
            Me.columnREMUNERACION_TIPO24 = MyBase.Columns("REMUNERACION_TIPO24")
            Me.columnREMUNERACION_TIPO25 = MyBase.Columns("REMUNERACION_TIPO25")
            Me.columnREMUNERACION_TIPO26 = MyBase.Columns("REMUNERACION_TIPO26")
            Me.columnREMUNERACION_TIPO27 = MyBase.Columns("REMUNERACION_TIPO27")
            Me.columnREMUNERACION_TIPO28 = MyBase.Columns("REMUNERACION_TIPO28")
            Me.columnREMUNERACION_TIPO29 = MyBase.Columns("REMUNERACION_TIPO29")
            Me.columnREMUNERACION_TIPO30 = MyBase.Columns("REMUNERACION_TIPO30")
            Me.columnREMUNERACION_TIPO31 = MyBase.Columns("REMUNERACION_TIPO31")
            Me.columnREMUNERACION_TIPO32 = MyBase.Columns("REMUNERACION_TIPO32")
            Me.columnREMUNERACION_TOTAL = MyBase.Columns("REMUNERACION_TOTAL")
            Me.columnREMUNERACION1 = MyBase.Columns("REMUNERACION1")
            Me.columnREMUNERACION2 = MyBase.Columns("REMUNERACION2")
            Me.columnREMUNERACION3 = MyBase.Columns("REMUNERACION3")
            Me.columnREMUNERACION4 = MyBase.Columns("REMUNERACION4")
            Me.columnREMUNERACION5 = MyBase.Columns("REMUNERACION5")
            Me.columnREMUNERACION6 = MyBase.Columns("REMUNERACION6")
            Me.columnREMUNERACION7 = MyBase.Columns("REMUNERACION7")
            Me.columnREMUNERACION8 = MyBase.Columns("REMUNERACION8")
            Me.columnREMUNERACION9 = MyBase.Columns("REMUNERACION9")
            Me.columnREMUNERACION10 = MyBase.Columns("REMUNERACION10")
            Me.columnREMUNERACION11 = MyBase.Columns("REMUNERACION11")
            Me.columnLRT_FIJO_PAGADO = MyBase.Columns("LRT_FIJO_PAGADO")
            Me.columnLRT_VARIABLE_PAGADO = MyBase.Columns("LRT_VARIABLE_PAGADO")
            Me.columnLRT_TOTAL_PAGADO = MyBase.Columns("LRT_TOTAL_PAGADO")
            Me.columnSCVO_PAGADO = MyBase.Columns("SCVO_PAGADO")
            Me.columnOMITIR931 = MyBase.Columns("OMITIR931")
            Me.columnVALIDO = MyBase.Columns("VALIDO")
            Me.columnDESCRIPCION_ERROR = MyBase.Columns("DESCRIPCION_ERROR")
            Me.columnREMUNERATIVOS = MyBase.Columns("REMUNERATIVOS")
            Me.columnDESCUENTO = MyBase.Columns("DESCUENTO")
            Me.columnSAC = MyBase.Columns("SAC")
            Me.columnNO_REMUNERATIVOS = MyBase.Columns("NO_REMUNERATIVOS")
            Me.columnREDONDEO = MyBase.Columns("REDONDEO")
            Me.columnNO_IMPONIBLE_INDEMNIZACIONES = MyBase.Columns("NO_IMPONIBLE_INDEMNIZACIONES")
            Me.columnTIPO_SICOSS_OTROS_NO_IMPONIBLES = MyBase.Columns("TIPO_SICOSS_OTROS_NO_IMPONIBLES")
            Me.columnREMUNERACION_ESPERADA_9 = MyBase.Columns("REMUNERACION_ESPERADA_9")
            Me.columnDEPENDENCIA = MyBase.Columns("DEPENDENCIA")
            Me.columnCBU = MyBase.Columns("CBU")
            Me.columnCANTIDAD_DIAS_TOPES = MyBase.Columns("CANTIDAD_DIAS_TOPES")
            Me.columnEXISTE_RECIBO = MyBase.Columns("EXISTE_RECIBO")
            Me.columnFECHA_INGRESO = MyBase.Columns("FECHA_INGRESO")
            Me.columnFECHA_EGRESO = MyBase.Columns("FECHA_EGRESO")
            Me.columnFECHA_PAGO = MyBase.Columns("FECHA_PAGO")
            Me.columnFORMA_PAGO = MyBase.Columns("FORMA_PAGO")
        End Sub
        
    End Class
    
End Class
