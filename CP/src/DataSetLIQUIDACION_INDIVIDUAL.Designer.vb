Option Strict Off
Option Explicit On

' Typed DataSet of the payroll listing that uses it, with the tables and columns its code reads and writes.
Partial Public Class DataSetLIQUIDACION_INDIVIDUAL
    Inherits Global.System.Data.DataSet

    Private tableCONCEPTOS As CONCEPTOSDataTable
    Private tableDATAGRID As DATAGRIDDataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "DataSetLIQUIDACION_INDIVIDUAL"
        Me.tableCONCEPTOS = New CONCEPTOSDataTable()
        MyBase.Tables.Add(Me.tableCONCEPTOS)
        Me.tableDATAGRID = New DATAGRIDDataTable()
        MyBase.Tables.Add(Me.tableDATAGRID)
        Me.EndInit()
    End Sub

    Public ReadOnly Property CONCEPTOS() As CONCEPTOSDataTable
        Get
            Return Me.tableCONCEPTOS
        End Get
    End Property

    Public ReadOnly Property DATAGRID() As DATAGRIDDataTable
        Get
            Return Me.tableDATAGRID
        End Get
    End Property

    Partial Public Class CONCEPTOSDataTable
        Inherits Global.System.Data.TypedTableBase(Of CONCEPTOSRow)

        Private columnCODIGO As Global.System.Data.DataColumn
        Private columnDESCRIPCION As Global.System.Data.DataColumn
        Private columnTIPO As Global.System.Data.DataColumn
        Private columnIMPORTE As Global.System.Data.DataColumn
        Private columnPORCENTAJE As Global.System.Data.DataColumn
        Private columnPRECIO As Global.System.Data.DataColumn
        Private columnCANTIDAD As Global.System.Data.DataColumn
        Private columnMONTO As Global.System.Data.DataColumn
        Private columnPRINT_PORCENTAJE As Global.System.Data.DataColumn
        Private columnPRINT_PRECIO As Global.System.Data.DataColumn
        Private columnPRINT_CANTIDAD As Global.System.Data.DataColumn
        Private columnCALCULO_ACTIVO As Global.System.Data.DataColumn
        Private columnCALCULO_MONTO As Global.System.Data.DataColumn
        Private columnCALCULO_IMPORTE As Global.System.Data.DataColumn
        Private columnCALCULO_PORCENTAJE As Global.System.Data.DataColumn
        Private columnCALCULO_PRECIO As Global.System.Data.DataColumn
        Private columnCALCULO_CANTIDAD As Global.System.Data.DataColumn
        Private columnCALCULO_VALIDO As Global.System.Data.DataColumn
        Private columnTIPO_GANANCIAS As Global.System.Data.DataColumn
        Private columnPRORRATEAR_GANANCIAS As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "CONCEPTOS"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public ReadOnly Property CODIGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO
            End Get
        End Property

        Public ReadOnly Property DESCRIPCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION
            End Get
        End Property

        Public ReadOnly Property TIPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO
            End Get
        End Property

        Public ReadOnly Property IMPORTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPORTE
            End Get
        End Property

        Public ReadOnly Property PORCENTAJEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPORCENTAJE
            End Get
        End Property

        Public ReadOnly Property PRECIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRECIO
            End Get
        End Property

        Public ReadOnly Property CANTIDADColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCANTIDAD
            End Get
        End Property

        Public ReadOnly Property MONTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMONTO
            End Get
        End Property

        Public ReadOnly Property PRINT_PORCENTAJEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRINT_PORCENTAJE
            End Get
        End Property

        Public ReadOnly Property PRINT_PRECIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRINT_PRECIO
            End Get
        End Property

        Public ReadOnly Property PRINT_CANTIDADColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRINT_CANTIDAD
            End Get
        End Property

        Public ReadOnly Property CALCULO_ACTIVOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCALCULO_ACTIVO
            End Get
        End Property

        Public ReadOnly Property CALCULO_MONTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCALCULO_MONTO
            End Get
        End Property

        Public ReadOnly Property CALCULO_IMPORTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCALCULO_IMPORTE
            End Get
        End Property

        Public ReadOnly Property CALCULO_PORCENTAJEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCALCULO_PORCENTAJE
            End Get
        End Property

        Public ReadOnly Property CALCULO_PRECIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCALCULO_PRECIO
            End Get
        End Property

        Public ReadOnly Property CALCULO_CANTIDADColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCALCULO_CANTIDAD
            End Get
        End Property

        Public ReadOnly Property CALCULO_VALIDOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCALCULO_VALIDO
            End Get
        End Property

        Public ReadOnly Property TIPO_GANANCIASColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO_GANANCIAS
            End Get
        End Property

        Public ReadOnly Property PRORRATEAR_GANANCIASColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRORRATEAR_GANANCIAS
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As CONCEPTOSRow
            Get
                Return CType(Me.Rows(index), CONCEPTOSRow)
            End Get
        End Property

        Public Event CONCEPTOSRowChanging As CONCEPTOSRowChangeEventHandler
        Public Event CONCEPTOSRowChanged As CONCEPTOSRowChangeEventHandler
        Public Event CONCEPTOSRowDeleting As CONCEPTOSRowChangeEventHandler
        Public Event CONCEPTOSRowDeleted As CONCEPTOSRowChangeEventHandler

        Public Overloads Sub AddCONCEPTOSRow(ByVal row As CONCEPTOSRow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnCODIGO = New Global.System.Data.DataColumn("CODIGO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO)
            Me.columnDESCRIPCION = New Global.System.Data.DataColumn("DESCRIPCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION)
            Me.columnTIPO = New Global.System.Data.DataColumn("TIPO", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO)
            Me.columnIMPORTE = New Global.System.Data.DataColumn("IMPORTE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPORTE)
            Me.columnPORCENTAJE = New Global.System.Data.DataColumn("PORCENTAJE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPORCENTAJE)
            Me.columnPRECIO = New Global.System.Data.DataColumn("PRECIO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRECIO)
            Me.columnCANTIDAD = New Global.System.Data.DataColumn("CANTIDAD", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCANTIDAD)
            Me.columnMONTO = New Global.System.Data.DataColumn("MONTO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMONTO)
            Me.columnPRINT_PORCENTAJE = New Global.System.Data.DataColumn("PRINT_PORCENTAJE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRINT_PORCENTAJE)
            Me.columnPRINT_PRECIO = New Global.System.Data.DataColumn("PRINT_PRECIO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRINT_PRECIO)
            Me.columnPRINT_CANTIDAD = New Global.System.Data.DataColumn("PRINT_CANTIDAD", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRINT_CANTIDAD)
            Me.columnCALCULO_ACTIVO = New Global.System.Data.DataColumn("CALCULO_ACTIVO", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCALCULO_ACTIVO)
            Me.columnCALCULO_MONTO = New Global.System.Data.DataColumn("CALCULO_MONTO", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCALCULO_MONTO)
            Me.columnCALCULO_IMPORTE = New Global.System.Data.DataColumn("CALCULO_IMPORTE", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCALCULO_IMPORTE)
            Me.columnCALCULO_PORCENTAJE = New Global.System.Data.DataColumn("CALCULO_PORCENTAJE", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCALCULO_PORCENTAJE)
            Me.columnCALCULO_PRECIO = New Global.System.Data.DataColumn("CALCULO_PRECIO", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCALCULO_PRECIO)
            Me.columnCALCULO_CANTIDAD = New Global.System.Data.DataColumn("CALCULO_CANTIDAD", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCALCULO_CANTIDAD)
            Me.columnCALCULO_VALIDO = New Global.System.Data.DataColumn("CALCULO_VALIDO", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCALCULO_VALIDO)
            Me.columnTIPO_GANANCIAS = New Global.System.Data.DataColumn("TIPO_GANANCIAS", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO_GANANCIAS)
            Me.columnPRORRATEAR_GANANCIAS = New Global.System.Data.DataColumn("PRORRATEAR_GANANCIAS", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRORRATEAR_GANANCIAS)
        End Sub

        Friend Sub InitVars()
            Me.columnCODIGO = MyBase.Columns("CODIGO")
            Me.columnDESCRIPCION = MyBase.Columns("DESCRIPCION")
            Me.columnTIPO = MyBase.Columns("TIPO")
            Me.columnIMPORTE = MyBase.Columns("IMPORTE")
            Me.columnPORCENTAJE = MyBase.Columns("PORCENTAJE")
            Me.columnPRECIO = MyBase.Columns("PRECIO")
            Me.columnCANTIDAD = MyBase.Columns("CANTIDAD")
            Me.columnMONTO = MyBase.Columns("MONTO")
            Me.columnPRINT_PORCENTAJE = MyBase.Columns("PRINT_PORCENTAJE")
            Me.columnPRINT_PRECIO = MyBase.Columns("PRINT_PRECIO")
            Me.columnPRINT_CANTIDAD = MyBase.Columns("PRINT_CANTIDAD")
            Me.columnCALCULO_ACTIVO = MyBase.Columns("CALCULO_ACTIVO")
            Me.columnCALCULO_MONTO = MyBase.Columns("CALCULO_MONTO")
            Me.columnCALCULO_IMPORTE = MyBase.Columns("CALCULO_IMPORTE")
            Me.columnCALCULO_PORCENTAJE = MyBase.Columns("CALCULO_PORCENTAJE")
            Me.columnCALCULO_PRECIO = MyBase.Columns("CALCULO_PRECIO")
            Me.columnCALCULO_CANTIDAD = MyBase.Columns("CALCULO_CANTIDAD")
            Me.columnCALCULO_VALIDO = MyBase.Columns("CALCULO_VALIDO")
            Me.columnTIPO_GANANCIAS = MyBase.Columns("TIPO_GANANCIAS")
            Me.columnPRORRATEAR_GANANCIAS = MyBase.Columns("PRORRATEAR_GANANCIAS")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CONCEPTOSDataTable = CType(MyBase.Clone, CONCEPTOSDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CONCEPTOSDataTable()
        End Function

        Public Function NewCONCEPTOSRow() As CONCEPTOSRow
            Return CType(Me.NewRow, CONCEPTOSRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CONCEPTOSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CONCEPTOSRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent CONCEPTOSRowChanged(Me, New CONCEPTOSRowChangeEvent(CType(e.Row, CONCEPTOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent CONCEPTOSRowChanging(Me, New CONCEPTOSRowChangeEvent(CType(e.Row, CONCEPTOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent CONCEPTOSRowDeleted(Me, New CONCEPTOSRowChangeEvent(CType(e.Row, CONCEPTOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent CONCEPTOSRowDeleting(Me, New CONCEPTOSRowChangeEvent(CType(e.Row, CONCEPTOSRow), e.Action))
        End Sub

    End Class

    Partial Public Class CONCEPTOSRow
        Inherits Global.System.Data.DataRow

        Private tableCONCEPTOS As CONCEPTOSDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCONCEPTOS = CType(Me.Table, CONCEPTOSDataTable)
        End Sub

        Public Property CODIGO() As Integer
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.CODIGOColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.CODIGOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.DESCRIPCIONColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DESCRIPCION' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.DESCRIPCIONColumn) = value
            End Set
        End Property

        Public Property TIPO() As Byte
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.TIPOColumn), Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TIPO' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.TIPOColumn) = value
            End Set
        End Property

        Public Property IMPORTE() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.IMPORTEColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'IMPORTE' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.IMPORTEColumn) = value
            End Set
        End Property

        Public Property PORCENTAJE() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.PORCENTAJEColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PORCENTAJE' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.PORCENTAJEColumn) = value
            End Set
        End Property

        Public Property PRECIO() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.PRECIOColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PRECIO' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.PRECIOColumn) = value
            End Set
        End Property

        Public Property CANTIDAD() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.CANTIDADColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CANTIDAD' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.CANTIDADColumn) = value
            End Set
        End Property

        Public Property MONTO() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.MONTOColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'MONTO' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.MONTOColumn) = value
            End Set
        End Property

        Public Property PRINT_PORCENTAJE() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.PRINT_PORCENTAJEColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PRINT_PORCENTAJE' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.PRINT_PORCENTAJEColumn) = value
            End Set
        End Property

        Public Property PRINT_PRECIO() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.PRINT_PRECIOColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PRINT_PRECIO' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.PRINT_PRECIOColumn) = value
            End Set
        End Property

        Public Property PRINT_CANTIDAD() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.PRINT_CANTIDADColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PRINT_CANTIDAD' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.PRINT_CANTIDADColumn) = value
            End Set
        End Property

        Public Property CALCULO_ACTIVO() As Byte
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.CALCULO_ACTIVOColumn), Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CALCULO_ACTIVO' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.CALCULO_ACTIVOColumn) = value
            End Set
        End Property

        Public Property CALCULO_MONTO() As Byte
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.CALCULO_MONTOColumn), Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CALCULO_MONTO' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.CALCULO_MONTOColumn) = value
            End Set
        End Property

        Public Property CALCULO_IMPORTE() As Byte
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.CALCULO_IMPORTEColumn), Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CALCULO_IMPORTE' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.CALCULO_IMPORTEColumn) = value
            End Set
        End Property

        Public Property CALCULO_PORCENTAJE() As Byte
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.CALCULO_PORCENTAJEColumn), Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CALCULO_PORCENTAJE' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.CALCULO_PORCENTAJEColumn) = value
            End Set
        End Property

        Public Property CALCULO_PRECIO() As Byte
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.CALCULO_PRECIOColumn), Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CALCULO_PRECIO' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.CALCULO_PRECIOColumn) = value
            End Set
        End Property

        Public Property CALCULO_CANTIDAD() As Byte
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.CALCULO_CANTIDADColumn), Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CALCULO_CANTIDAD' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.CALCULO_CANTIDADColumn) = value
            End Set
        End Property

        Public Property CALCULO_VALIDO() As Byte
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.CALCULO_VALIDOColumn), Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CALCULO_VALIDO' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.CALCULO_VALIDOColumn) = value
            End Set
        End Property

        Public Property TIPO_GANANCIAS() As Short
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.TIPO_GANANCIASColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TIPO_GANANCIAS' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.TIPO_GANANCIASColumn) = value
            End Set
        End Property

        Public Property PRORRATEAR_GANANCIAS() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.PRORRATEAR_GANANCIASColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PRORRATEAR_GANANCIAS' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.PRORRATEAR_GANANCIASColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub CONCEPTOSRowChangeEventHandler(ByVal sender As Object, ByVal e As CONCEPTOSRowChangeEvent)

    Public Class CONCEPTOSRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As CONCEPTOSRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As CONCEPTOSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As CONCEPTOSRow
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

    Partial Public Class DATAGRIDDataTable
        Inherits Global.System.Data.TypedTableBase(Of DATAGRIDRow)

        Private columnORDEN As Global.System.Data.DataColumn
        Private columnCODIGO As Global.System.Data.DataColumn
        Private columnDESCRIPCION As Global.System.Data.DataColumn
        Private columnCANTIDAD_IMPRESA As Global.System.Data.DataColumn
        Private columnPRECIO_IMPRESO As Global.System.Data.DataColumn
        Private columnREMUNERATIVOS As Global.System.Data.DataColumn
        Private columnNO_REMUNERATIVOS As Global.System.Data.DataColumn
        Private columnASIGNACIONES_FAMILIARES As Global.System.Data.DataColumn
        Private columnRETENCIONES As Global.System.Data.DataColumn
        Private columnCONTRIBUCIONES As Global.System.Data.DataColumn
        Private columnOTROS As Global.System.Data.DataColumn
        Private columnIMPORTE As Global.System.Data.DataColumn
        Private columnPORCENTAJE As Global.System.Data.DataColumn
        Private columnPRECIO As Global.System.Data.DataColumn
        Private columnCANTIDAD As Global.System.Data.DataColumn
        Private columnCALCULO_ACTIVO As Global.System.Data.DataColumn
        Private columnCALCULO_MONTO As Global.System.Data.DataColumn
        Private columnCALCULO_IMPORTE As Global.System.Data.DataColumn
        Private columnCALCULO_PORCENTAJE As Global.System.Data.DataColumn
        Private columnCALCULO_PRECIO As Global.System.Data.DataColumn
        Private columnCALCULO_CANTIDAD As Global.System.Data.DataColumn
        Private columnCALCULO_VALIDO As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "DATAGRID"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public ReadOnly Property ORDENColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnORDEN
            End Get
        End Property

        Public ReadOnly Property CODIGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO
            End Get
        End Property

        Public ReadOnly Property DESCRIPCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION
            End Get
        End Property

        Public ReadOnly Property CANTIDAD_IMPRESAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCANTIDAD_IMPRESA
            End Get
        End Property

        Public ReadOnly Property PRECIO_IMPRESOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRECIO_IMPRESO
            End Get
        End Property

        Public ReadOnly Property REMUNERATIVOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERATIVOS
            End Get
        End Property

        Public ReadOnly Property NO_REMUNERATIVOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNO_REMUNERATIVOS
            End Get
        End Property

        Public ReadOnly Property ASIGNACIONES_FAMILIARESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnASIGNACIONES_FAMILIARES
            End Get
        End Property

        Public ReadOnly Property RETENCIONESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRETENCIONES
            End Get
        End Property

        Public ReadOnly Property CONTRIBUCIONESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONTRIBUCIONES
            End Get
        End Property

        Public ReadOnly Property OTROSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOTROS
            End Get
        End Property

        Public ReadOnly Property IMPORTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPORTE
            End Get
        End Property

        Public ReadOnly Property PORCENTAJEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPORCENTAJE
            End Get
        End Property

        Public ReadOnly Property PRECIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRECIO
            End Get
        End Property

        Public ReadOnly Property CANTIDADColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCANTIDAD
            End Get
        End Property

        Public ReadOnly Property CALCULO_ACTIVOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCALCULO_ACTIVO
            End Get
        End Property

        Public ReadOnly Property CALCULO_MONTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCALCULO_MONTO
            End Get
        End Property

        Public ReadOnly Property CALCULO_IMPORTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCALCULO_IMPORTE
            End Get
        End Property

        Public ReadOnly Property CALCULO_PORCENTAJEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCALCULO_PORCENTAJE
            End Get
        End Property

        Public ReadOnly Property CALCULO_PRECIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCALCULO_PRECIO
            End Get
        End Property

        Public ReadOnly Property CALCULO_CANTIDADColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCALCULO_CANTIDAD
            End Get
        End Property

        Public ReadOnly Property CALCULO_VALIDOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCALCULO_VALIDO
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As DATAGRIDRow
            Get
                Return CType(Me.Rows(index), DATAGRIDRow)
            End Get
        End Property

        Public Event DATAGRIDRowChanging As DATAGRIDRowChangeEventHandler
        Public Event DATAGRIDRowChanged As DATAGRIDRowChangeEventHandler
        Public Event DATAGRIDRowDeleting As DATAGRIDRowChangeEventHandler
        Public Event DATAGRIDRowDeleted As DATAGRIDRowChangeEventHandler

        Public Overloads Sub AddDATAGRIDRow(ByVal row As DATAGRIDRow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnORDEN = New Global.System.Data.DataColumn("ORDEN", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnORDEN)
            Me.columnCODIGO = New Global.System.Data.DataColumn("CODIGO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO)
            Me.columnDESCRIPCION = New Global.System.Data.DataColumn("DESCRIPCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION)
            Me.columnCANTIDAD_IMPRESA = New Global.System.Data.DataColumn("CANTIDAD_IMPRESA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCANTIDAD_IMPRESA)
            Me.columnPRECIO_IMPRESO = New Global.System.Data.DataColumn("PRECIO_IMPRESO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRECIO_IMPRESO)
            Me.columnREMUNERATIVOS = New Global.System.Data.DataColumn("REMUNERATIVOS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERATIVOS)
            Me.columnNO_REMUNERATIVOS = New Global.System.Data.DataColumn("NO_REMUNERATIVOS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNO_REMUNERATIVOS)
            Me.columnASIGNACIONES_FAMILIARES = New Global.System.Data.DataColumn("ASIGNACIONES_FAMILIARES", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnASIGNACIONES_FAMILIARES)
            Me.columnRETENCIONES = New Global.System.Data.DataColumn("RETENCIONES", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRETENCIONES)
            Me.columnCONTRIBUCIONES = New Global.System.Data.DataColumn("CONTRIBUCIONES", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONTRIBUCIONES)
            Me.columnOTROS = New Global.System.Data.DataColumn("OTROS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOTROS)
            Me.columnIMPORTE = New Global.System.Data.DataColumn("IMPORTE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPORTE)
            Me.columnPORCENTAJE = New Global.System.Data.DataColumn("PORCENTAJE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPORCENTAJE)
            Me.columnPRECIO = New Global.System.Data.DataColumn("PRECIO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRECIO)
            Me.columnCANTIDAD = New Global.System.Data.DataColumn("CANTIDAD", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCANTIDAD)
            Me.columnCALCULO_ACTIVO = New Global.System.Data.DataColumn("CALCULO_ACTIVO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCALCULO_ACTIVO)
            Me.columnCALCULO_MONTO = New Global.System.Data.DataColumn("CALCULO_MONTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCALCULO_MONTO)
            Me.columnCALCULO_IMPORTE = New Global.System.Data.DataColumn("CALCULO_IMPORTE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCALCULO_IMPORTE)
            Me.columnCALCULO_PORCENTAJE = New Global.System.Data.DataColumn("CALCULO_PORCENTAJE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCALCULO_PORCENTAJE)
            Me.columnCALCULO_PRECIO = New Global.System.Data.DataColumn("CALCULO_PRECIO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCALCULO_PRECIO)
            Me.columnCALCULO_CANTIDAD = New Global.System.Data.DataColumn("CALCULO_CANTIDAD", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCALCULO_CANTIDAD)
            Me.columnCALCULO_VALIDO = New Global.System.Data.DataColumn("CALCULO_VALIDO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCALCULO_VALIDO)
        End Sub

        Friend Sub InitVars()
            Me.columnORDEN = MyBase.Columns("ORDEN")
            Me.columnCODIGO = MyBase.Columns("CODIGO")
            Me.columnDESCRIPCION = MyBase.Columns("DESCRIPCION")
            Me.columnCANTIDAD_IMPRESA = MyBase.Columns("CANTIDAD_IMPRESA")
            Me.columnPRECIO_IMPRESO = MyBase.Columns("PRECIO_IMPRESO")
            Me.columnREMUNERATIVOS = MyBase.Columns("REMUNERATIVOS")
            Me.columnNO_REMUNERATIVOS = MyBase.Columns("NO_REMUNERATIVOS")
            Me.columnASIGNACIONES_FAMILIARES = MyBase.Columns("ASIGNACIONES_FAMILIARES")
            Me.columnRETENCIONES = MyBase.Columns("RETENCIONES")
            Me.columnCONTRIBUCIONES = MyBase.Columns("CONTRIBUCIONES")
            Me.columnOTROS = MyBase.Columns("OTROS")
            Me.columnIMPORTE = MyBase.Columns("IMPORTE")
            Me.columnPORCENTAJE = MyBase.Columns("PORCENTAJE")
            Me.columnPRECIO = MyBase.Columns("PRECIO")
            Me.columnCANTIDAD = MyBase.Columns("CANTIDAD")
            Me.columnCALCULO_ACTIVO = MyBase.Columns("CALCULO_ACTIVO")
            Me.columnCALCULO_MONTO = MyBase.Columns("CALCULO_MONTO")
            Me.columnCALCULO_IMPORTE = MyBase.Columns("CALCULO_IMPORTE")
            Me.columnCALCULO_PORCENTAJE = MyBase.Columns("CALCULO_PORCENTAJE")
            Me.columnCALCULO_PRECIO = MyBase.Columns("CALCULO_PRECIO")
            Me.columnCALCULO_CANTIDAD = MyBase.Columns("CALCULO_CANTIDAD")
            Me.columnCALCULO_VALIDO = MyBase.Columns("CALCULO_VALIDO")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DATAGRIDDataTable = CType(MyBase.Clone, DATAGRIDDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DATAGRIDDataTable()
        End Function

        Public Function NewDATAGRIDRow() As DATAGRIDRow
            Return CType(Me.NewRow, DATAGRIDRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DATAGRIDRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DATAGRIDRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent DATAGRIDRowChanged(Me, New DATAGRIDRowChangeEvent(CType(e.Row, DATAGRIDRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DATAGRIDRowChanging(Me, New DATAGRIDRowChangeEvent(CType(e.Row, DATAGRIDRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent DATAGRIDRowDeleted(Me, New DATAGRIDRowChangeEvent(CType(e.Row, DATAGRIDRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent DATAGRIDRowDeleting(Me, New DATAGRIDRowChangeEvent(CType(e.Row, DATAGRIDRow), e.Action))
        End Sub

    End Class

    Partial Public Class DATAGRIDRow
        Inherits Global.System.Data.DataRow

        Private tableDATAGRID As DATAGRIDDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDATAGRID = CType(Me.Table, DATAGRIDDataTable)
        End Sub

        Public Property ORDEN() As Long
            Get
                Try
                    Return CType(Me(Me.tableDATAGRID.ORDENColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ORDEN' de la tabla 'DATAGRID' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDATAGRID.ORDENColumn) = value
            End Set
        End Property

        Public Property CODIGO() As Integer
            Get
                Try
                    Return CType(Me(Me.tableDATAGRID.CODIGOColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO' de la tabla 'DATAGRID' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDATAGRID.CODIGOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Try
                    Return CType(Me(Me.tableDATAGRID.DESCRIPCIONColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DESCRIPCION' de la tabla 'DATAGRID' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDATAGRID.DESCRIPCIONColumn) = value
            End Set
        End Property

        Public Property CANTIDAD_IMPRESA() As String
            Get
                Try
                    Return CType(Me(Me.tableDATAGRID.CANTIDAD_IMPRESAColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CANTIDAD_IMPRESA' de la tabla 'DATAGRID' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDATAGRID.CANTIDAD_IMPRESAColumn) = value
            End Set
        End Property

        Public Property PRECIO_IMPRESO() As String
            Get
                Try
                    Return CType(Me(Me.tableDATAGRID.PRECIO_IMPRESOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PRECIO_IMPRESO' de la tabla 'DATAGRID' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDATAGRID.PRECIO_IMPRESOColumn) = value
            End Set
        End Property

        Public Property REMUNERATIVOS() As String
            Get
                Try
                    Return CType(Me(Me.tableDATAGRID.REMUNERATIVOSColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERATIVOS' de la tabla 'DATAGRID' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDATAGRID.REMUNERATIVOSColumn) = value
            End Set
        End Property

        Public Property NO_REMUNERATIVOS() As String
            Get
                Try
                    Return CType(Me(Me.tableDATAGRID.NO_REMUNERATIVOSColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NO_REMUNERATIVOS' de la tabla 'DATAGRID' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDATAGRID.NO_REMUNERATIVOSColumn) = value
            End Set
        End Property

        Public Property ASIGNACIONES_FAMILIARES() As String
            Get
                Try
                    Return CType(Me(Me.tableDATAGRID.ASIGNACIONES_FAMILIARESColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ASIGNACIONES_FAMILIARES' de la tabla 'DATAGRID' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDATAGRID.ASIGNACIONES_FAMILIARESColumn) = value
            End Set
        End Property

        Public Property RETENCIONES() As String
            Get
                Try
                    Return CType(Me(Me.tableDATAGRID.RETENCIONESColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'RETENCIONES' de la tabla 'DATAGRID' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDATAGRID.RETENCIONESColumn) = value
            End Set
        End Property

        Public Property CONTRIBUCIONES() As String
            Get
                Try
                    Return CType(Me(Me.tableDATAGRID.CONTRIBUCIONESColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CONTRIBUCIONES' de la tabla 'DATAGRID' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDATAGRID.CONTRIBUCIONESColumn) = value
            End Set
        End Property

        Public Property OTROS() As String
            Get
                Try
                    Return CType(Me(Me.tableDATAGRID.OTROSColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'OTROS' de la tabla 'DATAGRID' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDATAGRID.OTROSColumn) = value
            End Set
        End Property

        Public Property IMPORTE() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableDATAGRID.IMPORTEColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'IMPORTE' de la tabla 'DATAGRID' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDATAGRID.IMPORTEColumn) = value
            End Set
        End Property

        Public Property PORCENTAJE() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableDATAGRID.PORCENTAJEColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PORCENTAJE' de la tabla 'DATAGRID' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDATAGRID.PORCENTAJEColumn) = value
            End Set
        End Property

        Public Property PRECIO() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableDATAGRID.PRECIOColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PRECIO' de la tabla 'DATAGRID' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDATAGRID.PRECIOColumn) = value
            End Set
        End Property

        Public Property CANTIDAD() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableDATAGRID.CANTIDADColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CANTIDAD' de la tabla 'DATAGRID' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDATAGRID.CANTIDADColumn) = value
            End Set
        End Property

        Public Property CALCULO_ACTIVO() As String
            Get
                Try
                    Return CType(Me(Me.tableDATAGRID.CALCULO_ACTIVOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CALCULO_ACTIVO' de la tabla 'DATAGRID' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDATAGRID.CALCULO_ACTIVOColumn) = value
            End Set
        End Property

        Public Property CALCULO_MONTO() As String
            Get
                Try
                    Return CType(Me(Me.tableDATAGRID.CALCULO_MONTOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CALCULO_MONTO' de la tabla 'DATAGRID' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDATAGRID.CALCULO_MONTOColumn) = value
            End Set
        End Property

        Public Property CALCULO_IMPORTE() As String
            Get
                Try
                    Return CType(Me(Me.tableDATAGRID.CALCULO_IMPORTEColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CALCULO_IMPORTE' de la tabla 'DATAGRID' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDATAGRID.CALCULO_IMPORTEColumn) = value
            End Set
        End Property

        Public Property CALCULO_PORCENTAJE() As String
            Get
                Try
                    Return CType(Me(Me.tableDATAGRID.CALCULO_PORCENTAJEColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CALCULO_PORCENTAJE' de la tabla 'DATAGRID' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDATAGRID.CALCULO_PORCENTAJEColumn) = value
            End Set
        End Property

        Public Property CALCULO_PRECIO() As String
            Get
                Try
                    Return CType(Me(Me.tableDATAGRID.CALCULO_PRECIOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CALCULO_PRECIO' de la tabla 'DATAGRID' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDATAGRID.CALCULO_PRECIOColumn) = value
            End Set
        End Property

        Public Property CALCULO_CANTIDAD() As String
            Get
                Try
                    Return CType(Me(Me.tableDATAGRID.CALCULO_CANTIDADColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CALCULO_CANTIDAD' de la tabla 'DATAGRID' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDATAGRID.CALCULO_CANTIDADColumn) = value
            End Set
        End Property

        Public Property CALCULO_VALIDO() As String
            Get
                Try
                    Return CType(Me(Me.tableDATAGRID.CALCULO_VALIDOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CALCULO_VALIDO' de la tabla 'DATAGRID' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDATAGRID.CALCULO_VALIDOColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub DATAGRIDRowChangeEventHandler(ByVal sender As Object, ByVal e As DATAGRIDRowChangeEvent)

    Public Class DATAGRIDRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As DATAGRIDRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As DATAGRIDRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As DATAGRIDRow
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
