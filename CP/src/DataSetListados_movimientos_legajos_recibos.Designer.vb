Option Strict Off
Option Explicit On

' Typed DataSet of the payroll listing that uses it, with the tables and columns its code reads and writes.
Partial Public Class DataSetListados_movimientos_legajos_recibos
    Inherits Global.System.Data.DataSet

    Private tableRECIBO As RECIBODataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "DataSetListados_movimientos_legajos_recibos"
        Me.tableRECIBO = New RECIBODataTable()
        MyBase.Tables.Add(Me.tableRECIBO)
        Me.EndInit()
    End Sub

    Public ReadOnly Property RECIBO() As RECIBODataTable
        Get
            Return Me.tableRECIBO
        End Get
    End Property

    Partial Public Class RECIBODataTable
        Inherits Global.System.Data.TypedTableBase(Of RECIBORow)

        Private columnORDEN As Global.System.Data.DataColumn
        Private columnCODIGO As Global.System.Data.DataColumn
        Private columnDESCRIPCION As Global.System.Data.DataColumn
        Private columnCANTIDAD_IMPRESA As Global.System.Data.DataColumn
        Private columnPRECIO_IMPRESO As Global.System.Data.DataColumn
        Private columnREMUNERATIVO As Global.System.Data.DataColumn
        Private columnSAC As Global.System.Data.DataColumn
        Private columnNO_REMUNERATIVO As Global.System.Data.DataColumn
        Private columnASIGNACION_FAMILIAR As Global.System.Data.DataColumn
        Private columnRETENCION As Global.System.Data.DataColumn
        Private columnCONTRIBUCION As Global.System.Data.DataColumn
        Private columnPROVISION_SAC As Global.System.Data.DataColumn
        Private columnOTRO As Global.System.Data.DataColumn
        Private columnIMPORTE As Global.System.Data.DataColumn
        Private columnPORCENTAJE As Global.System.Data.DataColumn
        Private columnPRECIO As Global.System.Data.DataColumn
        Private columnCANTIDAD As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "RECIBO"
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

        Public ReadOnly Property OTROColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOTRO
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

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As RECIBORow
            Get
                Return CType(Me.Rows(index), RECIBORow)
            End Get
        End Property

        Public Event RECIBORowChanging As RECIBORowChangeEventHandler
        Public Event RECIBORowChanged As RECIBORowChangeEventHandler
        Public Event RECIBORowDeleting As RECIBORowChangeEventHandler
        Public Event RECIBORowDeleted As RECIBORowChangeEventHandler

        Public Overloads Sub AddRECIBORow(ByVal row As RECIBORow)
            Me.Rows.Add(row)
        End Sub

        Private Sub InitClass()
            Me.columnORDEN = New Global.System.Data.DataColumn("ORDEN", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnORDEN)
            Me.columnCODIGO = New Global.System.Data.DataColumn("CODIGO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO)
            Me.columnDESCRIPCION = New Global.System.Data.DataColumn("DESCRIPCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION)
            Me.columnCANTIDAD_IMPRESA = New Global.System.Data.DataColumn("CANTIDAD_IMPRESA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCANTIDAD_IMPRESA)
            Me.columnPRECIO_IMPRESO = New Global.System.Data.DataColumn("PRECIO_IMPRESO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRECIO_IMPRESO)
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
            Me.columnOTRO = New Global.System.Data.DataColumn("OTRO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOTRO)
            Me.columnIMPORTE = New Global.System.Data.DataColumn("IMPORTE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPORTE)
            Me.columnPORCENTAJE = New Global.System.Data.DataColumn("PORCENTAJE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPORCENTAJE)
            Me.columnPRECIO = New Global.System.Data.DataColumn("PRECIO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRECIO)
            Me.columnCANTIDAD = New Global.System.Data.DataColumn("CANTIDAD", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCANTIDAD)
        End Sub

        Friend Sub InitVars()
            Me.columnORDEN = MyBase.Columns("ORDEN")
            Me.columnCODIGO = MyBase.Columns("CODIGO")
            Me.columnDESCRIPCION = MyBase.Columns("DESCRIPCION")
            Me.columnCANTIDAD_IMPRESA = MyBase.Columns("CANTIDAD_IMPRESA")
            Me.columnPRECIO_IMPRESO = MyBase.Columns("PRECIO_IMPRESO")
            Me.columnREMUNERATIVO = MyBase.Columns("REMUNERATIVO")
            Me.columnSAC = MyBase.Columns("SAC")
            Me.columnNO_REMUNERATIVO = MyBase.Columns("NO_REMUNERATIVO")
            Me.columnASIGNACION_FAMILIAR = MyBase.Columns("ASIGNACION_FAMILIAR")
            Me.columnRETENCION = MyBase.Columns("RETENCION")
            Me.columnCONTRIBUCION = MyBase.Columns("CONTRIBUCION")
            Me.columnPROVISION_SAC = MyBase.Columns("PROVISION_SAC")
            Me.columnOTRO = MyBase.Columns("OTRO")
            Me.columnIMPORTE = MyBase.Columns("IMPORTE")
            Me.columnPORCENTAJE = MyBase.Columns("PORCENTAJE")
            Me.columnPRECIO = MyBase.Columns("PRECIO")
            Me.columnCANTIDAD = MyBase.Columns("CANTIDAD")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RECIBODataTable = CType(MyBase.Clone, RECIBODataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RECIBODataTable()
        End Function

        Public Function NewRECIBORow() As RECIBORow
            Return CType(Me.NewRow, RECIBORow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RECIBORow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RECIBORow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent RECIBORowChanged(Me, New RECIBORowChangeEvent(CType(e.Row, RECIBORow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent RECIBORowChanging(Me, New RECIBORowChangeEvent(CType(e.Row, RECIBORow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent RECIBORowDeleted(Me, New RECIBORowChangeEvent(CType(e.Row, RECIBORow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent RECIBORowDeleting(Me, New RECIBORowChangeEvent(CType(e.Row, RECIBORow), e.Action))
        End Sub

    End Class

    Partial Public Class RECIBORow
        Inherits Global.System.Data.DataRow

        Private tableRECIBO As RECIBODataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRECIBO = CType(Me.Table, RECIBODataTable)
        End Sub

        Public Property ORDEN() As Long
            Get
                Try
                    Return CType(Me(Me.tableRECIBO.ORDENColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ORDEN' de la tabla 'RECIBO' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBO.ORDENColumn) = value
            End Set
        End Property

        Public Property CODIGO() As Integer
            Get
                Try
                    Return CType(Me(Me.tableRECIBO.CODIGOColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO' de la tabla 'RECIBO' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBO.CODIGOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Try
                    Return CType(Me(Me.tableRECIBO.DESCRIPCIONColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DESCRIPCION' de la tabla 'RECIBO' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBO.DESCRIPCIONColumn) = value
            End Set
        End Property

        Public Property CANTIDAD_IMPRESA() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRECIBO.CANTIDAD_IMPRESAColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CANTIDAD_IMPRESA' de la tabla 'RECIBO' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBO.CANTIDAD_IMPRESAColumn) = value
            End Set
        End Property

        Public Property PRECIO_IMPRESO() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRECIBO.PRECIO_IMPRESOColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PRECIO_IMPRESO' de la tabla 'RECIBO' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBO.PRECIO_IMPRESOColumn) = value
            End Set
        End Property

        Public Property REMUNERATIVO() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRECIBO.REMUNERATIVOColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERATIVO' de la tabla 'RECIBO' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBO.REMUNERATIVOColumn) = value
            End Set
        End Property

        Public Property SAC() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRECIBO.SACColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'SAC' de la tabla 'RECIBO' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBO.SACColumn) = value
            End Set
        End Property

        Public Property NO_REMUNERATIVO() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRECIBO.NO_REMUNERATIVOColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NO_REMUNERATIVO' de la tabla 'RECIBO' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBO.NO_REMUNERATIVOColumn) = value
            End Set
        End Property

        Public Property ASIGNACION_FAMILIAR() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRECIBO.ASIGNACION_FAMILIARColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ASIGNACION_FAMILIAR' de la tabla 'RECIBO' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBO.ASIGNACION_FAMILIARColumn) = value
            End Set
        End Property

        Public Property RETENCION() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRECIBO.RETENCIONColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'RETENCION' de la tabla 'RECIBO' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBO.RETENCIONColumn) = value
            End Set
        End Property

        Public Property CONTRIBUCION() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRECIBO.CONTRIBUCIONColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CONTRIBUCION' de la tabla 'RECIBO' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBO.CONTRIBUCIONColumn) = value
            End Set
        End Property

        Public Property PROVISION_SAC() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRECIBO.PROVISION_SACColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PROVISION_SAC' de la tabla 'RECIBO' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBO.PROVISION_SACColumn) = value
            End Set
        End Property

        Public Property OTRO() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRECIBO.OTROColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'OTRO' de la tabla 'RECIBO' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBO.OTROColumn) = value
            End Set
        End Property

        Public Property IMPORTE() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRECIBO.IMPORTEColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'IMPORTE' de la tabla 'RECIBO' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBO.IMPORTEColumn) = value
            End Set
        End Property

        Public Property PORCENTAJE() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRECIBO.PORCENTAJEColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PORCENTAJE' de la tabla 'RECIBO' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBO.PORCENTAJEColumn) = value
            End Set
        End Property

        Public Property PRECIO() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRECIBO.PRECIOColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PRECIO' de la tabla 'RECIBO' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBO.PRECIOColumn) = value
            End Set
        End Property

        Public Property CANTIDAD() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRECIBO.CANTIDADColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CANTIDAD' de la tabla 'RECIBO' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECIBO.CANTIDADColumn) = value
            End Set
        End Property

    End Class

    Public Delegate Sub RECIBORowChangeEventHandler(ByVal sender As Object, ByVal e As RECIBORowChangeEvent)

    Public Class RECIBORowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As RECIBORow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As RECIBORow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As RECIBORow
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
