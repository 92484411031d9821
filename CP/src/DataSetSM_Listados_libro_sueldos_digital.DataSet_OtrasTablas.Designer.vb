Option Strict Off
Option Explicit On

' The DataSet itself, the PADRON members the other pieces leave out, and the OBSERVACIONES, LEGAJOS, RESUMEN and LOG tables.
Partial Public Class DataSetSM_Listados_libro_sueldos_digital
    Inherits Global.System.Data.DataSet

    Private tablePADRON As PADRONDataTable
    Private tableOBSERVACIONES As OBSERVACIONESDataTable
    Private tableLEGAJOS As LEGAJOSDataTable
    Private tableRESUMEN As RESUMENDataTable
    Private tableLOG As LOGDataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "DataSetSM_Listados_libro_sueldos_digital"
        Me.tablePADRON = New PADRONDataTable()
        MyBase.Tables.Add(Me.tablePADRON)
        Me.tableOBSERVACIONES = New OBSERVACIONESDataTable()
        MyBase.Tables.Add(Me.tableOBSERVACIONES)
        Me.tableLEGAJOS = New LEGAJOSDataTable()
        MyBase.Tables.Add(Me.tableLEGAJOS)
        Me.tableRESUMEN = New RESUMENDataTable()
        MyBase.Tables.Add(Me.tableRESUMEN)
        Me.tableLOG = New LOGDataTable()
        MyBase.Tables.Add(Me.tableLOG)
        Me.EndInit()
    End Sub

    Public ReadOnly Property PADRON() As PADRONDataTable
        Get
            Return Me.tablePADRON
        End Get
    End Property

    Public ReadOnly Property OBSERVACIONES() As OBSERVACIONESDataTable
        Get
            Return Me.tableOBSERVACIONES
        End Get
    End Property

    Public ReadOnly Property LEGAJOS() As LEGAJOSDataTable
        Get
            Return Me.tableLEGAJOS
        End Get
    End Property

    Public ReadOnly Property RESUMEN() As RESUMENDataTable
        Get
            Return Me.tableRESUMEN
        End Get
    End Property

    Public ReadOnly Property LOG() As LOGDataTable
        Get
            Return Me.tableLOG
        End Get
    End Property

    Partial Public Class PADRONDataTable
        Inherits Global.System.Data.TypedTableBase(Of PADRONRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "PADRON"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public ReadOnly Property RENGLONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRENGLON
            End Get
        End Property

        Public ReadOnly Property LEGAJOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLEGAJO
            End Get
        End Property

        Public ReadOnly Property CUILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUIL
            End Get
        End Property

        Public ReadOnly Property NOMBREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOMBRE
            End Get
        End Property

        Public ReadOnly Property LOCALIDADColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLOCALIDAD
            End Get
        End Property

        Public ReadOnly Property CONYUGEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONYUGE
            End Get
        End Property

        Public ReadOnly Property CANTIDAD_HIJOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCANTIDAD_HIJOS
            End Get
        End Property

        Public ReadOnly Property CODIGO_SITUACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_SITUACION
            End Get
        End Property

        Public ReadOnly Property CODIGO_CONDICIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_CONDICION
            End Get
        End Property

        Public ReadOnly Property CODIGO_ACTIVIDADColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_ACTIVIDAD
            End Get
        End Property

        Public ReadOnly Property CODIGO_SINIESTRADOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_SINIESTRADO
            End Get
        End Property

        Public ReadOnly Property CODIGO_ZONAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_ZONA
            End Get
        End Property

        Public ReadOnly Property PORCENTAJE_APORTE_ADICIONAL_SSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPORCENTAJE_APORTE_ADICIONAL_SS
            End Get
        End Property

        Public ReadOnly Property CODIGO_CONTRATACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_CONTRATACION
            End Get
        End Property

        Public ReadOnly Property CODIGO_OBRA_SOCIALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_OBRA_SOCIAL
            End Get
        End Property

        Public ReadOnly Property CORRESPONDE_REDUCCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCORRESPONDE_REDUCCION
            End Get
        End Property

        Public ReadOnly Property TRABAJADOR_CONVENCIONADOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTRABAJADOR_CONVENCIONADO
            End Get
        End Property

        Public ReadOnly Property TIPO_EMPLEADORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO_EMPLEADOR
            End Get
        End Property

        Public ReadOnly Property ADHERENTES_OSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnADHERENTES_OS
            End Get
        End Property

        Public ReadOnly Property CODIGO_SITUACION_REVISTA1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_SITUACION_REVISTA1
            End Get
        End Property

        Public ReadOnly Property DIA_SITUACION_REVISTA1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDIA_SITUACION_REVISTA1
            End Get
        End Property

        Public ReadOnly Property CODIGO_SITUACION_REVISTA2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_SITUACION_REVISTA2
            End Get
        End Property

        Public ReadOnly Property DIA_SITUACION_REVISTA2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDIA_SITUACION_REVISTA2
            End Get
        End Property

        Public ReadOnly Property CODIGO_SITUACION_REVISTA3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_SITUACION_REVISTA3
            End Get
        End Property

        Public ReadOnly Property DIA_SITUACION_REVISTA3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDIA_SITUACION_REVISTA3
            End Get
        End Property

        Public ReadOnly Property DIAS_TRABAJADOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDIAS_TRABAJADOS
            End Get
        End Property

        Public ReadOnly Property HORAS_TRABAJADAS_MESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHORAS_TRABAJADAS_MES
            End Get
        End Property

        Public ReadOnly Property CANTIDAD_HORAS_EXTRASColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCANTIDAD_HORAS_EXTRAS
            End Get
        End Property

        Public ReadOnly Property PORCENTAJE_TAREA_DIFERENCIALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPORCENTAJE_TAREA_DIFERENCIAL
            End Get
        End Property

        Public ReadOnly Property SCVOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSCVO
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO1
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO2
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO3
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO4
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO5
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO6
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO7
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO8
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO9
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO10
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO11
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO12
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO13
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO14
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO15
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO16
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO17
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO18
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO19
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO20
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO21
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO22
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO23
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO24
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO25
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO26
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO27
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO28
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO29
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO30
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO31
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO32Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO32
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TOTALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TOTAL
            End Get
        End Property

        Public ReadOnly Property REMUNERACION1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION1
            End Get
        End Property

        Public ReadOnly Property REMUNERACION2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION2
            End Get
        End Property

        Public ReadOnly Property REMUNERACION3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION3
            End Get
        End Property

        Public ReadOnly Property REMUNERACION4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION4
            End Get
        End Property

        Public ReadOnly Property REMUNERACION5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION5
            End Get
        End Property

        Public ReadOnly Property REMUNERACION6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION6
            End Get
        End Property

        Public ReadOnly Property REMUNERACION7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION7
            End Get
        End Property

        Public ReadOnly Property REMUNERACION8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION8
            End Get
        End Property

        Public ReadOnly Property REMUNERACION9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION9
            End Get
        End Property

        Public ReadOnly Property REMUNERACION10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION10
            End Get
        End Property

        Public ReadOnly Property REMUNERACION11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION11
            End Get
        End Property

        Public ReadOnly Property LRT_FIJO_PAGADOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLRT_FIJO_PAGADO
            End Get
        End Property

        Public ReadOnly Property LRT_VARIABLE_PAGADOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLRT_VARIABLE_PAGADO
            End Get
        End Property

        Public ReadOnly Property LRT_TOTAL_PAGADOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLRT_TOTAL_PAGADO
            End Get
        End Property

        Public ReadOnly Property SCVO_PAGADOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSCVO_PAGADO
            End Get
        End Property

        Public ReadOnly Property OMITIR931Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnOMITIR931
            End Get
        End Property

        Public ReadOnly Property VALIDOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVALIDO
            End Get
        End Property

        Public ReadOnly Property DESCRIPCION_ERRORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_ERROR
            End Get
        End Property

        Public ReadOnly Property REMUNERATIVOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERATIVOS
            End Get
        End Property

        Public ReadOnly Property DESCUENTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCUENTO
            End Get
        End Property

        Public ReadOnly Property SACColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSAC
            End Get
        End Property

        Public ReadOnly Property NO_REMUNERATIVOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNO_REMUNERATIVOS
            End Get
        End Property

        Public ReadOnly Property REDONDEOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREDONDEO
            End Get
        End Property

        Public ReadOnly Property NO_IMPONIBLE_INDEMNIZACIONESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNO_IMPONIBLE_INDEMNIZACIONES
            End Get
        End Property

        Public ReadOnly Property TIPO_SICOSS_OTROS_NO_IMPONIBLESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO_SICOSS_OTROS_NO_IMPONIBLES
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_ESPERADA_9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_ESPERADA_9
            End Get
        End Property

        Public ReadOnly Property DEPENDENCIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDEPENDENCIA
            End Get
        End Property

        Public ReadOnly Property CBUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBU
            End Get
        End Property

        Public ReadOnly Property CANTIDAD_DIAS_TOPESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCANTIDAD_DIAS_TOPES
            End Get
        End Property

        Public ReadOnly Property EXISTE_RECIBOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEXISTE_RECIBO
            End Get
        End Property

        Public ReadOnly Property FECHA_INGRESOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHA_INGRESO
            End Get
        End Property

        Public ReadOnly Property FECHA_EGRESOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHA_EGRESO
            End Get
        End Property

        Public ReadOnly Property FECHA_PAGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHA_PAGO
            End Get
        End Property

        Public ReadOnly Property FORMA_PAGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFORMA_PAGO
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As PADRONRow
            Get
                Return CType(Me.Rows(index), PADRONRow)
            End Get
        End Property

        Public Event PADRONRowChanging As PADRONRowChangeEventHandler
        Public Event PADRONRowChanged As PADRONRowChangeEventHandler
        Public Event PADRONRowDeleting As PADRONRowChangeEventHandler
        Public Event PADRONRowDeleted As PADRONRowChangeEventHandler

        Public Overloads Sub AddPADRONRow(ByVal row As PADRONRow)
            Me.Rows.Add(row)
        End Sub

    End Class

    Partial Public Class PADRONRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePADRON = CType(Me.Table, PADRONDataTable)
        End Sub

        Public Property RENGLON() As Integer
            Get
                Try
                    Return CType(Me(Me.tablePADRON.RENGLONColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'RENGLON' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.RENGLONColumn) = value
            End Set
        End Property

        Public Property LEGAJO() As Long
            Get
                Try
                    Return CType(Me(Me.tablePADRON.LEGAJOColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'LEGAJO' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.LEGAJOColumn) = value
            End Set
        End Property

        Public Property CUIL() As String
            Get
                Try
                    Return CType(Me(Me.tablePADRON.CUILColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CUIL' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.CUILColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Try
                    Return CType(Me(Me.tablePADRON.NOMBREColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NOMBRE' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.NOMBREColumn) = value
            End Set
        End Property

        Public Property LOCALIDAD() As String
            Get
                Try
                    Return CType(Me(Me.tablePADRON.LOCALIDADColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'LOCALIDAD' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.LOCALIDADColumn) = value
            End Set
        End Property

        Public Property CONYUGE() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablePADRON.CONYUGEColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CONYUGE' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.CONYUGEColumn) = value
            End Set
        End Property

        Public Property CANTIDAD_HIJOS() As Short
            Get
                Try
                    Return CType(Me(Me.tablePADRON.CANTIDAD_HIJOSColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CANTIDAD_HIJOS' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.CANTIDAD_HIJOSColumn) = value
            End Set
        End Property

        Public Property CODIGO_SITUACION() As Short
            Get
                Try
                    Return CType(Me(Me.tablePADRON.CODIGO_SITUACIONColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_SITUACION' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.CODIGO_SITUACIONColumn) = value
            End Set
        End Property

        Public Property CODIGO_CONDICION() As Short
            Get
                Try
                    Return CType(Me(Me.tablePADRON.CODIGO_CONDICIONColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_CONDICION' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.CODIGO_CONDICIONColumn) = value
            End Set
        End Property

        Public Property CODIGO_ACTIVIDAD() As Short
            Get
                Try
                    Return CType(Me(Me.tablePADRON.CODIGO_ACTIVIDADColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_ACTIVIDAD' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.CODIGO_ACTIVIDADColumn) = value
            End Set
        End Property

        Public Property CODIGO_SINIESTRADO() As Short
            Get
                Try
                    Return CType(Me(Me.tablePADRON.CODIGO_SINIESTRADOColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_SINIESTRADO' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.CODIGO_SINIESTRADOColumn) = value
            End Set
        End Property

        Public Property CODIGO_ZONA() As Short
            Get
                Try
                    Return CType(Me(Me.tablePADRON.CODIGO_ZONAColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_ZONA' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.CODIGO_ZONAColumn) = value
            End Set
        End Property

        Public Property PORCENTAJE_APORTE_ADICIONAL_SS() As Decimal
            Get
                Try
                    Return CType(Me(Me.tablePADRON.PORCENTAJE_APORTE_ADICIONAL_SSColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PORCENTAJE_APORTE_ADICIONAL_SS' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.PORCENTAJE_APORTE_ADICIONAL_SSColumn) = value
            End Set
        End Property

        Public Property CODIGO_CONTRATACION() As Short
            Get
                Try
                    Return CType(Me(Me.tablePADRON.CODIGO_CONTRATACIONColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_CONTRATACION' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.CODIGO_CONTRATACIONColumn) = value
            End Set
        End Property

        Public Property CODIGO_OBRA_SOCIAL() As String
            Get
                Try
                    Return CType(Me(Me.tablePADRON.CODIGO_OBRA_SOCIALColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_OBRA_SOCIAL' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.CODIGO_OBRA_SOCIALColumn) = value
            End Set
        End Property

        Public Property CORRESPONDE_REDUCCION() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablePADRON.CORRESPONDE_REDUCCIONColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CORRESPONDE_REDUCCION' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.CORRESPONDE_REDUCCIONColumn) = value
            End Set
        End Property

        Public Property TIPO_SICOSS_OTROS_NO_IMPONIBLES() As Decimal
            Get
                Try
                    Return CType(Me(Me.tablePADRON.TIPO_SICOSS_OTROS_NO_IMPONIBLESColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TIPO_SICOSS_OTROS_NO_IMPONIBLES' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.TIPO_SICOSS_OTROS_NO_IMPONIBLESColumn) = value
            End Set
        End Property

        Public Property REMUNERACION_ESPERADA_9() As Decimal
            Get
                Try
                    Return CType(Me(Me.tablePADRON.REMUNERACION_ESPERADA_9Column), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_ESPERADA_9' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_ESPERADA_9Column) = value
            End Set
        End Property

        Public Property DEPENDENCIA() As String
            Get
                Try
                    Return CType(Me(Me.tablePADRON.DEPENDENCIAColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DEPENDENCIA' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.DEPENDENCIAColumn) = value
            End Set
        End Property

        Public Property CBU() As String
            Get
                Try
                    Return CType(Me(Me.tablePADRON.CBUColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CBU' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.CBUColumn) = value
            End Set
        End Property

        Public Property CANTIDAD_DIAS_TOPES() As Integer
            Get
                Try
                    Return CType(Me(Me.tablePADRON.CANTIDAD_DIAS_TOPESColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CANTIDAD_DIAS_TOPES' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.CANTIDAD_DIAS_TOPESColumn) = value
            End Set
        End Property

        Public Property EXISTE_RECIBO() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablePADRON.EXISTE_RECIBOColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'EXISTE_RECIBO' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.EXISTE_RECIBOColumn) = value
            End Set
        End Property

        Public Property FECHA_INGRESO() As Date
            Get
                Try
                    Return CType(Me(Me.tablePADRON.FECHA_INGRESOColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'FECHA_INGRESO' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.FECHA_INGRESOColumn) = value
            End Set
        End Property

        Public Property FECHA_EGRESO() As Object
            Get
                Try
                    Return CType(Me(Me.tablePADRON.FECHA_EGRESOColumn), Object)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'FECHA_EGRESO' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.FECHA_EGRESOColumn) = value
            End Set
        End Property

        Public Property FECHA_PAGO() As Date
            Get
                Try
                    Return CType(Me(Me.tablePADRON.FECHA_PAGOColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'FECHA_PAGO' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.FECHA_PAGOColumn) = value
            End Set
        End Property

        Public Property FORMA_PAGO() As Byte
            Get
                Try
                    Return CType(Me(Me.tablePADRON.FORMA_PAGOColumn), Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'FORMA_PAGO' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.FORMA_PAGOColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub PADRONRowChangeEventHandler(ByVal sender As Object, ByVal e As PADRONRowChangeEvent)

    Public Class PADRONRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As PADRONRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As PADRONRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PADRONRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Partial Public Class OBSERVACIONESDataTable
        Inherits Global.System.Data.TypedTableBase(Of OBSERVACIONESRow)

        Private columnRENGLON As Global.System.Data.DataColumn
        Private columnOBSERVACIONES As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "OBSERVACIONES"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public ReadOnly Property RENGLONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRENGLON
            End Get
        End Property

        Public ReadOnly Property OBSERVACIONESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOBSERVACIONES
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As OBSERVACIONESRow
            Get
                Return CType(Me.Rows(index), OBSERVACIONESRow)
            End Get
        End Property

        Public Event OBSERVACIONESRowChanging As OBSERVACIONESRowChangeEventHandler
        Public Event OBSERVACIONESRowChanged As OBSERVACIONESRowChangeEventHandler
        Public Event OBSERVACIONESRowDeleting As OBSERVACIONESRowChangeEventHandler
        Public Event OBSERVACIONESRowDeleted As OBSERVACIONESRowChangeEventHandler

        Public Overloads Sub AddOBSERVACIONESRow(ByVal row As OBSERVACIONESRow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnRENGLON = New Global.System.Data.DataColumn("RENGLON", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRENGLON)
            Me.columnOBSERVACIONES = New Global.System.Data.DataColumn("OBSERVACIONES", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOBSERVACIONES)
        End Sub

        Friend Sub InitVars()
            Me.columnRENGLON = MyBase.Columns("RENGLON")
            Me.columnOBSERVACIONES = MyBase.Columns("OBSERVACIONES")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As OBSERVACIONESDataTable = CType(MyBase.Clone, OBSERVACIONESDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New OBSERVACIONESDataTable()
        End Function

        Public Function NewOBSERVACIONESRow() As OBSERVACIONESRow
            Return CType(Me.NewRow, OBSERVACIONESRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New OBSERVACIONESRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(OBSERVACIONESRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent OBSERVACIONESRowChanged(Me, New OBSERVACIONESRowChangeEvent(CType(e.Row, OBSERVACIONESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent OBSERVACIONESRowChanging(Me, New OBSERVACIONESRowChangeEvent(CType(e.Row, OBSERVACIONESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent OBSERVACIONESRowDeleted(Me, New OBSERVACIONESRowChangeEvent(CType(e.Row, OBSERVACIONESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent OBSERVACIONESRowDeleting(Me, New OBSERVACIONESRowChangeEvent(CType(e.Row, OBSERVACIONESRow), e.Action))
        End Sub

    End Class

    Partial Public Class OBSERVACIONESRow
        Inherits Global.System.Data.DataRow

        Private tableOBSERVACIONES As OBSERVACIONESDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableOBSERVACIONES = CType(Me.Table, OBSERVACIONESDataTable)
        End Sub

        Public Property RENGLON() As Integer
            Get
                Try
                    Return CType(Me(Me.tableOBSERVACIONES.RENGLONColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'RENGLON' de la tabla 'OBSERVACIONES' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableOBSERVACIONES.RENGLONColumn) = value
            End Set
        End Property

        Public Property OBSERVACIONES() As String
            Get
                Try
                    Return CType(Me(Me.tableOBSERVACIONES.OBSERVACIONESColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'OBSERVACIONES' de la tabla 'OBSERVACIONES' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableOBSERVACIONES.OBSERVACIONESColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub OBSERVACIONESRowChangeEventHandler(ByVal sender As Object, ByVal e As OBSERVACIONESRowChangeEvent)

    Public Class OBSERVACIONESRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As OBSERVACIONESRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As OBSERVACIONESRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As OBSERVACIONESRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Partial Public Class LEGAJOSDataTable
        Inherits Global.System.Data.TypedTableBase(Of LEGAJOSRow)

        Private columnLEGAJO As Global.System.Data.DataColumn
        Private columnCUIL As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "LEGAJOS"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public ReadOnly Property LEGAJOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLEGAJO
            End Get
        End Property

        Public ReadOnly Property CUILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUIL
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As LEGAJOSRow
            Get
                Return CType(Me.Rows(index), LEGAJOSRow)
            End Get
        End Property

        Public Event LEGAJOSRowChanging As LEGAJOSRowChangeEventHandler
        Public Event LEGAJOSRowChanged As LEGAJOSRowChangeEventHandler
        Public Event LEGAJOSRowDeleting As LEGAJOSRowChangeEventHandler
        Public Event LEGAJOSRowDeleted As LEGAJOSRowChangeEventHandler

        Public Overloads Sub AddLEGAJOSRow(ByVal row As LEGAJOSRow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnCUIL = New Global.System.Data.DataColumn("CUIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUIL)
        End Sub

        Friend Sub InitVars()
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnCUIL = MyBase.Columns("CUIL")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As LEGAJOSDataTable = CType(MyBase.Clone, LEGAJOSDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New LEGAJOSDataTable()
        End Function

        Public Function NewLEGAJOSRow() As LEGAJOSRow
            Return CType(Me.NewRow, LEGAJOSRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New LEGAJOSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(LEGAJOSRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent LEGAJOSRowChanged(Me, New LEGAJOSRowChangeEvent(CType(e.Row, LEGAJOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent LEGAJOSRowChanging(Me, New LEGAJOSRowChangeEvent(CType(e.Row, LEGAJOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent LEGAJOSRowDeleted(Me, New LEGAJOSRowChangeEvent(CType(e.Row, LEGAJOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent LEGAJOSRowDeleting(Me, New LEGAJOSRowChangeEvent(CType(e.Row, LEGAJOSRow), e.Action))
        End Sub

    End Class

    Partial Public Class LEGAJOSRow
        Inherits Global.System.Data.DataRow

        Private tableLEGAJOS As LEGAJOSDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLEGAJOS = CType(Me.Table, LEGAJOSDataTable)
        End Sub

        Public Property LEGAJO() As Long
            Get
                Try
                    Return CType(Me(Me.tableLEGAJOS.LEGAJOColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'LEGAJO' de la tabla 'LEGAJOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLEGAJOS.LEGAJOColumn) = value
            End Set
        End Property

        Public Property CUIL() As String
            Get
                Try
                    Return CType(Me(Me.tableLEGAJOS.CUILColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CUIL' de la tabla 'LEGAJOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLEGAJOS.CUILColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub LEGAJOSRowChangeEventHandler(ByVal sender As Object, ByVal e As LEGAJOSRowChangeEvent)

    Public Class LEGAJOSRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As LEGAJOSRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As LEGAJOSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As LEGAJOSRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Partial Public Class RESUMENDataTable
        Inherits Global.System.Data.TypedTableBase(Of RESUMENRow)

        Private columnCONCEPTO As Global.System.Data.DataColumn
        Private columnTOTAL As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "RESUMEN"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public ReadOnly Property CONCEPTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONCEPTO
            End Get
        End Property

        Public ReadOnly Property TOTALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTAL
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As RESUMENRow
            Get
                Return CType(Me.Rows(index), RESUMENRow)
            End Get
        End Property

        Public Event RESUMENRowChanging As RESUMENRowChangeEventHandler
        Public Event RESUMENRowChanged As RESUMENRowChangeEventHandler
        Public Event RESUMENRowDeleting As RESUMENRowChangeEventHandler
        Public Event RESUMENRowDeleted As RESUMENRowChangeEventHandler

        Public Overloads Sub AddRESUMENRow(ByVal row As RESUMENRow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnCONCEPTO = New Global.System.Data.DataColumn("CONCEPTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONCEPTO)
            Me.columnTOTAL = New Global.System.Data.DataColumn("TOTAL", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTAL)
        End Sub

        Friend Sub InitVars()
            Me.columnCONCEPTO = MyBase.Columns("CONCEPTO")
            Me.columnTOTAL = MyBase.Columns("TOTAL")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RESUMENDataTable = CType(MyBase.Clone, RESUMENDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RESUMENDataTable()
        End Function

        Public Function NewRESUMENRow() As RESUMENRow
            Return CType(Me.NewRow, RESUMENRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RESUMENRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RESUMENRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent RESUMENRowChanged(Me, New RESUMENRowChangeEvent(CType(e.Row, RESUMENRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent RESUMENRowChanging(Me, New RESUMENRowChangeEvent(CType(e.Row, RESUMENRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent RESUMENRowDeleted(Me, New RESUMENRowChangeEvent(CType(e.Row, RESUMENRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent RESUMENRowDeleting(Me, New RESUMENRowChangeEvent(CType(e.Row, RESUMENRow), e.Action))
        End Sub

    End Class

    Partial Public Class RESUMENRow
        Inherits Global.System.Data.DataRow

        Private tableRESUMEN As RESUMENDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRESUMEN = CType(Me.Table, RESUMENDataTable)
        End Sub

        Public Property CONCEPTO() As String
            Get
                Try
                    Return CType(Me(Me.tableRESUMEN.CONCEPTOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CONCEPTO' de la tabla 'RESUMEN' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRESUMEN.CONCEPTOColumn) = value
            End Set
        End Property

        Public Property TOTAL() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRESUMEN.TOTALColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TOTAL' de la tabla 'RESUMEN' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRESUMEN.TOTALColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub RESUMENRowChangeEventHandler(ByVal sender As Object, ByVal e As RESUMENRowChangeEvent)

    Public Class RESUMENRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As RESUMENRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As RESUMENRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As RESUMENRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Partial Public Class LOGDataTable
        Inherits Global.System.Data.TypedTableBase(Of LOGRow)

        Private columnLEGAJO As Global.System.Data.DataColumn
        Private columnNOMBRE As Global.System.Data.DataColumn
        Private columnEVENTO As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "LOG"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public ReadOnly Property LEGAJOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLEGAJO
            End Get
        End Property

        Public ReadOnly Property NOMBREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOMBRE
            End Get
        End Property

        Public ReadOnly Property EVENTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEVENTO
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As LOGRow
            Get
                Return CType(Me.Rows(index), LOGRow)
            End Get
        End Property

        Public Event LOGRowChanging As LOGRowChangeEventHandler
        Public Event LOGRowChanged As LOGRowChangeEventHandler
        Public Event LOGRowDeleting As LOGRowChangeEventHandler
        Public Event LOGRowDeleted As LOGRowChangeEventHandler

        Public Overloads Sub AddLOGRow(ByVal row As LOGRow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnEVENTO = New Global.System.Data.DataColumn("EVENTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEVENTO)
        End Sub

        Friend Sub InitVars()
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnEVENTO = MyBase.Columns("EVENTO")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As LOGDataTable = CType(MyBase.Clone, LOGDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New LOGDataTable()
        End Function

        Public Function NewLOGRow() As LOGRow
            Return CType(Me.NewRow, LOGRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New LOGRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(LOGRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent LOGRowChanged(Me, New LOGRowChangeEvent(CType(e.Row, LOGRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent LOGRowChanging(Me, New LOGRowChangeEvent(CType(e.Row, LOGRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent LOGRowDeleted(Me, New LOGRowChangeEvent(CType(e.Row, LOGRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent LOGRowDeleting(Me, New LOGRowChangeEvent(CType(e.Row, LOGRow), e.Action))
        End Sub

    End Class

    Partial Public Class LOGRow
        Inherits Global.System.Data.DataRow

        Private tableLOG As LOGDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLOG = CType(Me.Table, LOGDataTable)
        End Sub

        Public Property LEGAJO() As Long
            Get
                Try
                    Return CType(Me(Me.tableLOG.LEGAJOColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'LEGAJO' de la tabla 'LOG' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLOG.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Try
                    Return CType(Me(Me.tableLOG.NOMBREColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NOMBRE' de la tabla 'LOG' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLOG.NOMBREColumn) = value
            End Set
        End Property

        Public Property EVENTO() As String
            Get
                Try
                    Return CType(Me(Me.tableLOG.EVENTOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'EVENTO' de la tabla 'LOG' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLOG.EVENTOColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub LOGRowChangeEventHandler(ByVal sender As Object, ByVal e As LOGRowChangeEvent)

    Public Class LOGRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As LOGRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As LOGRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As LOGRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

End Class
