Option Strict Off
Option Explicit On

Partial Public Class DataSetSM_Listados_libro_sueldos_digital
    Inherits Global.System.Data.DataSet
    
    Partial Public Class PADRONRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO22() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO22Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO22' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO23() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO23Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO23' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO24() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO24Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO24' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO25() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO25Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO25' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO26() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO26Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO26' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO27() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO27Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO27' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO28() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO28Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO28' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO29() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO29Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO29' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO30() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO30Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO30' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO31() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO31Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO31' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO32() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO32Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO32' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO32Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TOTAL() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TOTALColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TOTAL' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TOTALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION1' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION2' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION3' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION4' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION5' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION6() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION6Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION6' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION7() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION7Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION7' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION8() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION8Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION8' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION9() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION9Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION9' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION10() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION10Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION10' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION11() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION11Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION11' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property LRT_FIJO_PAGADO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.LRT_FIJO_PAGADOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'LRT_FIJO_PAGADO' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.LRT_FIJO_PAGADOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property LRT_VARIABLE_PAGADO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.LRT_VARIABLE_PAGADOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'LRT_VARIABLE_PAGADO' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.LRT_VARIABLE_PAGADOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property LRT_TOTAL_PAGADO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.LRT_TOTAL_PAGADOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'LRT_TOTAL_PAGADO' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.LRT_TOTAL_PAGADOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property SCVO_PAGADO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.SCVO_PAGADOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'SCVO_PAGADO' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.SCVO_PAGADOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property OMITIR931() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.OMITIR931Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'OMITIR931' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.OMITIR931Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property VALIDO() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.VALIDOColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'VALIDO' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.VALIDOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property DESCRIPCION_ERROR() As String
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.DESCRIPCION_ERRORColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DESCRIPCION_ERROR' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.DESCRIPCION_ERRORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERATIVOS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERATIVOSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERATIVOS' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERATIVOSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property DESCUENTO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.DESCUENTOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DESCUENTO' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.DESCUENTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property SAC() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.SACColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'SAC' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.SACColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property NO_REMUNERATIVOS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.NO_REMUNERATIVOSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NO_REMUNERATIVOS' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.NO_REMUNERATIVOSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REDONDEO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REDONDEOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REDONDEO' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REDONDEOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property NO_IMPONIBLE_INDEMNIZACIONES() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.NO_IMPONIBLE_INDEMNIZACIONESColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NO_IMPONIBLE_INDEMNIZACIONES' de la tabla 'PADRON' es "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.NO_IMPONIBLE_INDEMNIZACIONESColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
