Option Strict Off
Option Explicit On

Partial Public Class DataSetLISTADOS_SICOSS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class REGISTROS931Row
        Inherits Global.System.Data.DataRow
        
        Private tableREGISTROS931 As REGISTROS931DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property CODIGO_SINIESTRADO() As Short
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.CODIGO_SINIESTRADOColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_SINIESTRADO' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.CODIGO_SINIESTRADOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property CODIGO_ZONA() As Short
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.CODIGO_ZONAColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_ZONA' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.CODIGO_ZONAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property PORCENTAJE_APORTE_ADICIONAL_SS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.PORCENTAJE_APORTE_ADICIONAL_SSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PORCENTAJE_APORTE_ADICIONAL_SS' de la tabla 'REGISTROS931' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.PORCENTAJE_APORTE_ADICIONAL_SSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property CODIGO_CONTRATACION() As Short
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.CODIGO_CONTRATACIONColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_CONTRATACION' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.CODIGO_CONTRATACIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property CODIGO_OBRA_SOCIAL() As String
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.CODIGO_OBRA_SOCIALColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_OBRA_SOCIAL' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.CODIGO_OBRA_SOCIALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property CORRESPONDE_REDUCCION() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.CORRESPONDE_REDUCCIONColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CORRESPONDE_REDUCCION' de la tabla 'REGISTROS931' es DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.CORRESPONDE_REDUCCIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TRABAJADOR_CONVENCIONADO() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.TRABAJADOR_CONVENCIONADOColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TRABAJADOR_CONVENCIONADO' de la tabla 'REGISTROS931' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.TRABAJADOR_CONVENCIONADOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TIPO_EMPLEADOR() As Byte
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.TIPO_EMPLEADORColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TIPO_EMPLEADOR' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.TIPO_EMPLEADORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ADHERENTES_OS() As Short
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.ADHERENTES_OSColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ADHERENTES_OS' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.ADHERENTES_OSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property CODIGO_SITUACION_REVISTA1() As String
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.CODIGO_SITUACION_REVISTA1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_SITUACION_REVISTA1' de la tabla 'REGISTROS931' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.CODIGO_SITUACION_REVISTA1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property DIA_SITUACION_REVISTA1() As String
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.DIA_SITUACION_REVISTA1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DIA_SITUACION_REVISTA1' de la tabla 'REGISTROS931' es DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.DIA_SITUACION_REVISTA1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property CODIGO_SITUACION_REVISTA2() As String
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.CODIGO_SITUACION_REVISTA2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_SITUACION_REVISTA2' de la tabla 'REGISTROS931' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.CODIGO_SITUACION_REVISTA2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property DIA_SITUACION_REVISTA2() As String
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.DIA_SITUACION_REVISTA2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DIA_SITUACION_REVISTA2' de la tabla 'REGISTROS931' es DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.DIA_SITUACION_REVISTA2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property CODIGO_SITUACION_REVISTA3() As String
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.CODIGO_SITUACION_REVISTA3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CODIGO_SITUACION_REVISTA3' de la tabla 'REGISTROS931' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.CODIGO_SITUACION_REVISTA3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property DIA_SITUACION_REVISTA3() As String
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.DIA_SITUACION_REVISTA3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DIA_SITUACION_REVISTA3' de la tabla 'REGISTROS931' es DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.DIA_SITUACION_REVISTA3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property DIAS_TRABAJADOS_MES() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.DIAS_TRABAJADOS_MESColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DIAS_TRABAJADOS_MES' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.DIAS_TRABAJADOS_MESColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property HORAS_TRABAJADAS_MES() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.HORAS_TRABAJADAS_MESColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'HORAS_TRABAJADAS_MES' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.HORAS_TRABAJADAS_MESColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property CANTIDAD_HORAS_EXTRAS() As Short
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.CANTIDAD_HORAS_EXTRASColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CANTIDAD_HORAS_EXTRAS' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.CANTIDAD_HORAS_EXTRASColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property PORCENTAJE_TAREA_DIFERENCIAL() As Single
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.PORCENTAJE_TAREA_DIFERENCIALColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PORCENTAJE_TAREA_DIFERENCIAL' de la tabla 'REGISTROS931' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.PORCENTAJE_TAREA_DIFERENCIALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property SCVO() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.SCVOColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'SCVO' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.SCVOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO1' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO2' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO3' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO4' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO5' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO6() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO6Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO6' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO7() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO7Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO7' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO8() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO8Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO8' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO9() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO9Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO9' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO10() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO10Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO10' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO11() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO11Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO11' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO12() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO12Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO12' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO13() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO13Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO13' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property REMUNERACION_TIPO14() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO14Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'REMUNERACION_TIPO14' de la tabla 'REGISTROS931' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO14Column) = value
            End Set
        End Property
        
    End Class
    
End Class
