Option Strict Off
Option Explicit On

' The DataSet itself, the REGISTROS931 members the other pieces leave out, and the LOG table.
Partial Public Class DataSetLISTADOS_SICOSS
    Inherits Global.System.Data.DataSet

    Private tableREGISTROS931 As REGISTROS931DataTable
    Private tableLOG As LOGDataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "DataSetLISTADOS_SICOSS"
        Me.tableREGISTROS931 = New REGISTROS931DataTable()
        MyBase.Tables.Add(Me.tableREGISTROS931)
        Me.tableLOG = New LOGDataTable()
        MyBase.Tables.Add(Me.tableLOG)
        Me.EndInit()
    End Sub

    Public ReadOnly Property REGISTROS931() As REGISTROS931DataTable
        Get
            Return Me.tableREGISTROS931
        End Get
    End Property

    Public ReadOnly Property LOG() As LOGDataTable
        Get
            Return Me.tableLOG
        End Get
    End Property

    Partial Public Class REGISTROS931DataTable
        Inherits Global.System.Data.TypedTableBase(Of REGISTROS931Row)

        Public Sub New()
            MyBase.New()
            Me.TableName = "REGISTROS931"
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

        Public ReadOnly Property DIAS_TRABAJADOS_MESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDIAS_TRABAJADOS_MES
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

        Public ReadOnly Property CBUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBU
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As REGISTROS931Row
            Get
                Return CType(Me.Rows(index), REGISTROS931Row)
            End Get
        End Property

        Public Event REGISTROS931RowChanging As REGISTROS931RowChangeEventHandler
        Public Event REGISTROS931RowChanged As REGISTROS931RowChangeEventHandler
        Public Event REGISTROS931RowDeleting As REGISTROS931RowChangeEventHandler
        Public Event REGISTROS931RowDeleted As REGISTROS931RowChangeEventHandler

        Public Overloads Sub AddREGISTROS931Row(ByVal row As REGISTROS931Row)
            Me.Rows.Add(row)
        End Sub

    End Class

    Partial Public Class REGISTROS931Row
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableREGISTROS931 = CType(Me.Table, REGISTROS931DataTable)
        End Sub

        Public Property RENGLON() As Integer
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS931.RENGLONColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'RENGLON' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.RENGLONColumn) = value
            End Set
        End Property

        Public Property LEGAJO() As Integer
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS931.LEGAJOColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'LEGAJO' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.LEGAJOColumn) = value
            End Set
        End Property

        Public Property CUIL() As String
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS931.CUILColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CUIL' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.CUILColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS931.NOMBREColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NOMBRE' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.NOMBREColumn) = value
            End Set
        End Property

        Public Property LOCALIDAD() As String
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS931.LOCALIDADColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'LOCALIDAD' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.LOCALIDADColumn) = value
            End Set
        End Property

        Public Property CONYUGE() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS931.CONYUGEColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CONYUGE' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.CONYUGEColumn) = value
            End Set
        End Property

        Public Property CANTIDAD_HIJOS() As Short
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS931.CANTIDAD_HIJOSColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CANTIDAD_HIJOS' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.CANTIDAD_HIJOSColumn) = value
            End Set
        End Property

        Public Property CODIGO_SITUACION() As Short
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS931.CODIGO_SITUACIONColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_SITUACION' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.CODIGO_SITUACIONColumn) = value
            End Set
        End Property

        Public Property CODIGO_CONDICION() As Short
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS931.CODIGO_CONDICIONColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_CONDICION' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.CODIGO_CONDICIONColumn) = value
            End Set
        End Property

        Public Property CODIGO_ACTIVIDAD() As Short
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS931.CODIGO_ACTIVIDADColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_ACTIVIDAD' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.CODIGO_ACTIVIDADColumn) = value
            End Set
        End Property

        Public Property VALIDO() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS931.VALIDOColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'VALIDO' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.VALIDOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_ERROR() As String
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS931.DESCRIPCION_ERRORColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DESCRIPCION_ERROR' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.DESCRIPCION_ERRORColumn) = value
            End Set
        End Property

        Public Property REMUNERATIVOS() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS931.REMUNERATIVOSColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERATIVOS' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERATIVOSColumn) = value
            End Set
        End Property

        Public Property DESCUENTO() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS931.DESCUENTOColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DESCUENTO' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.DESCUENTOColumn) = value
            End Set
        End Property

        Public Property SAC() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS931.SACColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'SAC' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.SACColumn) = value
            End Set
        End Property

        Public Property NO_REMUNERATIVOS() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS931.NO_REMUNERATIVOSColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NO_REMUNERATIVOS' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.NO_REMUNERATIVOSColumn) = value
            End Set
        End Property

        Public Property REDONDEO() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS931.REDONDEOColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REDONDEO' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REDONDEOColumn) = value
            End Set
        End Property

        Public Property NO_IMPONIBLE_INDEMNIZACIONES() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS931.NO_IMPONIBLE_INDEMNIZACIONESColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NO_IMPONIBLE_INDEMNIZACIONES' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.NO_IMPONIBLE_INDEMNIZACIONESColumn) = value
            End Set
        End Property

        Public Property TIPO_SICOSS_OTROS_NO_IMPONIBLES() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS931.TIPO_SICOSS_OTROS_NO_IMPONIBLESColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TIPO_SICOSS_OTROS_NO_IMPONIBLES' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.TIPO_SICOSS_OTROS_NO_IMPONIBLESColumn) = value
            End Set
        End Property

        Public Property REMUNERACION_ESPERADA_9() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_ESPERADA_9Column), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_ESPERADA_9' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_ESPERADA_9Column) = value
            End Set
        End Property

        Public Property CBU() As String
            Get
                Try
                    Return CType(Me(Me.tableREGISTROS931.CBUColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CBU' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.CBUColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub REGISTROS931RowChangeEventHandler(ByVal sender As Object, ByVal e As REGISTROS931RowChangeEvent)

    Public Class REGISTROS931RowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As REGISTROS931Row
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As REGISTROS931Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As REGISTROS931Row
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
