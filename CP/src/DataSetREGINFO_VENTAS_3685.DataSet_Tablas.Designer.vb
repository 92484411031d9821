''' <summary>
''' The parts of DataSetREGINFO_VENTAS_3685 its designer piece lacks: the data set's own tables, the sales-voucher
''' table's columns, rows and events, the header table's columns and the VAT-rate table (RG 3685 sales files).
''' </summary>
Partial Public Class DataSetREGINFO_VENTAS_3685
    Inherits Global.System.Data.DataSet

    Private tableREGINFO_CV_VENTAS_CBTE As REGINFO_CV_VENTAS_CBTEDataTable
    Private tableREGINFO_CV_CABECERA As REGINFO_CV_CABECERADataTable
    Private tableREGINFO_CV_VENTAS_ALICUOTAS As REGINFO_CV_VENTAS_ALICUOTASDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetREGINFO_VENTAS_3685"
        Me.tableREGINFO_CV_VENTAS_CBTE = New REGINFO_CV_VENTAS_CBTEDataTable()
        Me.Tables.Add(Me.tableREGINFO_CV_VENTAS_CBTE)
        Me.tableREGINFO_CV_CABECERA = New REGINFO_CV_CABECERADataTable()
        Me.Tables.Add(Me.tableREGINFO_CV_CABECERA)
        Me.tableREGINFO_CV_VENTAS_ALICUOTAS = New REGINFO_CV_VENTAS_ALICUOTASDataTable()
        Me.Tables.Add(Me.tableREGINFO_CV_VENTAS_ALICUOTAS)
    End Sub

    Public ReadOnly Property REGINFO_CV_VENTAS_CBTE() As REGINFO_CV_VENTAS_CBTEDataTable
        Get
            Return Me.tableREGINFO_CV_VENTAS_CBTE
        End Get
    End Property

    Public ReadOnly Property REGINFO_CV_CABECERA() As REGINFO_CV_CABECERADataTable
        Get
            Return Me.tableREGINFO_CV_CABECERA
        End Get
    End Property

    Public ReadOnly Property REGINFO_CV_VENTAS_ALICUOTAS() As REGINFO_CV_VENTAS_ALICUOTASDataTable
        Get
            Return Me.tableREGINFO_CV_VENTAS_ALICUOTAS
        End Get
    End Property

    Partial Public Class REGINFO_CV_VENTAS_CBTEDataTable

        Private columnREGISTRO As Global.System.Data.DataColumn
        Private columnSIGNO As Global.System.Data.DataColumn
        Private columnLETRA As Global.System.Data.DataColumn
        Private columnRENGLON As Global.System.Data.DataColumn
        Private columnFECHA_COMPROBANTE As Global.System.Data.DataColumn
        Private columnTIPO_COMPROBANTE_CP As Global.System.Data.DataColumn
        Private columnCODIGO_COMPROBANTE_AFIP As Global.System.Data.DataColumn
        Private columnPUNTO_VENTA As Global.System.Data.DataColumn
        Private columnNUMERO As Global.System.Data.DataColumn
        Private columnNUMERO_HASTA As Global.System.Data.DataColumn
        Private columnTIPO_DOCUMENTO_CP As Global.System.Data.DataColumn
        Private columnCODIGO_DOCUMENTO_AFIP As Global.System.Data.DataColumn
        Private columnNUMERO_DOCUMENTO As Global.System.Data.DataColumn
        Private columnNOMBRE As Global.System.Data.DataColumn
        Private columnIMPORTE_TOTAL As Global.System.Data.DataColumn
        Private columnIMPORTE_CONCEPTOS_NO_GRAVADOS As Global.System.Data.DataColumn
        Private columnPERCEPCION_NO_CATEGORIAZADOS As Global.System.Data.DataColumn
        Private columnIMPORTE_EXENTO As Global.System.Data.DataColumn
        Private columnPERCEPCION_IMPUESTO_NACIONAL As Global.System.Data.DataColumn
        Private columnPERCEPCION_INGRESOS_BRUTOS As Global.System.Data.DataColumn
        Private columnPERCEPCION_IMPUESTO_MUNICIPAL As Global.System.Data.DataColumn
        Private columnIMPUESTOS_INTERNOS As Global.System.Data.DataColumn
        Private columnCODIGO_MONEDA As Global.System.Data.DataColumn
        Private columnTIPO_CAMBIO As Global.System.Data.DataColumn
        Private columnCANTIDAD_ALICUITAS_IVA As Global.System.Data.DataColumn
        Private columnCODIGO_OPERACION As Global.System.Data.DataColumn
        Private columnOTROS_TRIBUTOS As Global.System.Data.DataColumn
        Private columnFECHA_VENCIMIENTO_PAGO As Global.System.Data.DataColumn

        Public Event REGINFO_CV_VENTAS_CBTERowChanging As REGINFO_CV_VENTAS_CBTERowChangeEventHandler
        Public Event REGINFO_CV_VENTAS_CBTERowChanged As REGINFO_CV_VENTAS_CBTERowChangeEventHandler
        Public Event REGINFO_CV_VENTAS_CBTERowDeleting As REGINFO_CV_VENTAS_CBTERowChangeEventHandler
        Public Event REGINFO_CV_VENTAS_CBTERowDeleted As REGINFO_CV_VENTAS_CBTERowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "REGINFO_CV_VENTAS_CBTE"
            Me.InitClass()
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As REGINFO_CV_VENTAS_CBTERow
            Get
                Return CType(Me.Rows(index), REGINFO_CV_VENTAS_CBTERow)
            End Get
        End Property

        Public Sub AddREGINFO_CV_VENTAS_CBTERow(ByVal row As REGINFO_CV_VENTAS_CBTERow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New REGINFO_CV_VENTAS_CBTEDataTable()
        End Function

        Public ReadOnly Property REGISTROColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREGISTRO
            End Get
        End Property

        Public ReadOnly Property SIGNOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSIGNO
            End Get
        End Property

        Public ReadOnly Property LETRAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLETRA
            End Get
        End Property

        Public ReadOnly Property RENGLONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRENGLON
            End Get
        End Property

        Public ReadOnly Property FECHA_COMPROBANTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHA_COMPROBANTE
            End Get
        End Property

        Public ReadOnly Property TIPO_COMPROBANTE_CPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO_COMPROBANTE_CP
            End Get
        End Property

        Public ReadOnly Property CODIGO_COMPROBANTE_AFIPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_COMPROBANTE_AFIP
            End Get
        End Property

        Public ReadOnly Property PUNTO_VENTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPUNTO_VENTA
            End Get
        End Property

        Public ReadOnly Property NUMEROColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMERO
            End Get
        End Property

        Public ReadOnly Property NUMERO_HASTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMERO_HASTA
            End Get
        End Property

        Public ReadOnly Property TIPO_DOCUMENTO_CPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO_DOCUMENTO_CP
            End Get
        End Property

        Public ReadOnly Property CODIGO_DOCUMENTO_AFIPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_DOCUMENTO_AFIP
            End Get
        End Property

        Public ReadOnly Property NUMERO_DOCUMENTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMERO_DOCUMENTO
            End Get
        End Property

        Public ReadOnly Property NOMBREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOMBRE
            End Get
        End Property

        Public ReadOnly Property IMPORTE_TOTALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPORTE_TOTAL
            End Get
        End Property

        Public ReadOnly Property IMPORTE_CONCEPTOS_NO_GRAVADOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPORTE_CONCEPTOS_NO_GRAVADOS
            End Get
        End Property

        Public ReadOnly Property PERCEPCION_NO_CATEGORIAZADOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPERCEPCION_NO_CATEGORIAZADOS
            End Get
        End Property

        Public ReadOnly Property IMPORTE_EXENTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPORTE_EXENTO
            End Get
        End Property

        Public ReadOnly Property PERCEPCION_IMPUESTO_NACIONALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPERCEPCION_IMPUESTO_NACIONAL
            End Get
        End Property

        Public ReadOnly Property PERCEPCION_INGRESOS_BRUTOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPERCEPCION_INGRESOS_BRUTOS
            End Get
        End Property

        Public ReadOnly Property PERCEPCION_IMPUESTO_MUNICIPALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPERCEPCION_IMPUESTO_MUNICIPAL
            End Get
        End Property

        Public ReadOnly Property IMPUESTOS_INTERNOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPUESTOS_INTERNOS
            End Get
        End Property

        Public ReadOnly Property CODIGO_MONEDAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_MONEDA
            End Get
        End Property

        Public ReadOnly Property TIPO_CAMBIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO_CAMBIO
            End Get
        End Property

        Public ReadOnly Property CANTIDAD_ALICUITAS_IVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCANTIDAD_ALICUITAS_IVA
            End Get
        End Property

        Public ReadOnly Property CODIGO_OPERACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_OPERACION
            End Get
        End Property

        Public ReadOnly Property OTROS_TRIBUTOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOTROS_TRIBUTOS
            End Get
        End Property

        Public ReadOnly Property FECHA_VENCIMIENTO_PAGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHA_VENCIMIENTO_PAGO
            End Get
        End Property
    End Class

    Public Delegate Sub REGINFO_CV_VENTAS_CBTERowChangeEventHandler(ByVal sender As Object, ByVal e As REGINFO_CV_VENTAS_CBTERowChangeEvent)

    Public Class REGINFO_CV_VENTAS_CBTERowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As REGINFO_CV_VENTAS_CBTERow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As REGINFO_CV_VENTAS_CBTERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As REGINFO_CV_VENTAS_CBTERow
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

    Partial Public Class REGINFO_CV_VENTAS_CBTERow
        Inherits Global.System.Data.DataRow

        Private tableREGINFO_CV_VENTAS_CBTE As REGINFO_CV_VENTAS_CBTEDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableREGINFO_CV_VENTAS_CBTE = CType(Me.Table, REGINFO_CV_VENTAS_CBTEDataTable)
        End Sub

        Public Property REGISTRO() As Integer
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.REGISTROColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.REGISTROColumn) = value
            End Set
        End Property

        Public Property SIGNO() As Integer
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.SIGNOColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.SIGNOColumn) = value
            End Set
        End Property

        Public Property LETRA() As String
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.LETRAColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.LETRAColumn) = value
            End Set
        End Property

        Public Property RENGLON() As Integer
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.RENGLONColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.RENGLONColumn) = value
            End Set
        End Property

        Public Property FECHA_COMPROBANTE() As Date
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.FECHA_COMPROBANTEColumn), Date)
            End Get
            Set(ByVal value As Date)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.FECHA_COMPROBANTEColumn) = value
            End Set
        End Property

        Public Property TIPO_COMPROBANTE_CP() As Integer
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.TIPO_COMPROBANTE_CPColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.TIPO_COMPROBANTE_CPColumn) = value
            End Set
        End Property

        Public Property CODIGO_COMPROBANTE_AFIP() As Short
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.CODIGO_COMPROBANTE_AFIPColumn), Short)
            End Get
            Set(ByVal value As Short)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.CODIGO_COMPROBANTE_AFIPColumn) = value
            End Set
        End Property

        Public Property PUNTO_VENTA() As Integer
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.PUNTO_VENTAColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.PUNTO_VENTAColumn) = value
            End Set
        End Property

        Public Property NUMERO() As Integer
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.NUMEROColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.NUMEROColumn) = value
            End Set
        End Property

        Public Property NUMERO_HASTA() As Integer
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.NUMERO_HASTAColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.NUMERO_HASTAColumn) = value
            End Set
        End Property

        Public Property TIPO_DOCUMENTO_CP() As Short
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.TIPO_DOCUMENTO_CPColumn), Short)
            End Get
            Set(ByVal value As Short)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.TIPO_DOCUMENTO_CPColumn) = value
            End Set
        End Property

        Public Property CODIGO_DOCUMENTO_AFIP() As Short
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.CODIGO_DOCUMENTO_AFIPColumn), Short)
            End Get
            Set(ByVal value As Short)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.CODIGO_DOCUMENTO_AFIPColumn) = value
            End Set
        End Property

        Public Property NUMERO_DOCUMENTO() As String
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.NUMERO_DOCUMENTOColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.NUMERO_DOCUMENTOColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.NOMBREColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.NOMBREColumn) = value
            End Set
        End Property

        Public Property IMPORTE_TOTAL() As Decimal
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.IMPORTE_TOTALColumn), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.IMPORTE_TOTALColumn) = value
            End Set
        End Property

        Public Property IMPORTE_CONCEPTOS_NO_GRAVADOS() As Decimal
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.IMPORTE_CONCEPTOS_NO_GRAVADOSColumn), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.IMPORTE_CONCEPTOS_NO_GRAVADOSColumn) = value
            End Set
        End Property

        Public Property PERCEPCION_NO_CATEGORIAZADOS() As Decimal
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.PERCEPCION_NO_CATEGORIAZADOSColumn), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.PERCEPCION_NO_CATEGORIAZADOSColumn) = value
            End Set
        End Property

        Public Property IMPORTE_EXENTO() As Decimal
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.IMPORTE_EXENTOColumn), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.IMPORTE_EXENTOColumn) = value
            End Set
        End Property

        Public Property PERCEPCION_IMPUESTO_NACIONAL() As Decimal
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.PERCEPCION_IMPUESTO_NACIONALColumn), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.PERCEPCION_IMPUESTO_NACIONALColumn) = value
            End Set
        End Property

        Public Property PERCEPCION_INGRESOS_BRUTOS() As Decimal
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.PERCEPCION_INGRESOS_BRUTOSColumn), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.PERCEPCION_INGRESOS_BRUTOSColumn) = value
            End Set
        End Property

        Public Property PERCEPCION_IMPUESTO_MUNICIPAL() As Decimal
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.PERCEPCION_IMPUESTO_MUNICIPALColumn), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.PERCEPCION_IMPUESTO_MUNICIPALColumn) = value
            End Set
        End Property

        Public Property IMPUESTOS_INTERNOS() As Decimal
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.IMPUESTOS_INTERNOSColumn), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.IMPUESTOS_INTERNOSColumn) = value
            End Set
        End Property

        Public Property CODIGO_MONEDA() As String
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.CODIGO_MONEDAColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.CODIGO_MONEDAColumn) = value
            End Set
        End Property

        Public Property TIPO_CAMBIO() As Decimal
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.TIPO_CAMBIOColumn), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.TIPO_CAMBIOColumn) = value
            End Set
        End Property

        Public Property CANTIDAD_ALICUITAS_IVA() As Byte
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.CANTIDAD_ALICUITAS_IVAColumn), Byte)
            End Get
            Set(ByVal value As Byte)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.CANTIDAD_ALICUITAS_IVAColumn) = value
            End Set
        End Property

        Public Property CODIGO_OPERACION() As String
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.CODIGO_OPERACIONColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.CODIGO_OPERACIONColumn) = value
            End Set
        End Property

        Public Property OTROS_TRIBUTOS() As Decimal
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.OTROS_TRIBUTOSColumn), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.OTROS_TRIBUTOSColumn) = value
            End Set
        End Property

        Public Property FECHA_VENCIMIENTO_PAGO() As Date
            Get
                Return CType(Me(Me.tableREGINFO_CV_VENTAS_CBTE.FECHA_VENCIMIENTO_PAGOColumn), Date)
            End Get
            Set(ByVal value As Date)
                Me(Me.tableREGINFO_CV_VENTAS_CBTE.FECHA_VENCIMIENTO_PAGOColumn) = value
            End Set
        End Property
    End Class

    Partial Public Class REGINFO_CV_CABECERADataTable
        Inherits Global.System.Data.TypedTableBase(Of REGINFO_CV_CABECERARow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "REGINFO_CV_CABECERA"
            Me.Columns.Add("CUIT_INFORMANTE", GetType(String))
            Me.Columns.Add("PERIODO", GetType(String))
            Me.Columns.Add("SECUENCIA", GetType(Short))
            Me.Columns.Add("SIN_MOVIMIENTO", GetType(String))
            Me.Columns.Add("PRORRATEAR_CREDITO_FISCAL_COMPUTABLE", GetType(String))
            Me.Columns.Add("TIPO_CREDITO_FISCAL_COMPUTABLE", GetType(Short))
            Me.Columns.Add("IMPORTE_CREDITO_FISCAL_GLOBAL", GetType(Decimal))
            Me.Columns.Add("IMPORTE_CREDITO_FISCAL_CON_ASIGNACION_DIRECTA", GetType(Decimal))
            Me.Columns.Add("IMPORTE_CREDITO_FISCAL_CON_PRORRATEO", GetType(Decimal))
            Me.Columns.Add("CREDITO_FISCAL_NO_COMPUTABLE_GLOBAL", GetType(Decimal))
            Me.Columns.Add("CREDITO_FISCAL_CONTRIBUCION_SEGURIDAD_SOCIAL_Y_OTROS", GetType(Decimal))
            Me.Columns.Add("CREDITO_FISCAL_COMPUTABLE_CONTRIBUCION_SEGURIDAD_SOCIAL_Y_OTROS", GetType(Decimal))
        End Sub

        Public Function NewREGINFO_CV_CABECERARow() As REGINFO_CV_CABECERARow
            Return CType(Me.NewRow(), REGINFO_CV_CABECERARow)
        End Function

        Public Sub AddREGINFO_CV_CABECERARow(ByVal row As REGINFO_CV_CABECERARow)
            Me.Rows.Add(row)
        End Sub

        Public ReadOnly Property CUIT_INFORMANTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("CUIT_INFORMANTE")
            End Get
        End Property

        Public ReadOnly Property PERIODOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("PERIODO")
            End Get
        End Property

        Public ReadOnly Property SECUENCIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("SECUENCIA")
            End Get
        End Property

        Public ReadOnly Property SIN_MOVIMIENTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("SIN_MOVIMIENTO")
            End Get
        End Property

        Public ReadOnly Property PRORRATEAR_CREDITO_FISCAL_COMPUTABLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("PRORRATEAR_CREDITO_FISCAL_COMPUTABLE")
            End Get
        End Property

        Public ReadOnly Property TIPO_CREDITO_FISCAL_COMPUTABLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("TIPO_CREDITO_FISCAL_COMPUTABLE")
            End Get
        End Property

        Public ReadOnly Property IMPORTE_CREDITO_FISCAL_GLOBALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("IMPORTE_CREDITO_FISCAL_GLOBAL")
            End Get
        End Property

        Public ReadOnly Property IMPORTE_CREDITO_FISCAL_CON_ASIGNACION_DIRECTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("IMPORTE_CREDITO_FISCAL_CON_ASIGNACION_DIRECTA")
            End Get
        End Property

        Public ReadOnly Property IMPORTE_CREDITO_FISCAL_CON_PRORRATEOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("IMPORTE_CREDITO_FISCAL_CON_PRORRATEO")
            End Get
        End Property

        Public ReadOnly Property CREDITO_FISCAL_NO_COMPUTABLE_GLOBALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("CREDITO_FISCAL_NO_COMPUTABLE_GLOBAL")
            End Get
        End Property

        Public ReadOnly Property CREDITO_FISCAL_CONTRIBUCION_SEGURIDAD_SOCIAL_Y_OTROSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("CREDITO_FISCAL_CONTRIBUCION_SEGURIDAD_SOCIAL_Y_OTROS")
            End Get
        End Property

        Public ReadOnly Property CREDITO_FISCAL_COMPUTABLE_CONTRIBUCION_SEGURIDAD_SOCIAL_Y_OTROSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("CREDITO_FISCAL_COMPUTABLE_CONTRIBUCION_SEGURIDAD_SOCIAL_Y_OTROS")
            End Get
        End Property

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New REGINFO_CV_CABECERADataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New REGINFO_CV_CABECERARow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(REGINFO_CV_CABECERARow)
        End Function
    End Class

    Partial Public Class REGINFO_CV_VENTAS_ALICUOTASDataTable
        Inherits Global.System.Data.TypedTableBase(Of REGINFO_CV_VENTAS_ALICUOTASRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "REGINFO_CV_VENTAS_ALICUOTAS"
            Me.Columns.Add("RENGLON", GetType(Integer))
            Me.Columns.Add("TIPO_COMPROBANTE_CP", GetType(Integer))
            Me.Columns.Add("CODIGO_COMPROBANTE_AFIP", GetType(Short))
            Me.Columns.Add("PUNTO_VENTA", GetType(Integer))
            Me.Columns.Add("NUMERO", GetType(Integer))
            Me.Columns.Add("IMPORTE_NETO_GRAVADO", GetType(Decimal))
            Me.Columns.Add("CODIGO_ALICUOTA_IVA", GetType(Short))
            Me.Columns.Add("IMPUESTO_LIQUIDADO", GetType(Decimal))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Function NewREGINFO_CV_VENTAS_ALICUOTASRow() As REGINFO_CV_VENTAS_ALICUOTASRow
            Return CType(Me.NewRow(), REGINFO_CV_VENTAS_ALICUOTASRow)
        End Function

        Public Sub AddREGINFO_CV_VENTAS_ALICUOTASRow(ByVal row As REGINFO_CV_VENTAS_ALICUOTASRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New REGINFO_CV_VENTAS_ALICUOTASDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New REGINFO_CV_VENTAS_ALICUOTASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(REGINFO_CV_VENTAS_ALICUOTASRow)
        End Function
    End Class

    Partial Public Class REGINFO_CV_VENTAS_ALICUOTASRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property RENGLON() As Integer
            Get
                Return CType(Me("RENGLON"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("RENGLON") = value
            End Set
        End Property

        Public Property TIPO_COMPROBANTE_CP() As Integer
            Get
                Return CType(Me("TIPO_COMPROBANTE_CP"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("TIPO_COMPROBANTE_CP") = value
            End Set
        End Property

        Public Property CODIGO_COMPROBANTE_AFIP() As Short
            Get
                Return CType(Me("CODIGO_COMPROBANTE_AFIP"), Short)
            End Get
            Set(ByVal value As Short)
                Me("CODIGO_COMPROBANTE_AFIP") = value
            End Set
        End Property

        Public Property PUNTO_VENTA() As Integer
            Get
                Return CType(Me("PUNTO_VENTA"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("PUNTO_VENTA") = value
            End Set
        End Property

        Public Property NUMERO() As Integer
            Get
                Return CType(Me("NUMERO"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NUMERO") = value
            End Set
        End Property

        Public Property IMPORTE_NETO_GRAVADO() As Decimal
            Get
                Return CType(Me("IMPORTE_NETO_GRAVADO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_NETO_GRAVADO") = value
            End Set
        End Property

        Public Property CODIGO_ALICUOTA_IVA() As Short
            Get
                Return CType(Me("CODIGO_ALICUOTA_IVA"), Short)
            End Get
            Set(ByVal value As Short)
                Me("CODIGO_ALICUOTA_IVA") = value
            End Set
        End Property

        Public Property IMPUESTO_LIQUIDADO() As Decimal
            Get
                Return CType(Me("IMPUESTO_LIQUIDADO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPUESTO_LIQUIDADO") = value
            End Set
        End Property
    End Class
End Class
