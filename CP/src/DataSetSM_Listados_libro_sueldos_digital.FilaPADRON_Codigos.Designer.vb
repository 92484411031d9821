Option Strict Off
Option Explicit On
Option Infer Off

Partial Public Class DataSetSM_Listados_libro_sueldos_digital
    Inherits Global.System.Data.DataSet
    
    Partial Public Class PADRONRow
        Inherits Global.System.Data.DataRow
        
        Private tablePADRON As PADRONDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TRABAJADOR_CONVENCIONADO() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.TRABAJADOR_CONVENCIONADOColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TRABAJADOR_CONVENCIONADO' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.TRABAJADOR_CONVENCIONADOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TIPO_EMPLEADOR() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.TIPO_EMPLEADORColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TIPO_EMPLEADOR' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.TIPO_EMPLEADORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ADHERENTES_OS() As Short
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.ADHERENTES_OSColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ADHERENTES_OS' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.ADHERENTES_OSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property CODIGO_SITUACION_REVISTA1() As String
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.CODIGO_SITUACION_REVISTA1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_SITUACION_REVISTA1' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.CODIGO_SITUACION_REVISTA1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property DIA_SITUACION_REVISTA1() As String
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.DIA_SITUACION_REVISTA1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DIA_SITUACION_REVISTA1' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.DIA_SITUACION_REVISTA1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property CODIGO_SITUACION_REVISTA2() As String
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.CODIGO_SITUACION_REVISTA2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_SITUACION_REVISTA2' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.CODIGO_SITUACION_REVISTA2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property DIA_SITUACION_REVISTA2() As String
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.DIA_SITUACION_REVISTA2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DIA_SITUACION_REVISTA2' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.DIA_SITUACION_REVISTA2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property CODIGO_SITUACION_REVISTA3() As String
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.CODIGO_SITUACION_REVISTA3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_SITUACION_REVISTA3' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.CODIGO_SITUACION_REVISTA3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property DIA_SITUACION_REVISTA3() As String
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.DIA_SITUACION_REVISTA3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DIA_SITUACION_REVISTA3' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.DIA_SITUACION_REVISTA3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property DIAS_TRABAJADOS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.DIAS_TRABAJADOSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DIAS_TRABAJADOS' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.DIAS_TRABAJADOSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property HORAS_TRABAJADAS_MES() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.HORAS_TRABAJADAS_MESColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'HORAS_TRABAJADAS_MES' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.HORAS_TRABAJADAS_MESColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property CANTIDAD_HORAS_EXTRAS() As Short
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.CANTIDAD_HORAS_EXTRASColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CANTIDAD_HORAS_EXTRAS' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.CANTIDAD_HORAS_EXTRASColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property PORCENTAJE_TAREA_DIFERENCIAL() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.PORCENTAJE_TAREA_DIFERENCIALColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PORCENTAJE_TAREA_DIFERENCIAL' de la tabla 'PADRON' es DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.PORCENTAJE_TAREA_DIFERENCIALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property SCVO() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.SCVOColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'SCVO' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.SCVOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO1' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO2' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO3' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO4' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO5' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO6() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO6Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO6' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO7() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO7Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO7' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO8() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO8Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO8' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO9() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO9Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO9' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO10() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO10Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO10' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO11() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO11Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO11' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO12() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO12Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO12' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO13() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO13Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO13' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO14() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO14Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO14' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO15() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO15Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO15' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO16() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO16Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO16' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO17() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO17Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO17' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO18() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO18Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO18' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO19() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO19Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO19' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO20() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO20Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO20' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO21() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO21Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO21' de la tabla 'PADRON' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO21Column) = value
            End Set
        End Property
        
    End Class
    
End Class
