Option Strict Off
Option Explicit On

' Typed DataSet of the payroll listing that uses it, with the tables and columns its code reads and writes.
Partial Public Class DataSetSJ_Listados_movimientos_totales_generales
    Inherits Global.System.Data.DataSet

    Private tableTOTALES_GENERALES As TOTALES_GENERALESDataTable
    Private tableRECIBOS As RECIBOSDataTable
    Private tablePLANILLAS As PLANILLASDataTable
    Private tableAREAS As AREASDataTable
    Private tableCATEGORIAS As CATEGORIASDataTable
    Private tableSITUACIONES_REVISTA As SITUACIONES_REVISTADataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "DataSetSJ_Listados_movimientos_totales_generales"
        Me.tableTOTALES_GENERALES = New TOTALES_GENERALESDataTable()
        MyBase.Tables.Add(Me.tableTOTALES_GENERALES)
        Me.tableRECIBOS = New RECIBOSDataTable()
        MyBase.Tables.Add(Me.tableRECIBOS)
        Me.tablePLANILLAS = New PLANILLASDataTable()
        MyBase.Tables.Add(Me.tablePLANILLAS)
        Me.tableAREAS = New AREASDataTable()
        MyBase.Tables.Add(Me.tableAREAS)
        Me.tableCATEGORIAS = New CATEGORIASDataTable()
        MyBase.Tables.Add(Me.tableCATEGORIAS)
        Me.tableSITUACIONES_REVISTA = New SITUACIONES_REVISTADataTable()
        MyBase.Tables.Add(Me.tableSITUACIONES_REVISTA)
        Me.EndInit()
    End Sub

    Public ReadOnly Property TOTALES_GENERALES() As TOTALES_GENERALESDataTable
        Get
            Return Me.tableTOTALES_GENERALES
        End Get
    End Property

    Public ReadOnly Property RECIBOS() As RECIBOSDataTable
        Get
            Return Me.tableRECIBOS
        End Get
    End Property

    Public ReadOnly Property PLANILLAS() As PLANILLASDataTable
        Get
            Return Me.tablePLANILLAS
        End Get
    End Property

    Public ReadOnly Property AREAS() As AREASDataTable
        Get
            Return Me.tableAREAS
        End Get
    End Property

    Public ReadOnly Property CATEGORIAS() As CATEGORIASDataTable
        Get
            Return Me.tableCATEGORIAS
        End Get
    End Property

    Public ReadOnly Property SITUACIONES_REVISTA() As SITUACIONES_REVISTADataTable
        Get
            Return Me.tableSITUACIONES_REVISTA
        End Get
    End Property

    Partial Public Class TOTALES_GENERALESDataTable
        Inherits Global.System.Data.TypedTableBase(Of TOTALES_GENERALESRow)

        Private columnORDEN As Global.System.Data.DataColumn
        Private columnCODIGO As Global.System.Data.DataColumn
        Private columnDESCRIPCION As Global.System.Data.DataColumn
        Private columnCANTIDAD As Global.System.Data.DataColumn
        Private columnREMUNERATIVO As Global.System.Data.DataColumn
        Private columnSAC As Global.System.Data.DataColumn
        Private columnNO_REMUNERATIVO As Global.System.Data.DataColumn
        Private columnASIGNACION_FAMILIAR As Global.System.Data.DataColumn
        Private columnRETENCION As Global.System.Data.DataColumn
        Private columnCONTRIBUCION As Global.System.Data.DataColumn
        Private columnPROVISION_SAC As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "TOTALES_GENERALES"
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

        Public ReadOnly Property CANTIDADColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCANTIDAD
            End Get
        End Property

        Public ReadOnly Property REMUNERATIVOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERATIVO
            End Get
        End Property

        Public ReadOnly Property SACColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSAC
            End Get
        End Property

        Public ReadOnly Property NO_REMUNERATIVOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNO_REMUNERATIVO
            End Get
        End Property

        Public ReadOnly Property ASIGNACION_FAMILIARColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnASIGNACION_FAMILIAR
            End Get
        End Property

        Public ReadOnly Property RETENCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRETENCION
            End Get
        End Property

        Public ReadOnly Property CONTRIBUCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONTRIBUCION
            End Get
        End Property

        Public ReadOnly Property PROVISION_SACColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPROVISION_SAC
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As TOTALES_GENERALESRow
            Get
                Return CType(Me.Rows(index), TOTALES_GENERALESRow)
            End Get
        End Property

        Public Event TOTALES_GENERALESRowChanging As TOTALES_GENERALESRowChangeEventHandler
        Public Event TOTALES_GENERALESRowChanged As TOTALES_GENERALESRowChangeEventHandler
        Public Event TOTALES_GENERALESRowDeleting As TOTALES_GENERALESRowChangeEventHandler
        Public Event TOTALES_GENERALESRowDeleted As TOTALES_GENERALESRowChangeEventHandler

        Public Overloads Sub AddTOTALES_GENERALESRow(ByVal row As TOTALES_GENERALESRow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnORDEN = New Global.System.Data.DataColumn("ORDEN", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnORDEN)
            Me.columnCODIGO = New Global.System.Data.DataColumn("CODIGO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO)
            Me.columnDESCRIPCION = New Global.System.Data.DataColumn("DESCRIPCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION)
            Me.columnCANTIDAD = New Global.System.Data.DataColumn("CANTIDAD", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCANTIDAD)
            Me.columnREMUNERATIVO = New Global.System.Data.DataColumn("REMUNERATIVO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERATIVO)
            Me.columnSAC = New Global.System.Data.DataColumn("SAC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSAC)
            Me.columnNO_REMUNERATIVO = New Global.System.Data.DataColumn("NO_REMUNERATIVO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNO_REMUNERATIVO)
            Me.columnASIGNACION_FAMILIAR = New Global.System.Data.DataColumn("ASIGNACION_FAMILIAR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnASIGNACION_FAMILIAR)
            Me.columnRETENCION = New Global.System.Data.DataColumn("RETENCION", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRETENCION)
            Me.columnCONTRIBUCION = New Global.System.Data.DataColumn("CONTRIBUCION", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONTRIBUCION)
            Me.columnPROVISION_SAC = New Global.System.Data.DataColumn("PROVISION_SAC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPROVISION_SAC)
        End Sub

        Friend Sub InitVars()
            Me.columnORDEN = MyBase.Columns("ORDEN")
            Me.columnCODIGO = MyBase.Columns("CODIGO")
            Me.columnDESCRIPCION = MyBase.Columns("DESCRIPCION")
            Me.columnCANTIDAD = MyBase.Columns("CANTIDAD")
            Me.columnREMUNERATIVO = MyBase.Columns("REMUNERATIVO")
            Me.columnSAC = MyBase.Columns("SAC")
            Me.columnNO_REMUNERATIVO = MyBase.Columns("NO_REMUNERATIVO")
            Me.columnASIGNACION_FAMILIAR = MyBase.Columns("ASIGNACION_FAMILIAR")
            Me.columnRETENCION = MyBase.Columns("RETENCION")
            Me.columnCONTRIBUCION = MyBase.Columns("CONTRIBUCION")
            Me.columnPROVISION_SAC = MyBase.Columns("PROVISION_SAC")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TOTALES_GENERALESDataTable = CType(MyBase.Clone, TOTALES_GENERALESDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TOTALES_GENERALESDataTable()
        End Function

        Public Function NewTOTALES_GENERALESRow() As TOTALES_GENERALESRow
            Return CType(Me.NewRow, TOTALES_GENERALESRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TOTALES_GENERALESRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TOTALES_GENERALESRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TOTALES_GENERALESRowChanged(Me, New TOTALES_GENERALESRowChangeEvent(CType(e.Row, TOTALES_GENERALESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TOTALES_GENERALESRowChanging(Me, New TOTALES_GENERALESRowChangeEvent(CType(e.Row, TOTALES_GENERALESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TOTALES_GENERALESRowDeleted(Me, New TOTALES_GENERALESRowChangeEvent(CType(e.Row, TOTALES_GENERALESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TOTALES_GENERALESRowDeleting(Me, New TOTALES_GENERALESRowChangeEvent(CType(e.Row, TOTALES_GENERALESRow), e.Action))
        End Sub

    End Class

    Partial Public Class TOTALES_GENERALESRow
        Inherits Global.System.Data.DataRow

        Private tableTOTALES_GENERALES As TOTALES_GENERALESDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTOTALES_GENERALES = CType(Me.Table, TOTALES_GENERALESDataTable)
        End Sub

        Public Property ORDEN() As Long
            Get
                Try
                    Return CType(Me(Me.tableTOTALES_GENERALES.ORDENColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ORDEN' de la tabla 'TOTALES_GENERALES' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTOTALES_GENERALES.ORDENColumn) = value
            End Set
        End Property

        Public Property CODIGO() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTOTALES_GENERALES.CODIGOColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO' de la tabla 'TOTALES_GENERALES' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTOTALES_GENERALES.CODIGOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Try
                    Return CType(Me(Me.tableTOTALES_GENERALES.DESCRIPCIONColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DESCRIPCION' de la tabla 'TOTALES_GENERALES' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTOTALES_GENERALES.DESCRIPCIONColumn) = value
            End Set
        End Property

        Public Property CANTIDAD() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableTOTALES_GENERALES.CANTIDADColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CANTIDAD' de la tabla 'TOTALES_GENERALES' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTOTALES_GENERALES.CANTIDADColumn) = value
            End Set
        End Property

        Public Property REMUNERATIVO() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableTOTALES_GENERALES.REMUNERATIVOColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERATIVO' de la tabla 'TOTALES_GENERALES' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTOTALES_GENERALES.REMUNERATIVOColumn) = value
            End Set
        End Property

        Public Property SAC() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableTOTALES_GENERALES.SACColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'SAC' de la tabla 'TOTALES_GENERALES' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTOTALES_GENERALES.SACColumn) = value
            End Set
        End Property

        Public Property NO_REMUNERATIVO() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableTOTALES_GENERALES.NO_REMUNERATIVOColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NO_REMUNERATIVO' de la tabla 'TOTALES_GENERALES' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTOTALES_GENERALES.NO_REMUNERATIVOColumn) = value
            End Set
        End Property

        Public Property ASIGNACION_FAMILIAR() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableTOTALES_GENERALES.ASIGNACION_FAMILIARColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ASIGNACION_FAMILIAR' de la tabla 'TOTALES_GENERALES' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTOTALES_GENERALES.ASIGNACION_FAMILIARColumn) = value
            End Set
        End Property

        Public Property RETENCION() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableTOTALES_GENERALES.RETENCIONColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'RETENCION' de la tabla 'TOTALES_GENERALES' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTOTALES_GENERALES.RETENCIONColumn) = value
            End Set
        End Property

        Public Property CONTRIBUCION() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableTOTALES_GENERALES.CONTRIBUCIONColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CONTRIBUCION' de la tabla 'TOTALES_GENERALES' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTOTALES_GENERALES.CONTRIBUCIONColumn) = value
            End Set
        End Property

        Public Property PROVISION_SAC() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableTOTALES_GENERALES.PROVISION_SACColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PROVISION_SAC' de la tabla 'TOTALES_GENERALES' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTOTALES_GENERALES.PROVISION_SACColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub TOTALES_GENERALESRowChangeEventHandler(ByVal sender As Object, ByVal e As TOTALES_GENERALESRowChangeEvent)

    Public Class TOTALES_GENERALESRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As TOTALES_GENERALESRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As TOTALES_GENERALESRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As TOTALES_GENERALESRow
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

    Partial Public Class RECIBOSDataTable
        Inherits Global.System.Data.TypedTableBase(Of RECIBOSRow)

        Private columnLEGAJO As Global.System.Data.DataColumn
        Private columnNOMBRE As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "RECIBOS"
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

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As RECIBOSRow
            Get
                Return CType(Me.Rows(index), RECIBOSRow)
            End Get
        End Property

        Public Event RECIBOSRowChanging As RECIBOSRowChangeEventHandler
        Public Event RECIBOSRowChanged As RECIBOSRowChangeEventHandler
        Public Event RECIBOSRowDeleting As RECIBOSRowChangeEventHandler
        Public Event RECIBOSRowDeleted As RECIBOSRowChangeEventHandler

        Public Overloads Sub AddRECIBOSRow(ByVal row As RECIBOSRow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
        End Sub

        Friend Sub InitVars()
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RECIBOSDataTable = CType(MyBase.Clone, RECIBOSDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RECIBOSDataTable()
        End Function

        Public Function NewRECIBOSRow() As RECIBOSRow
            Return CType(Me.NewRow, RECIBOSRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RECIBOSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RECIBOSRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent RECIBOSRowChanged(Me, New RECIBOSRowChangeEvent(CType(e.Row, RECIBOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent RECIBOSRowChanging(Me, New RECIBOSRowChangeEvent(CType(e.Row, RECIBOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent RECIBOSRowDeleted(Me, New RECIBOSRowChangeEvent(CType(e.Row, RECIBOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent RECIBOSRowDeleting(Me, New RECIBOSRowChangeEvent(CType(e.Row, RECIBOSRow), e.Action))
        End Sub

    End Class

    Partial Public Class RECIBOSRow
        Inherits Global.System.Data.DataRow

        Private tableRECIBOS As RECIBOSDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRECIBOS = CType(Me.Table, RECIBOSDataTable)
        End Sub

        Public Property LEGAJO() As Long
            Get
                Try
                    Return CType(Me(Me.tableRECIBOS.LEGAJOColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'LEGAJO' de la tabla 'RECIBOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBOS.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Try
                    Return CType(Me(Me.tableRECIBOS.NOMBREColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NOMBRE' de la tabla 'RECIBOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBOS.NOMBREColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub RECIBOSRowChangeEventHandler(ByVal sender As Object, ByVal e As RECIBOSRowChangeEvent)

    Public Class RECIBOSRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As RECIBOSRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As RECIBOSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As RECIBOSRow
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

    Partial Public Class PLANILLASDataTable
        Inherits Global.System.Data.TypedTableBase(Of PLANILLASRow)

        Private columnCODIGO_AREA As Global.System.Data.DataColumn
        Private columnNUMERO_PLANILLA As Global.System.Data.DataColumn
        Private columnCODIGO As Global.System.Data.DataColumn
        Private columnDESCRIPCION As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "PLANILLAS"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public ReadOnly Property CODIGO_AREAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_AREA
            End Get
        End Property

        Public ReadOnly Property NUMERO_PLANILLAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMERO_PLANILLA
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

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As PLANILLASRow
            Get
                Return CType(Me.Rows(index), PLANILLASRow)
            End Get
        End Property

        Public Event PLANILLASRowChanging As PLANILLASRowChangeEventHandler
        Public Event PLANILLASRowChanged As PLANILLASRowChangeEventHandler
        Public Event PLANILLASRowDeleting As PLANILLASRowChangeEventHandler
        Public Event PLANILLASRowDeleted As PLANILLASRowChangeEventHandler

        Public Overloads Sub AddPLANILLASRow(ByVal row As PLANILLASRow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnCODIGO_AREA = New Global.System.Data.DataColumn("CODIGO_AREA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_AREA)
            Me.columnNUMERO_PLANILLA = New Global.System.Data.DataColumn("NUMERO_PLANILLA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMERO_PLANILLA)
            Me.columnCODIGO = New Global.System.Data.DataColumn("CODIGO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO)
            Me.columnDESCRIPCION = New Global.System.Data.DataColumn("DESCRIPCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION)
        End Sub

        Friend Sub InitVars()
            Me.columnCODIGO_AREA = MyBase.Columns("CODIGO_AREA")
            Me.columnNUMERO_PLANILLA = MyBase.Columns("NUMERO_PLANILLA")
            Me.columnCODIGO = MyBase.Columns("CODIGO")
            Me.columnDESCRIPCION = MyBase.Columns("DESCRIPCION")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PLANILLASDataTable = CType(MyBase.Clone, PLANILLASDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PLANILLASDataTable()
        End Function

        Public Function NewPLANILLASRow() As PLANILLASRow
            Return CType(Me.NewRow, PLANILLASRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PLANILLASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PLANILLASRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent PLANILLASRowChanged(Me, New PLANILLASRowChangeEvent(CType(e.Row, PLANILLASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent PLANILLASRowChanging(Me, New PLANILLASRowChangeEvent(CType(e.Row, PLANILLASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent PLANILLASRowDeleted(Me, New PLANILLASRowChangeEvent(CType(e.Row, PLANILLASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent PLANILLASRowDeleting(Me, New PLANILLASRowChangeEvent(CType(e.Row, PLANILLASRow), e.Action))
        End Sub

    End Class

    Partial Public Class PLANILLASRow
        Inherits Global.System.Data.DataRow

        Private tablePLANILLAS As PLANILLASDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePLANILLAS = CType(Me.Table, PLANILLASDataTable)
        End Sub

        Public Property CODIGO_AREA() As Integer
            Get
                Try
                    Return CType(Me(Me.tablePLANILLAS.CODIGO_AREAColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_AREA' de la tabla 'PLANILLAS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePLANILLAS.CODIGO_AREAColumn) = value
            End Set
        End Property

        Public Property NUMERO_PLANILLA() As Integer
            Get
                Try
                    Return CType(Me(Me.tablePLANILLAS.NUMERO_PLANILLAColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NUMERO_PLANILLA' de la tabla 'PLANILLAS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePLANILLAS.NUMERO_PLANILLAColumn) = value
            End Set
        End Property

        Public Property CODIGO() As Integer
            Get
                Try
                    Return CType(Me(Me.tablePLANILLAS.CODIGOColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO' de la tabla 'PLANILLAS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePLANILLAS.CODIGOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Try
                    Return CType(Me(Me.tablePLANILLAS.DESCRIPCIONColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DESCRIPCION' de la tabla 'PLANILLAS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePLANILLAS.DESCRIPCIONColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub PLANILLASRowChangeEventHandler(ByVal sender As Object, ByVal e As PLANILLASRowChangeEvent)

    Public Class PLANILLASRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As PLANILLASRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As PLANILLASRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PLANILLASRow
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

    Partial Public Class AREASDataTable
        Inherits Global.System.Data.TypedTableBase(Of AREASRow)

        Private columnCODIGO As Global.System.Data.DataColumn
        Private columnDESCRIPCION As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "AREAS"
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

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As AREASRow
            Get
                Return CType(Me.Rows(index), AREASRow)
            End Get
        End Property

        Public Event AREASRowChanging As AREASRowChangeEventHandler
        Public Event AREASRowChanged As AREASRowChangeEventHandler
        Public Event AREASRowDeleting As AREASRowChangeEventHandler
        Public Event AREASRowDeleted As AREASRowChangeEventHandler

        Public Overloads Sub AddAREASRow(ByVal row As AREASRow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnCODIGO = New Global.System.Data.DataColumn("CODIGO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO)
            Me.columnDESCRIPCION = New Global.System.Data.DataColumn("DESCRIPCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION)
        End Sub

        Friend Sub InitVars()
            Me.columnCODIGO = MyBase.Columns("CODIGO")
            Me.columnDESCRIPCION = MyBase.Columns("DESCRIPCION")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AREASDataTable = CType(MyBase.Clone, AREASDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AREASDataTable()
        End Function

        Public Function NewAREASRow() As AREASRow
            Return CType(Me.NewRow, AREASRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AREASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AREASRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent AREASRowChanged(Me, New AREASRowChangeEvent(CType(e.Row, AREASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AREASRowChanging(Me, New AREASRowChangeEvent(CType(e.Row, AREASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AREASRowDeleted(Me, New AREASRowChangeEvent(CType(e.Row, AREASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AREASRowDeleting(Me, New AREASRowChangeEvent(CType(e.Row, AREASRow), e.Action))
        End Sub

    End Class

    Partial Public Class AREASRow
        Inherits Global.System.Data.DataRow

        Private tableAREAS As AREASDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAREAS = CType(Me.Table, AREASDataTable)
        End Sub

        Public Property CODIGO() As Integer
            Get
                Try
                    Return CType(Me(Me.tableAREAS.CODIGOColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO' de la tabla 'AREAS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAREAS.CODIGOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Try
                    Return CType(Me(Me.tableAREAS.DESCRIPCIONColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DESCRIPCION' de la tabla 'AREAS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAREAS.DESCRIPCIONColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub AREASRowChangeEventHandler(ByVal sender As Object, ByVal e As AREASRowChangeEvent)

    Public Class AREASRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As AREASRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As AREASRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As AREASRow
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

    Partial Public Class CATEGORIASDataTable
        Inherits Global.System.Data.TypedTableBase(Of CATEGORIASRow)

        Private columnCODIGO As Global.System.Data.DataColumn
        Private columnDESCRIPCION As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "CATEGORIAS"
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

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As CATEGORIASRow
            Get
                Return CType(Me.Rows(index), CATEGORIASRow)
            End Get
        End Property

        Public Event CATEGORIASRowChanging As CATEGORIASRowChangeEventHandler
        Public Event CATEGORIASRowChanged As CATEGORIASRowChangeEventHandler
        Public Event CATEGORIASRowDeleting As CATEGORIASRowChangeEventHandler
        Public Event CATEGORIASRowDeleted As CATEGORIASRowChangeEventHandler

        Public Overloads Sub AddCATEGORIASRow(ByVal row As CATEGORIASRow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnCODIGO = New Global.System.Data.DataColumn("CODIGO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO)
            Me.columnDESCRIPCION = New Global.System.Data.DataColumn("DESCRIPCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION)
        End Sub

        Friend Sub InitVars()
            Me.columnCODIGO = MyBase.Columns("CODIGO")
            Me.columnDESCRIPCION = MyBase.Columns("DESCRIPCION")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CATEGORIASDataTable = CType(MyBase.Clone, CATEGORIASDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CATEGORIASDataTable()
        End Function

        Public Function NewCATEGORIASRow() As CATEGORIASRow
            Return CType(Me.NewRow, CATEGORIASRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CATEGORIASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CATEGORIASRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent CATEGORIASRowChanged(Me, New CATEGORIASRowChangeEvent(CType(e.Row, CATEGORIASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent CATEGORIASRowChanging(Me, New CATEGORIASRowChangeEvent(CType(e.Row, CATEGORIASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent CATEGORIASRowDeleted(Me, New CATEGORIASRowChangeEvent(CType(e.Row, CATEGORIASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent CATEGORIASRowDeleting(Me, New CATEGORIASRowChangeEvent(CType(e.Row, CATEGORIASRow), e.Action))
        End Sub

    End Class

    Partial Public Class CATEGORIASRow
        Inherits Global.System.Data.DataRow

        Private tableCATEGORIAS As CATEGORIASDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCATEGORIAS = CType(Me.Table, CATEGORIASDataTable)
        End Sub

        Public Property CODIGO() As Integer
            Get
                Try
                    Return CType(Me(Me.tableCATEGORIAS.CODIGOColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO' de la tabla 'CATEGORIAS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCATEGORIAS.CODIGOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Try
                    Return CType(Me(Me.tableCATEGORIAS.DESCRIPCIONColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DESCRIPCION' de la tabla 'CATEGORIAS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCATEGORIAS.DESCRIPCIONColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub CATEGORIASRowChangeEventHandler(ByVal sender As Object, ByVal e As CATEGORIASRowChangeEvent)

    Public Class CATEGORIASRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As CATEGORIASRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As CATEGORIASRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As CATEGORIASRow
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

    Partial Public Class SITUACIONES_REVISTADataTable
        Inherits Global.System.Data.TypedTableBase(Of SITUACIONES_REVISTARow)

        Private columnCODIGO As Global.System.Data.DataColumn
        Private columnDESCRIPCION As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "SITUACIONES_REVISTA"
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

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As SITUACIONES_REVISTARow
            Get
                Return CType(Me.Rows(index), SITUACIONES_REVISTARow)
            End Get
        End Property

        Public Event SITUACIONES_REVISTARowChanging As SITUACIONES_REVISTARowChangeEventHandler
        Public Event SITUACIONES_REVISTARowChanged As SITUACIONES_REVISTARowChangeEventHandler
        Public Event SITUACIONES_REVISTARowDeleting As SITUACIONES_REVISTARowChangeEventHandler
        Public Event SITUACIONES_REVISTARowDeleted As SITUACIONES_REVISTARowChangeEventHandler

        Public Overloads Sub AddSITUACIONES_REVISTARow(ByVal row As SITUACIONES_REVISTARow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnCODIGO = New Global.System.Data.DataColumn("CODIGO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO)
            Me.columnDESCRIPCION = New Global.System.Data.DataColumn("DESCRIPCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION)
        End Sub

        Friend Sub InitVars()
            Me.columnCODIGO = MyBase.Columns("CODIGO")
            Me.columnDESCRIPCION = MyBase.Columns("DESCRIPCION")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SITUACIONES_REVISTADataTable = CType(MyBase.Clone, SITUACIONES_REVISTADataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SITUACIONES_REVISTADataTable()
        End Function

        Public Function NewSITUACIONES_REVISTARow() As SITUACIONES_REVISTARow
            Return CType(Me.NewRow, SITUACIONES_REVISTARow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SITUACIONES_REVISTARow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SITUACIONES_REVISTARow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent SITUACIONES_REVISTARowChanged(Me, New SITUACIONES_REVISTARowChangeEvent(CType(e.Row, SITUACIONES_REVISTARow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent SITUACIONES_REVISTARowChanging(Me, New SITUACIONES_REVISTARowChangeEvent(CType(e.Row, SITUACIONES_REVISTARow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent SITUACIONES_REVISTARowDeleted(Me, New SITUACIONES_REVISTARowChangeEvent(CType(e.Row, SITUACIONES_REVISTARow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent SITUACIONES_REVISTARowDeleting(Me, New SITUACIONES_REVISTARowChangeEvent(CType(e.Row, SITUACIONES_REVISTARow), e.Action))
        End Sub

    End Class

    Partial Public Class SITUACIONES_REVISTARow
        Inherits Global.System.Data.DataRow

        Private tableSITUACIONES_REVISTA As SITUACIONES_REVISTADataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSITUACIONES_REVISTA = CType(Me.Table, SITUACIONES_REVISTADataTable)
        End Sub

        Public Property CODIGO() As Integer
            Get
                Try
                    Return CType(Me(Me.tableSITUACIONES_REVISTA.CODIGOColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO' de la tabla 'SITUACIONES_REVISTA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSITUACIONES_REVISTA.CODIGOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Try
                    Return CType(Me(Me.tableSITUACIONES_REVISTA.DESCRIPCIONColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DESCRIPCION' de la tabla 'SITUACIONES_REVISTA' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSITUACIONES_REVISTA.DESCRIPCIONColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub SITUACIONES_REVISTARowChangeEventHandler(ByVal sender As Object, ByVal e As SITUACIONES_REVISTARowChangeEvent)

    Public Class SITUACIONES_REVISTARowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As SITUACIONES_REVISTARow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As SITUACIONES_REVISTARow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As SITUACIONES_REVISTARow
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
