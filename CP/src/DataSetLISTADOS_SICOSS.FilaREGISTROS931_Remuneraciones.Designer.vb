Option Strict Off
Option Explicit On

Partial Public Class DataSetLISTADOS_SICOSS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class REGISTROS931Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO15() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO15Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO15' de la tabla 'REGISTROS931' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO16() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO16Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO16' de la tabla 'REGISTROS931' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO17() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO17Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO17' de la tabla 'REGISTROS931' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO18() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO18Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO18' de la tabla 'REGISTROS931' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO19() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO19Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO19' de la tabla 'REGISTROS931' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO20() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO20Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO20' de la tabla 'REGISTROS931' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO21() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO21Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO21' de la tabla 'REGISTROS931' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO22() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO22Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO22' de la tabla 'REGISTROS931' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO23() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO23Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO23' de la tabla 'REGISTROS931' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO24() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO24Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO24' de la tabla 'REGISTROS931' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO25() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO25Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO25' de la tabla 'REGISTROS931' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO26() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO26Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO26' de la tabla 'REGISTROS931' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO27() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO27Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO27' de la tabla 'REGISTROS931' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO28() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO28Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO28' de la tabla 'REGISTROS931' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO29() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO29Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO29' de la tabla 'REGISTROS931' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO30() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO30Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO30' de la tabla 'REGISTROS931' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO31() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO31Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO31' de la tabla 'REGISTROS931' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO32() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO32Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO32' de la tabla 'REGISTROS931' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO32Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TOTAL() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TOTALColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TOTAL' de la tabla 'REGISTROS931' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TOTALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION1' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION2' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION3' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION4' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION5' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION6() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION6Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION6' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION7() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION7Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION7' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION8() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION8Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION8' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION9() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION9Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION9' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION10() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION10Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION10' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION11() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION11Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION11' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property LRT_FIJO_PAGADO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.LRT_FIJO_PAGADOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'LRT_FIJO_PAGADO' de la tabla 'REGISTROS931' es DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.LRT_FIJO_PAGADOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property LRT_VARIABLE_PAGADO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.LRT_VARIABLE_PAGADOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'LRT_VARIABLE_PAGADO' de la tabla 'REGISTROS931' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.LRT_VARIABLE_PAGADOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property LRT_TOTAL_PAGADO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.LRT_TOTAL_PAGADOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'LRT_TOTAL_PAGADO' de la tabla 'REGISTROS931' es DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.LRT_TOTAL_PAGADOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property SCVO_PAGADO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.SCVO_PAGADOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'SCVO_PAGADO' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.SCVO_PAGADOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property OMITIR931() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.OMITIR931Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'OMITIR931' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.OMITIR931Column) = value
            End Set
        End Property
        
    End Class
    
End Class
