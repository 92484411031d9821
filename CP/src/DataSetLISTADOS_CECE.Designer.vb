Option Strict Off
Option Explicit On

' Typed DataSet of the payroll listing that uses it, with the tables and columns its code reads and writes.
Partial Public Class DataSetLISTADOS_CECE
    Inherits Global.System.Data.DataSet

    Private tablePADRON As PADRONDataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "DataSetLISTADOS_CECE"
        Me.tablePADRON = New PADRONDataTable()
        MyBase.Tables.Add(Me.tablePADRON)
        Me.EndInit()
    End Sub

    Public ReadOnly Property PADRON() As PADRONDataTable
        Get
            Return Me.tablePADRON
        End Get
    End Property

    Partial Public Class PADRONDataTable
        Inherits Global.System.Data.TypedTableBase(Of PADRONRow)

        Private columnRENGLON As Global.System.Data.DataColumn
        Private columnLEGAJO As Global.System.Data.DataColumn
        Private columnNOMBRE As Global.System.Data.DataColumn
        Private columnAPELLIDO As Global.System.Data.DataColumn
        Private columnCUIL As Global.System.Data.DataColumn
        Private columnSUCURSAL As Global.System.Data.DataColumn
        Private columnCATEGORIA As Global.System.Data.DataColumn
        Private columnJORNADA As Global.System.Data.DataColumn
        Private columnREMUNERATIVOS As Global.System.Data.DataColumn
        Private columnNO_REMUNERATIVOS As Global.System.Data.DataColumn
        Private columnAP1 As Global.System.Data.DataColumn
        Private columnAP2 As Global.System.Data.DataColumn
        Private columnAP3 As Global.System.Data.DataColumn
        Private columnAP4 As Global.System.Data.DataColumn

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

        Public ReadOnly Property NOMBREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOMBRE
            End Get
        End Property

        Public ReadOnly Property APELLIDOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAPELLIDO
            End Get
        End Property

        Public ReadOnly Property CUILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUIL
            End Get
        End Property

        Public ReadOnly Property SUCURSALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSUCURSAL
            End Get
        End Property

        Public ReadOnly Property CATEGORIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCATEGORIA
            End Get
        End Property

        Public ReadOnly Property JORNADAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJORNADA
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

        Public ReadOnly Property AP1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAP1
            End Get
        End Property

        Public ReadOnly Property AP2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAP2
            End Get
        End Property

        Public ReadOnly Property AP3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAP3
            End Get
        End Property

        Public ReadOnly Property AP4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAP4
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

        Private Sub InitClass()
            Me.columnRENGLON = New Global.System.Data.DataColumn("RENGLON", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRENGLON)
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnAPELLIDO = New Global.System.Data.DataColumn("APELLIDO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAPELLIDO)
            Me.columnCUIL = New Global.System.Data.DataColumn("CUIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUIL)
            Me.columnSUCURSAL = New Global.System.Data.DataColumn("SUCURSAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUCURSAL)
            Me.columnCATEGORIA = New Global.System.Data.DataColumn("CATEGORIA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCATEGORIA)
            Me.columnJORNADA = New Global.System.Data.DataColumn("JORNADA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJORNADA)
            Me.columnREMUNERATIVOS = New Global.System.Data.DataColumn("REMUNERATIVOS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERATIVOS)
            Me.columnNO_REMUNERATIVOS = New Global.System.Data.DataColumn("NO_REMUNERATIVOS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNO_REMUNERATIVOS)
            Me.columnAP1 = New Global.System.Data.DataColumn("AP1", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAP1)
            Me.columnAP2 = New Global.System.Data.DataColumn("AP2", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAP2)
            Me.columnAP3 = New Global.System.Data.DataColumn("AP3", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAP3)
            Me.columnAP4 = New Global.System.Data.DataColumn("AP4", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAP4)
        End Sub

        Friend Sub InitVars()
            Me.columnRENGLON = MyBase.Columns("RENGLON")
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnAPELLIDO = MyBase.Columns("APELLIDO")
            Me.columnCUIL = MyBase.Columns("CUIL")
            Me.columnSUCURSAL = MyBase.Columns("SUCURSAL")
            Me.columnCATEGORIA = MyBase.Columns("CATEGORIA")
            Me.columnJORNADA = MyBase.Columns("JORNADA")
            Me.columnREMUNERATIVOS = MyBase.Columns("REMUNERATIVOS")
            Me.columnNO_REMUNERATIVOS = MyBase.Columns("NO_REMUNERATIVOS")
            Me.columnAP1 = MyBase.Columns("AP1")
            Me.columnAP2 = MyBase.Columns("AP2")
            Me.columnAP3 = MyBase.Columns("AP3")
            Me.columnAP4 = MyBase.Columns("AP4")
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PADRONDataTable = CType(MyBase.Clone, PADRONDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PADRONDataTable()
        End Function

        Public Function NewPADRONRow() As PADRONRow
            Return CType(Me.NewRow, PADRONRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PADRONRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PADRONRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent PADRONRowChanged(Me, New PADRONRowChangeEvent(CType(e.Row, PADRONRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent PADRONRowChanging(Me, New PADRONRowChangeEvent(CType(e.Row, PADRONRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent PADRONRowDeleted(Me, New PADRONRowChangeEvent(CType(e.Row, PADRONRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent PADRONRowDeleting(Me, New PADRONRowChangeEvent(CType(e.Row, PADRONRow), e.Action))
        End Sub

    End Class

    Partial Public Class PADRONRow
        Inherits Global.System.Data.DataRow

        Private tablePADRON As PADRONDataTable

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

        Public Property APELLIDO() As String
            Get
                Try
                    Return CType(Me(Me.tablePADRON.APELLIDOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'APELLIDO' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.APELLIDOColumn) = value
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

        Public Property SUCURSAL() As String
            Get
                Try
                    Return CType(Me(Me.tablePADRON.SUCURSALColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'SUCURSAL' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.SUCURSALColumn) = value
            End Set
        End Property

        Public Property CATEGORIA() As Integer
            Get
                Try
                    Return CType(Me(Me.tablePADRON.CATEGORIAColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CATEGORIA' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.CATEGORIAColumn) = value
            End Set
        End Property

        Public Property JORNADA() As Decimal
            Get
                Try
                    Return CType(Me(Me.tablePADRON.JORNADAColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'JORNADA' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.JORNADAColumn) = value
            End Set
        End Property

        Public Property REMUNERATIVOS() As Decimal
            Get
                Try
                    Return CType(Me(Me.tablePADRON.REMUNERATIVOSColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERATIVOS' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERATIVOSColumn) = value
            End Set
        End Property

        Public Property NO_REMUNERATIVOS() As Decimal
            Get
                Try
                    Return CType(Me(Me.tablePADRON.NO_REMUNERATIVOSColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NO_REMUNERATIVOS' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.NO_REMUNERATIVOSColumn) = value
            End Set
        End Property

        Public Property AP1() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablePADRON.AP1Column), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'AP1' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.AP1Column) = value
            End Set
        End Property

        Public Property AP2() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablePADRON.AP2Column), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'AP2' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.AP2Column) = value
            End Set
        End Property

        Public Property AP3() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablePADRON.AP3Column), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'AP3' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.AP3Column) = value
            End Set
        End Property

        Public Property AP4() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablePADRON.AP4Column), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'AP4' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.AP4Column) = value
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

End Class
