Option Strict Off
Option Explicit On

' Typed DataSet of the payroll listing that uses it, with the tables and columns its code reads and writes.
Partial Public Class DataSetSJ_Listados_movimientos_sicore
    Inherits Global.System.Data.DataSet

    Private tableSICORE As SICOREDataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "DataSetSJ_Listados_movimientos_sicore"
        Me.tableSICORE = New SICOREDataTable()
        MyBase.Tables.Add(Me.tableSICORE)
        Me.EndInit()
    End Sub

    Public ReadOnly Property SICORE() As SICOREDataTable
        Get
            Return Me.tableSICORE
        End Get
    End Property

    Partial Public Class SICOREDataTable
        Inherits Global.System.Data.TypedTableBase(Of SICORERow)

        Private columnGRID_RENGLON As Global.System.Data.DataColumn
        Private columnGRID_LEGAJO As Global.System.Data.DataColumn
        Private columnGRID_NOMBRE As Global.System.Data.DataColumn
        Private columnGRID_TIPO_RETENCION As Global.System.Data.DataColumn
        Private columnGRID_IMPORTE_RETENCION As Global.System.Data.DataColumn
        Private columnGRID_FECHA As Global.System.Data.DataColumn
        Private columnGRID_NUMERO_RECIBO As Global.System.Data.DataColumn
        Private columnCODIGO_COMPROBANTE As Global.System.Data.DataColumn
        Private columnFECHA_EMISION_COMPROBANTE As Global.System.Data.DataColumn
        Private columnNUMERO_COMPROBANTE As Global.System.Data.DataColumn
        Private columnIMPORTE_COMPROBANTE As Global.System.Data.DataColumn
        Private columnCODIGO_IMPUESTO As Global.System.Data.DataColumn
        Private columnCODIGO_REGIMEN As Global.System.Data.DataColumn
        Private columnCODIGO_OPERACION As Global.System.Data.DataColumn
        Private columnBASE_CALCULO As Global.System.Data.DataColumn
        Private columnFECHA_EMISION_RETENCION As Global.System.Data.DataColumn
        Private columnCODIGO_CONDICION As Global.System.Data.DataColumn
        Private columnRETENCION_SUSPENDIDOS As Global.System.Data.DataColumn
        Private columnIMPORTE_RETENCION As Global.System.Data.DataColumn
        Private columnPORCENTAJE_EXCLUSION As Global.System.Data.DataColumn
        Private columnFECHA_BOLETIN As Global.System.Data.DataColumn
        Private columnTIPO_DOCUMENTO As Global.System.Data.DataColumn
        Private columnNUMERO_DOCUMENTO As Global.System.Data.DataColumn
        Private columnNUMERO_CERTIFICADO_ORIGINAL As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "SICORE"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public ReadOnly Property GRID_RENGLONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGRID_RENGLON
            End Get
        End Property

        Public ReadOnly Property GRID_LEGAJOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGRID_LEGAJO
            End Get
        End Property

        Public ReadOnly Property GRID_NOMBREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGRID_NOMBRE
            End Get
        End Property

        Public ReadOnly Property GRID_TIPO_RETENCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGRID_TIPO_RETENCION
            End Get
        End Property

        Public ReadOnly Property GRID_IMPORTE_RETENCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGRID_IMPORTE_RETENCION
            End Get
        End Property

        Public ReadOnly Property GRID_FECHAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGRID_FECHA
            End Get
        End Property

        Public ReadOnly Property GRID_NUMERO_RECIBOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGRID_NUMERO_RECIBO
            End Get
        End Property

        Public ReadOnly Property CODIGO_COMPROBANTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_COMPROBANTE
            End Get
        End Property

        Public ReadOnly Property FECHA_EMISION_COMPROBANTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHA_EMISION_COMPROBANTE
            End Get
        End Property

        Public ReadOnly Property NUMERO_COMPROBANTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMERO_COMPROBANTE
            End Get
        End Property

        Public ReadOnly Property IMPORTE_COMPROBANTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPORTE_COMPROBANTE
            End Get
        End Property

        Public ReadOnly Property CODIGO_IMPUESTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_IMPUESTO
            End Get
        End Property

        Public ReadOnly Property CODIGO_REGIMENColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_REGIMEN
            End Get
        End Property

        Public ReadOnly Property CODIGO_OPERACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_OPERACION
            End Get
        End Property

        Public ReadOnly Property BASE_CALCULOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBASE_CALCULO
            End Get
        End Property

        Public ReadOnly Property FECHA_EMISION_RETENCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHA_EMISION_RETENCION
            End Get
        End Property

        Public ReadOnly Property CODIGO_CONDICIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_CONDICION
            End Get
        End Property

        Public ReadOnly Property RETENCION_SUSPENDIDOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRETENCION_SUSPENDIDOS
            End Get
        End Property

        Public ReadOnly Property IMPORTE_RETENCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPORTE_RETENCION
            End Get
        End Property

        Public ReadOnly Property PORCENTAJE_EXCLUSIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPORCENTAJE_EXCLUSION
            End Get
        End Property

        Public ReadOnly Property FECHA_BOLETINColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHA_BOLETIN
            End Get
        End Property

        Public ReadOnly Property TIPO_DOCUMENTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO_DOCUMENTO
            End Get
        End Property

        Public ReadOnly Property NUMERO_DOCUMENTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMERO_DOCUMENTO
            End Get
        End Property

        Public ReadOnly Property NUMERO_CERTIFICADO_ORIGINALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMERO_CERTIFICADO_ORIGINAL
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As SICORERow
            Get
                Return CType(Me.Rows(index), SICORERow)
            End Get
        End Property

        Public Event SICORERowChanging As SICORERowChangeEventHandler
        Public Event SICORERowChanged As SICORERowChangeEventHandler
        Public Event SICORERowDeleting As SICORERowChangeEventHandler
        Public Event SICORERowDeleted As SICORERowChangeEventHandler

        Public Overloads Sub AddSICORERow(ByVal row As SICORERow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnGRID_RENGLON = New Global.System.Data.DataColumn("GRID_RENGLON", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGRID_RENGLON)
            Me.columnGRID_LEGAJO = New Global.System.Data.DataColumn("GRID_LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGRID_LEGAJO)
            Me.columnGRID_NOMBRE = New Global.System.Data.DataColumn("GRID_NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGRID_NOMBRE)
            Me.columnGRID_TIPO_RETENCION = New Global.System.Data.DataColumn("GRID_TIPO_RETENCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGRID_TIPO_RETENCION)
            Me.columnGRID_IMPORTE_RETENCION = New Global.System.Data.DataColumn("GRID_IMPORTE_RETENCION", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGRID_IMPORTE_RETENCION)
            Me.columnGRID_FECHA = New Global.System.Data.DataColumn("GRID_FECHA", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGRID_FECHA)
            Me.columnGRID_NUMERO_RECIBO = New Global.System.Data.DataColumn("GRID_NUMERO_RECIBO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGRID_NUMERO_RECIBO)
            Me.columnCODIGO_COMPROBANTE = New Global.System.Data.DataColumn("CODIGO_COMPROBANTE", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_COMPROBANTE)
            Me.columnFECHA_EMISION_COMPROBANTE = New Global.System.Data.DataColumn("FECHA_EMISION_COMPROBANTE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFECHA_EMISION_COMPROBANTE)
            Me.columnNUMERO_COMPROBANTE = New Global.System.Data.DataColumn("NUMERO_COMPROBANTE", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMERO_COMPROBANTE)
            Me.columnIMPORTE_COMPROBANTE = New Global.System.Data.DataColumn("IMPORTE_COMPROBANTE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPORTE_COMPROBANTE)
            Me.columnCODIGO_IMPUESTO = New Global.System.Data.DataColumn("CODIGO_IMPUESTO", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_IMPUESTO)
            Me.columnCODIGO_REGIMEN = New Global.System.Data.DataColumn("CODIGO_REGIMEN", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_REGIMEN)
            Me.columnCODIGO_OPERACION = New Global.System.Data.DataColumn("CODIGO_OPERACION", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_OPERACION)
            Me.columnBASE_CALCULO = New Global.System.Data.DataColumn("BASE_CALCULO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBASE_CALCULO)
            Me.columnFECHA_EMISION_RETENCION = New Global.System.Data.DataColumn("FECHA_EMISION_RETENCION", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFECHA_EMISION_RETENCION)
            Me.columnCODIGO_CONDICION = New Global.System.Data.DataColumn("CODIGO_CONDICION", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_CONDICION)
            Me.columnRETENCION_SUSPENDIDOS = New Global.System.Data.DataColumn("RETENCION_SUSPENDIDOS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRETENCION_SUSPENDIDOS)
            Me.columnIMPORTE_RETENCION = New Global.System.Data.DataColumn("IMPORTE_RETENCION", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPORTE_RETENCION)
            Me.columnPORCENTAJE_EXCLUSION = New Global.System.Data.DataColumn("PORCENTAJE_EXCLUSION", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPORCENTAJE_EXCLUSION)
            Me.columnFECHA_BOLETIN = New Global.System.Data.DataColumn("FECHA_BOLETIN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFECHA_BOLETIN)
            Me.columnTIPO_DOCUMENTO = New Global.System.Data.DataColumn("TIPO_DOCUMENTO", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO_DOCUMENTO)
            Me.columnNUMERO_DOCUMENTO = New Global.System.Data.DataColumn("NUMERO_DOCUMENTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMERO_DOCUMENTO)
            Me.columnNUMERO_CERTIFICADO_ORIGINAL = New Global.System.Data.DataColumn("NUMERO_CERTIFICADO_ORIGINAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMERO_CERTIFICADO_ORIGINAL)
        End Sub

        Friend Sub InitVars()
            Me.columnGRID_RENGLON = MyBase.Columns("GRID_RENGLON")
            Me.columnGRID_LEGAJO = MyBase.Columns("GRID_LEGAJO")
            Me.columnGRID_NOMBRE = MyBase.Columns("GRID_NOMBRE")
            Me.columnGRID_TIPO_RETENCION = MyBase.Columns("GRID_TIPO_RETENCION")
            Me.columnGRID_IMPORTE_RETENCION = MyBase.Columns("GRID_IMPORTE_RETENCION")
            Me.columnGRID_FECHA = MyBase.Columns("GRID_FECHA")
            Me.columnGRID_NUMERO_RECIBO = MyBase.Columns("GRID_NUMERO_RECIBO")
            Me.columnCODIGO_COMPROBANTE = MyBase.Columns("CODIGO_COMPROBANTE")
            Me.columnFECHA_EMISION_COMPROBANTE = MyBase.Columns("FECHA_EMISION_COMPROBANTE")
            Me.columnNUMERO_COMPROBANTE = MyBase.Columns("NUMERO_COMPROBANTE")
            Me.columnIMPORTE_COMPROBANTE = MyBase.Columns("IMPORTE_COMPROBANTE")
            Me.columnCODIGO_IMPUESTO = MyBase.Columns("CODIGO_IMPUESTO")
            Me.columnCODIGO_REGIMEN = MyBase.Columns("CODIGO_REGIMEN")
            Me.columnCODIGO_OPERACION = MyBase.Columns("CODIGO_OPERACION")
            Me.columnBASE_CALCULO = MyBase.Columns("BASE_CALCULO")
            Me.columnFECHA_EMISION_RETENCION = MyBase.Columns("FECHA_EMISION_RETENCION")
            Me.columnCODIGO_CONDICION = MyBase.Columns("CODIGO_CONDICION")
            Me.columnRETENCION_SUSPENDIDOS = MyBase.Columns("RETENCION_SUSPENDIDOS")
            Me.columnIMPORTE_RETENCION = MyBase.Columns("IMPORTE_RETENCION")
            Me.columnPORCENTAJE_EXCLUSION = MyBase.Columns("PORCENTAJE_EXCLUSION")
            Me.columnFECHA_BOLETIN = MyBase.Columns("FECHA_BOLETIN")
            Me.columnTIPO_DOCUMENTO = MyBase.Columns("TIPO_DOCUMENTO")
            Me.columnNUMERO_DOCUMENTO = MyBase.Columns("NUMERO_DOCUMENTO")
            Me.columnNUMERO_CERTIFICADO_ORIGINAL = MyBase.Columns("NUMERO_CERTIFICADO_ORIGINAL")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SICOREDataTable = CType(MyBase.Clone, SICOREDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SICOREDataTable()
        End Function

        Public Function NewSICORERow() As SICORERow
            Return CType(Me.NewRow, SICORERow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SICORERow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SICORERow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent SICORERowChanged(Me, New SICORERowChangeEvent(CType(e.Row, SICORERow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent SICORERowChanging(Me, New SICORERowChangeEvent(CType(e.Row, SICORERow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent SICORERowDeleted(Me, New SICORERowChangeEvent(CType(e.Row, SICORERow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent SICORERowDeleting(Me, New SICORERowChangeEvent(CType(e.Row, SICORERow), e.Action))
        End Sub

    End Class

    Partial Public Class SICORERow
        Inherits Global.System.Data.DataRow

        Private tableSICORE As SICOREDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSICORE = CType(Me.Table, SICOREDataTable)
        End Sub

        Public Property GRID_RENGLON() As Integer
            Get
                Try
                    Return CType(Me(Me.tableSICORE.GRID_RENGLONColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'GRID_RENGLON' de la tabla 'SICORE' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSICORE.GRID_RENGLONColumn) = value
            End Set
        End Property

        Public Property GRID_LEGAJO() As Long
            Get
                Try
                    Return CType(Me(Me.tableSICORE.GRID_LEGAJOColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'GRID_LEGAJO' de la tabla 'SICORE' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSICORE.GRID_LEGAJOColumn) = value
            End Set
        End Property

        Public Property GRID_NOMBRE() As String
            Get
                Try
                    Return CType(Me(Me.tableSICORE.GRID_NOMBREColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'GRID_NOMBRE' de la tabla 'SICORE' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSICORE.GRID_NOMBREColumn) = value
            End Set
        End Property

        Public Property GRID_TIPO_RETENCION() As String
            Get
                Try
                    Return CType(Me(Me.tableSICORE.GRID_TIPO_RETENCIONColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'GRID_TIPO_RETENCION' de la tabla 'SICORE' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSICORE.GRID_TIPO_RETENCIONColumn) = value
            End Set
        End Property

        Public Property GRID_IMPORTE_RETENCION() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableSICORE.GRID_IMPORTE_RETENCIONColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'GRID_IMPORTE_RETENCION' de la tabla 'SICORE' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSICORE.GRID_IMPORTE_RETENCIONColumn) = value
            End Set
        End Property

        Public Property GRID_FECHA() As Date
            Get
                Try
                    Return CType(Me(Me.tableSICORE.GRID_FECHAColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'GRID_FECHA' de la tabla 'SICORE' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSICORE.GRID_FECHAColumn) = value
            End Set
        End Property

        Public Property GRID_NUMERO_RECIBO() As Long
            Get
                Try
                    Return CType(Me(Me.tableSICORE.GRID_NUMERO_RECIBOColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'GRID_NUMERO_RECIBO' de la tabla 'SICORE' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSICORE.GRID_NUMERO_RECIBOColumn) = value
            End Set
        End Property

        Public Property CODIGO_COMPROBANTE() As Short
            Get
                Try
                    Return CType(Me(Me.tableSICORE.CODIGO_COMPROBANTEColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_COMPROBANTE' de la tabla 'SICORE' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSICORE.CODIGO_COMPROBANTEColumn) = value
            End Set
        End Property

        Public Property FECHA_EMISION_COMPROBANTE() As Date
            Get
                Try
                    Return CType(Me(Me.tableSICORE.FECHA_EMISION_COMPROBANTEColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'FECHA_EMISION_COMPROBANTE' de la tabla 'SICORE' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSICORE.FECHA_EMISION_COMPROBANTEColumn) = value
            End Set
        End Property

        Public Property NUMERO_COMPROBANTE() As Long
            Get
                Try
                    Return CType(Me(Me.tableSICORE.NUMERO_COMPROBANTEColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NUMERO_COMPROBANTE' de la tabla 'SICORE' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSICORE.NUMERO_COMPROBANTEColumn) = value
            End Set
        End Property

        Public Property IMPORTE_COMPROBANTE() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableSICORE.IMPORTE_COMPROBANTEColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'IMPORTE_COMPROBANTE' de la tabla 'SICORE' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSICORE.IMPORTE_COMPROBANTEColumn) = value
            End Set
        End Property

        Public Property CODIGO_IMPUESTO() As Short
            Get
                Try
                    Return CType(Me(Me.tableSICORE.CODIGO_IMPUESTOColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_IMPUESTO' de la tabla 'SICORE' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSICORE.CODIGO_IMPUESTOColumn) = value
            End Set
        End Property

        Public Property CODIGO_REGIMEN() As Short
            Get
                Try
                    Return CType(Me(Me.tableSICORE.CODIGO_REGIMENColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_REGIMEN' de la tabla 'SICORE' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSICORE.CODIGO_REGIMENColumn) = value
            End Set
        End Property

        Public Property CODIGO_OPERACION() As Short
            Get
                Try
                    Return CType(Me(Me.tableSICORE.CODIGO_OPERACIONColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_OPERACION' de la tabla 'SICORE' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSICORE.CODIGO_OPERACIONColumn) = value
            End Set
        End Property

        Public Property BASE_CALCULO() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableSICORE.BASE_CALCULOColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'BASE_CALCULO' de la tabla 'SICORE' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSICORE.BASE_CALCULOColumn) = value
            End Set
        End Property

        Public Property FECHA_EMISION_RETENCION() As Date
            Get
                Try
                    Return CType(Me(Me.tableSICORE.FECHA_EMISION_RETENCIONColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'FECHA_EMISION_RETENCION' de la tabla 'SICORE' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSICORE.FECHA_EMISION_RETENCIONColumn) = value
            End Set
        End Property

        Public Property CODIGO_CONDICION() As Short
            Get
                Try
                    Return CType(Me(Me.tableSICORE.CODIGO_CONDICIONColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_CONDICION' de la tabla 'SICORE' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSICORE.CODIGO_CONDICIONColumn) = value
            End Set
        End Property

        Public Property RETENCION_SUSPENDIDOS() As String
            Get
                Try
                    Return CType(Me(Me.tableSICORE.RETENCION_SUSPENDIDOSColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'RETENCION_SUSPENDIDOS' de la tabla 'SICORE' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSICORE.RETENCION_SUSPENDIDOSColumn) = value
            End Set
        End Property

        Public Property IMPORTE_RETENCION() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableSICORE.IMPORTE_RETENCIONColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'IMPORTE_RETENCION' de la tabla 'SICORE' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSICORE.IMPORTE_RETENCIONColumn) = value
            End Set
        End Property

        Public Property PORCENTAJE_EXCLUSION() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableSICORE.PORCENTAJE_EXCLUSIONColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PORCENTAJE_EXCLUSION' de la tabla 'SICORE' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSICORE.PORCENTAJE_EXCLUSIONColumn) = value
            End Set
        End Property

        Public Property FECHA_BOLETIN() As String
            Get
                Try
                    Return CType(Me(Me.tableSICORE.FECHA_BOLETINColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'FECHA_BOLETIN' de la tabla 'SICORE' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSICORE.FECHA_BOLETINColumn) = value
            End Set
        End Property

        Public Property TIPO_DOCUMENTO() As Short
            Get
                Try
                    Return CType(Me(Me.tableSICORE.TIPO_DOCUMENTOColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TIPO_DOCUMENTO' de la tabla 'SICORE' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSICORE.TIPO_DOCUMENTOColumn) = value
            End Set
        End Property

        Public Property NUMERO_DOCUMENTO() As String
            Get
                Try
                    Return CType(Me(Me.tableSICORE.NUMERO_DOCUMENTOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NUMERO_DOCUMENTO' de la tabla 'SICORE' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSICORE.NUMERO_DOCUMENTOColumn) = value
            End Set
        End Property

        Public Property NUMERO_CERTIFICADO_ORIGINAL() As String
            Get
                Try
                    Return CType(Me(Me.tableSICORE.NUMERO_CERTIFICADO_ORIGINALColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NUMERO_CERTIFICADO_ORIGINAL' de la tabla 'SICORE' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSICORE.NUMERO_CERTIFICADO_ORIGINALColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub SICORERowChangeEventHandler(ByVal sender As Object, ByVal e As SICORERowChangeEvent)

    Public Class SICORERowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As SICORERow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As SICORERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As SICORERow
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
