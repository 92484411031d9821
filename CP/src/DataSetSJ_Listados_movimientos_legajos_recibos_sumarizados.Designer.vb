Option Strict Off
Option Explicit On

' Typed DataSet of the payroll listing that uses it, with the tables and columns its code reads and writes.
Partial Public Class DataSetSJ_Listados_movimientos_legajos_recibos_sumarizados
    Inherits Global.System.Data.DataSet

    Private tableCONCEPTOS As CONCEPTOSDataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "DataSetSJ_Listados_movimientos_legajos_recibos_sumarizados"
        Me.tableCONCEPTOS = New CONCEPTOSDataTable()
        MyBase.Tables.Add(Me.tableCONCEPTOS)
        Me.EndInit()
    End Sub

    Public ReadOnly Property CONCEPTOS() As CONCEPTOSDataTable
        Get
            Return Me.tableCONCEPTOS
        End Get
    End Property

    Partial Public Class CONCEPTOSDataTable
        Inherits Global.System.Data.TypedTableBase(Of CONCEPTOSRow)

        Private columnORDEN As Global.System.Data.DataColumn
        Private columnCODIGO As Global.System.Data.DataColumn
        Private columnDESCRIPCION As Global.System.Data.DataColumn
        Private columnCANTIDAD As Global.System.Data.DataColumn
        Private columnREMUNERATIVOS As Global.System.Data.DataColumn
        Private columnSAC As Global.System.Data.DataColumn
        Private columnNO_REMUNERATIVOS As Global.System.Data.DataColumn
        Private columnASIGNACIONES_FAMILIARES As Global.System.Data.DataColumn
        Private columnRETENCIONES As Global.System.Data.DataColumn
        Private columnCONTRIBUCIONES As Global.System.Data.DataColumn
        Private columnPROVISION_SAC As Global.System.Data.DataColumn
        Private columnOTROS As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "CONCEPTOS"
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

        Public ReadOnly Property REMUNERATIVOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERATIVOS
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

        Public ReadOnly Property PROVISION_SACColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPROVISION_SAC
            End Get
        End Property

        Public ReadOnly Property OTROSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOTROS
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
            Me.columnORDEN = New Global.System.Data.DataColumn("ORDEN", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnORDEN)
            Me.columnCODIGO = New Global.System.Data.DataColumn("CODIGO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO)
            Me.columnDESCRIPCION = New Global.System.Data.DataColumn("DESCRIPCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION)
            Me.columnCANTIDAD = New Global.System.Data.DataColumn("CANTIDAD", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCANTIDAD)
            Me.columnREMUNERATIVOS = New Global.System.Data.DataColumn("REMUNERATIVOS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERATIVOS)
            Me.columnSAC = New Global.System.Data.DataColumn("SAC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSAC)
            Me.columnNO_REMUNERATIVOS = New Global.System.Data.DataColumn("NO_REMUNERATIVOS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNO_REMUNERATIVOS)
            Me.columnASIGNACIONES_FAMILIARES = New Global.System.Data.DataColumn("ASIGNACIONES_FAMILIARES", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnASIGNACIONES_FAMILIARES)
            Me.columnRETENCIONES = New Global.System.Data.DataColumn("RETENCIONES", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRETENCIONES)
            Me.columnCONTRIBUCIONES = New Global.System.Data.DataColumn("CONTRIBUCIONES", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONTRIBUCIONES)
            Me.columnPROVISION_SAC = New Global.System.Data.DataColumn("PROVISION_SAC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPROVISION_SAC)
            Me.columnOTROS = New Global.System.Data.DataColumn("OTROS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOTROS)
        End Sub

        Friend Sub InitVars()
            Me.columnORDEN = MyBase.Columns("ORDEN")
            Me.columnCODIGO = MyBase.Columns("CODIGO")
            Me.columnDESCRIPCION = MyBase.Columns("DESCRIPCION")
            Me.columnCANTIDAD = MyBase.Columns("CANTIDAD")
            Me.columnREMUNERATIVOS = MyBase.Columns("REMUNERATIVOS")
            Me.columnSAC = MyBase.Columns("SAC")
            Me.columnNO_REMUNERATIVOS = MyBase.Columns("NO_REMUNERATIVOS")
            Me.columnASIGNACIONES_FAMILIARES = MyBase.Columns("ASIGNACIONES_FAMILIARES")
            Me.columnRETENCIONES = MyBase.Columns("RETENCIONES")
            Me.columnCONTRIBUCIONES = MyBase.Columns("CONTRIBUCIONES")
            Me.columnPROVISION_SAC = MyBase.Columns("PROVISION_SAC")
            Me.columnOTROS = MyBase.Columns("OTROS")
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

        Public Property ORDEN() As Long
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.ORDENColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ORDEN' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.ORDENColumn) = value
            End Set
        End Property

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

        Public Property REMUNERATIVOS() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.REMUNERATIVOSColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERATIVOS' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.REMUNERATIVOSColumn) = value
            End Set
        End Property

        Public Property SAC() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.SACColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'SAC' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.SACColumn) = value
            End Set
        End Property

        Public Property NO_REMUNERATIVOS() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.NO_REMUNERATIVOSColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NO_REMUNERATIVOS' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.NO_REMUNERATIVOSColumn) = value
            End Set
        End Property

        Public Property ASIGNACIONES_FAMILIARES() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.ASIGNACIONES_FAMILIARESColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ASIGNACIONES_FAMILIARES' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.ASIGNACIONES_FAMILIARESColumn) = value
            End Set
        End Property

        Public Property RETENCIONES() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.RETENCIONESColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'RETENCIONES' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.RETENCIONESColumn) = value
            End Set
        End Property

        Public Property CONTRIBUCIONES() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.CONTRIBUCIONESColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CONTRIBUCIONES' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.CONTRIBUCIONESColumn) = value
            End Set
        End Property

        Public Property PROVISION_SAC() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.PROVISION_SACColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PROVISION_SAC' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.PROVISION_SACColumn) = value
            End Set
        End Property

        Public Property OTROS() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableCONCEPTOS.OTROSColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'OTROS' de la tabla 'CONCEPTOS' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONCEPTOS.OTROSColumn) = value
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

End Class
