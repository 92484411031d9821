' Computes month-wide figures over the receipts and concept lines of the current REGISTRO_CUIT.
' They cover a count of distinct legajos, line counts and sums per concept code, and the first
' percentage or price found for a code. Year and month come from the period loaded in mPeriodo, so
' LoadPeriodo, directly or through LoadRecibo, must have succeeded first. Filters ignore the
' payroll number, so every liquidation of that month is included. Each function opens its own
' connection, and a null aggregate or an empty result becomes zero.
Imports System.Data.SqlClient
Imports GalteMex

Public Module mResumenes

    Public Function RCANTL() As Integer
        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            ' CORREGIDO VER SI HAY 1 O MAS RECIBOS PARA EL CODIGO DADO
            Using cmd As New SqlCommand("SELECT COUNT(DISTINCT LEGAJO) FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES", oConn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' ANIO and MES here are the mPeriodo accessors, called without parentheses to read
                ' the loaded period row.
                cmd.Parameters.AddWithValue("@ANIO", ANIO)
                cmd.Parameters.AddWithValue("@MES", MES)
                Dim drRES As SqlDataReader
                drRES = cmd.ExecuteReader
                If drRES.Read Then
                    ' COUNT always yields one non-null row, so this returns the count, and the
                    ' Object is converted to Integer on return.
                    Return If(drRES(0) IsNot DBNull.Value, drRES(0), 0)
                Else
                    Return 0
                End If
            End Using
        End Using
    End Function

    Public Function RCANTC(codigo As Integer) As Integer
        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            ' CORREGIDO VER SI HAY 1 O MAS RECIBOS PARA EL CODIGO DADO
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", oConn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", ANIO)
                cmd.Parameters.AddWithValue("@MES", MES)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                Dim drRES As SqlDataReader
                drRES = cmd.ExecuteReader
                If drRES.Read Then
                    Return If(drRES(0) IsNot DBNull.Value, drRES(0), 0)
                Else
                    Return 0
                End If
            End Using
        End Using
    End Function

    Public Function RSUMIMP(codigo As Integer) As Decimal
        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            ' SUM over no matching lines is NULL, which the DBNull check below turns into 0.
            Using cmd As New SqlCommand("SELECT SUM(IMPORTE) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", oConn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", ANIO)
                cmd.Parameters.AddWithValue("@MES", MES)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                Dim drRES As SqlDataReader
                drRES = cmd.ExecuteReader
                If drRES.Read Then
                    Return If(drRES(0) IsNot DBNull.Value, drRES(0), 0)
                Else
                    Return 0
                End If
            End Using
        End Using
    End Function

    Public Function RSUMCAN(codigo As Integer) As Decimal
        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            ' Adds CANTIDAD over every matching line across all liquidations of the month, with 0
            ' when none match.
            Using cmd As New SqlCommand("SELECT SUM(CANTIDAD) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", oConn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", ANIO)
                cmd.Parameters.AddWithValue("@MES", MES)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                Dim drRES As SqlDataReader
                drRES = cmd.ExecuteReader
                If drRES.Read Then
                    Return If(drRES(0) IsNot DBNull.Value, drRES(0), 0)
                Else
                    Return 0
                End If
            End Using
        End Using
    End Function

    Public Function RSUMMONTO(codigo As Integer) As Decimal
        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            ' Adds MONTO the same way; null values inside the sum are skipped by SQL, and an
            ' all-null or empty set gives 0.
            Using cmd As New SqlCommand("SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", oConn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", ANIO)
                cmd.Parameters.AddWithValue("@MES", MES)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                Dim drRES As SqlDataReader
                drRES = cmd.ExecuteReader
                If drRES.Read Then
                    Return If(drRES(0) IsNot DBNull.Value, drRES(0), 0)
                Else
                    Return 0
                End If
            End Using
        End Using
    End Function

    Public Function RPOR(codigo As Integer) As Decimal
        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            ' TOP 1 without ORDER BY returns whichever matching line the server reads first, so
            ' the result is only stable when every line of the code shares one PORCENTAJE.
            Using cmd As New SqlCommand("SELECT TOP 1 PORCENTAJE FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", oConn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", ANIO)
                cmd.Parameters.AddWithValue("@MES", MES)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                Dim drRES As SqlDataReader
                drRES = cmd.ExecuteReader
                If drRES.Read Then
                    Return If(drRES(0) IsNot DBNull.Value, drRES(0), 0)
                Else
                    Return 0
                End If
            End Using
        End Using
    End Function

    Public Function RPRE(codigo As Integer) As Decimal
        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            ' Same single-line lookup as RPOR but for PRECIO; no matching line or a null price
            ' gives 0.
            Using cmd As New SqlCommand("SELECT TOP 1 PRECIO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND  ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", oConn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", ANIO)
                cmd.Parameters.AddWithValue("@MES", MES)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                Dim drRES As SqlDataReader
                drRES = cmd.ExecuteReader
                If drRES.Read Then
                    Return If(drRES(0) IsNot DBNull.Value, drRES(0), 0)
                Else
                    Return 0
                End If
            End Using
        End Using
    End Function

End Module
