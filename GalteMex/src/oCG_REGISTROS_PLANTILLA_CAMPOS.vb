''' <summary>
''' Holds the amount lines of template-based entries in CG_REGISTROS_PLANTILLA_CAMPOS: one row per
''' field, with its name, amount and position, keyed by company, fiscal year, header REGISTRO and
''' ORDEN. INSERT and DELETE work only on a transaction passed in by the caller.
''' oCG_REGISTROS_PLANTILLA calls INSERT for the non-zero fields after creating or updating a
''' header, and calls DELETE for all lines of a header before rewriting or removing it. Company,
''' fiscal year and user come from shared values, not parameters.
''' </summary>
Public Class oCG_REGISTROS_PLANTILLA_CAMPOS


    Public Shared ReadOnly Property SQL() As String
        Get
            Return "SELECT CG_REGISTROS_PLANTILLA_CAMPOS.* FROM CG_REGISTROS_PLANTILLA_CAMPOS"
        End Get
    End Property

    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' Because ORDEN is in the key, positions must be unique within one header; a repeated
        ' ORDEN fails with a key violation.
        Dim sSQL As String = "CREATE TABLE CG_REGISTROS_PLANTILLA_CAMPOS (REGISTRO_CUIT INT NOT NULL, EJERCICIO SMALLINT, REGISTRO INT, ORDEN SMALLINT, NOMBRE NVARCHAR(40), IMPORTE_CARGADO MONEY, F_ALTA DATETIME, F_MODI DATETIME, USUARIO NVARCHAR(30), CONSTRAINT PK_CG_REGISTROS_PLANTILLA_CAMPOS PRIMARY KEY CLUSTERED (REGISTRO_CUIT, EJERCICIO, REGISTRO, ORDEN))"
        Using sqlCommand As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
            sqlCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' registro is the header number the line belongs to. F_ALTA takes the local clock, F_MODI
    ''' stays NULL, and EJERCICIO comes from CG_EJERCICIO.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal registro As Integer, ByVal nombre As String, ByVal importe_cargado As Decimal, ByVal orden As Short)
        Dim sSQL As String = "INSERT INTO CG_REGISTROS_PLANTILLA_CAMPOS (REGISTRO_CUIT, EJERCICIO, REGISTRO, NOMBRE, IMPORTE_CARGADO, ORDEN, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @EJERCICIO, @REGISTRO, @NOMBRE, @IMPORTE_CARGADO, @ORDEN, @F_ALTA, @USUARIO)"
        Using sqlCommand As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
            sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            sqlCommand.Parameters.AddWithValue("@REGISTRO", registro)
            sqlCommand.Parameters.AddWithValue("@NOMBRE", nombre)
            sqlCommand.Parameters.AddWithValue("@IMPORTE_CARGADO", importe_cargado)
            sqlCommand.Parameters.AddWithValue("@ORDEN", orden)
            sqlCommand.Parameters.AddWithValue("@F_ALTA", Date.Now)
            sqlCommand.Parameters.AddWithValue("@USUARIO", USUARIO)
            sqlCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Removes every line of one header in the current fiscal year. Finding no lines is not an
    ''' error, so this can run before any lines exist.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction, ByVal registro As Integer)
        Using sqlCommand As New SqlClient.SqlCommand("DELETE FROM CG_REGISTROS_PLANTILLA_CAMPOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", trs.Connection, trs)
            sqlCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            sqlCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            sqlCommand.Parameters.AddWithValue("@REGISTRO", registro)
            sqlCommand.ExecuteNonQuery()
        End Using
    End Sub

End Class
