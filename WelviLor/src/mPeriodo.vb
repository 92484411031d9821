' Loads one SJ_LIQUIDACIONES row into a module-level row and exposes its fields through short
' accessor functions. The row is chosen by the current REGISTRO_CUIT, year, month and payroll
' number. LoadPeriodo must succeed before any accessor is called, since each one reads the shared
' row directly.
Imports System.Data.SqlClient
Imports GalteMex

Public Module mPeriodo

    ''' <summary>
    ''' Shared by every accessor; Nothing until LoadPeriodo first succeeds, and replaced on each
    ''' later successful call.
    ''' </summary>
    Private dr As DataRow

    Public Sub LoadPeriodo(pAnio As Int16, pMes As Int16, pLiquidacion As Int16)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using da As New SqlDataAdapter("SELECT * " &
                                           "FROM SJ_LIQUIDACIONES " &
                                           "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                                           "ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", pAnio)
                da.SelectCommand.Parameters.AddWithValue("@MES", pMes)
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", pLiquidacion)
                Dim dt As New DataTable
                da.Fill(dt)
                ' Throws when no row matches, and the previous row stays in place because the
                ' assignment never runs; with several matches only the first is kept.
                dr = dt.Rows(0)
            End Using
        End Using
    End Sub

    Public Function PERI() As String
        ' Pads both parts with zeros, so year 99 and month 3 give "0099/03".
        Return Format(dr("anio"), "0000") & "/" & Format(dr("mes"), "00")
    End Function

    Public Function LIQ() As Int16
        Return dr("liquidacion")
    End Function

    Public Function DELIQ() As String
        Return dr("descripcion").ToString
    End Function

    Public Function TILI() As String
        Return dr("TIPO_LIQUIDACION").ToString
    End Function

    Public Function GRLI() As String
        Return dr("grupo").ToString
    End Function

    Public Function ANIO() As Int16
        Return dr("anio")
    End Function

    Public Function MES() As Int16
        Return dr("mes")
    End Function

    Public Function LIQD() As Date
        ' Both dates convert the raw field straight to Date, so a null FECHA_DESDE or FECHA_HASTA
        ' throws instead of returning a default.
        Return dr("FECHA_DESDE")
    End Function

    Public Function LIQH() As Date
        Return dr("FECHA_HASTA")
    End Function

End Module
