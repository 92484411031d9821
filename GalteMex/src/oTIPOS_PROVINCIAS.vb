' Creates and seeds a table of 24 named codes, 901 to 924, and answers lookups in both directions.
' CREATE and INICIALIZA run on the caller's transaction, while every lookup opens its own
' connection from CADENA_CONEXION_SQLSERVER. Name and code lookups read TIPOS_PROVINCIA, and the
' AFIP conversions read LI_TIPOS_PROVINCIA, linked through the shared CODIGO. A miss is signalled
' differently by each lookup: an empty name, 0 from the AFIP lookups, and -32768 from the name
' lookup.
Imports System.Data.SqlClient

Public Class oTIPOS_PROVINCIAS

    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        Dim sql As String = "CREATE TABLE TIPOS_PROVINCIA " &
            "(CODIGO SMALLINT NOT NULL, " &
            "NOMBRE NVARCHAR(20), " &
            "CONSTRAINT PK_TIPOS_PROVINCIA PRIMARY KEY CLUSTERED (CODIGO))"
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        INICIALIZA(trs)
    End Sub

    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal codigo As Int16, ByVal nombre As String)
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("INSERT INTO TIPOS_PROVINCIA " &
               "(CODIGO, NOMBRE) " &
               "VALUES (@CODIGO, @NOMBRE)", trs.Connection, trs)

            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@NOMBRE", nombre)

            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Each read opens a connection and a reader, and returns the first row's name, or an empty
    ''' string when the code is absent.
    ''' </summary>
    Public Shared ReadOnly Property SELECT_NOMBRE(ByVal codigo As Int16) As String
        Get
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()

                Using cmd As New SqlCommand("SELECT NOMBRE FROM TIPOS_PROVINCIA WHERE CODIGO = @CODIGO", cn)
                    cmd.Parameters.AddWithValue("@CODIGO", codigo)
                    Dim dr As SqlDataReader = cmd.ExecuteReader
                    Dim resultado As String

                    If dr.Read Then
                        ' The column is named NOMBRE; lowercase works because SqlDataReader falls
                        ' back to a case-insensitive column-name match.
                        resultado = dr.Item("nombre").ToString
                    Else
                        resultado = ""
                    End If

                    dr.Close()
                    Return resultado
                End Using
            End Using
        End Get
    End Property

    ''' <summary>
    ''' The AFIP code is kept in LI_TIPOS_PROVINCIA, under the same CODIGO. A missing row gives 0,
    ''' because Convert.ToInt16 turns Nothing into 0.
    ''' </summary>
    Public Shared Function SELECT_CODIGO_AFIP(ByVal codigo As Integer) As Int16

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cmd As New SqlCommand("SELECT CODIGO_AFIP FROM LI_TIPOS_PROVINCIA WHERE CODIGO = @CODIGO", cn)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                Return Convert.ToInt16(cmd.ExecuteScalar)
            End Using

        End Using

    End Function

    ''' <summary>
    ''' This is the reverse lookup from the AFIP code, and an unmatched AFIP code likewise yields 0.
    ''' </summary>
    Public Shared Function SELECT_CODIGO(ByVal codigo_afip As Integer) As Int16

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cmd As New SqlCommand("SELECT CODIGO FROM LI_TIPOS_PROVINCIA WHERE CODIGO_AFIP = @CODIGO_AFIP", cn)
                cmd.Parameters.AddWithValue("@CODIGO_AFIP", codigo_afip)
                Return Convert.ToInt16(cmd.ExecuteScalar)
            End Using

        End Using

    End Function

    Public Shared Function SELECT_CODIGO(ByVal nombre As String) As Int16

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' NOMBRE has no unique constraint, so if duplicate names existed the first row read
            ' would win; the seed data has no duplicates.
            Using cmd As New SqlCommand("SELECT CODIGO FROM TIPOS_PROVINCIA WHERE NOMBRE = @NOMBRE", cn)
                cmd.Parameters.AddWithValue("@NOMBRE", nombre)
                Dim dr As SqlDataReader = cmd.ExecuteReader
                Dim resultado As Int16

                If dr.Read Then
                    resultado = CShort(dr.Item(0))
                Else
                    ' -32768 is Int16.MinValue, far from the seeded 901 to 924, so it marks a name
                    ' that was not found without clashing with a real code.
                    resultado = -32768
                End If

                dr.Close()
                Return resultado
            End Using

        End Using

    End Function

    ''' <summary>
    ''' Deleting first lets INICIALIZA run again without a primary-key clash on CODIGO.
    ''' </summary>
    Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("DELETE FROM TIPOS_PROVINCIA", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' Names must fit NVARCHAR(20); the longest here, SANTIAGO DEL ESTERO, has 19 characters.
        ' CÓRDOBA keeps its accent, so whether SELECT_CODIGO finds it from an unaccented name
        ' depends on the database collation.
        INSERT(trs, 901, "CAPITAL FEDERAL")
        INSERT(trs, 902, "BUENOS AIRES")
        INSERT(trs, 903, "CATAMARCA")
        INSERT(trs, 904, "CÓRDOBA")
        INSERT(trs, 905, "CORRIENTES")
        INSERT(trs, 906, "CHACO")
        INSERT(trs, 907, "CHUBUT")
        INSERT(trs, 908, "ENTRE RIOS")
        INSERT(trs, 909, "FORMOSA")
        INSERT(trs, 910, "JUJUY")
        INSERT(trs, 911, "LA PAMPA")
        INSERT(trs, 912, "LA RIOJA")
        INSERT(trs, 913, "MENDOZA")
        INSERT(trs, 914, "MISIONES")
        INSERT(trs, 915, "NEUQUEN")
        INSERT(trs, 916, "RIO NEGRO")
        INSERT(trs, 917, "SALTA")
        INSERT(trs, 918, "SAN JUAN")
        INSERT(trs, 919, "SAN LUIS")
        INSERT(trs, 920, "SANTA CRUZ")
        INSERT(trs, 921, "SANTA FE")
        INSERT(trs, 922, "SANTIAGO DEL ESTERO")
        INSERT(trs, 923, "TIERRA DEL FUEGO")
        INSERT(trs, 924, "TUCUMAN")

    End Sub

    Public Shared Function EXISTE(ByVal codigo As Int16) As Boolean

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim sql As String = "SELECT COUNT(*) FROM TIPOS_PROVINCIA WHERE CODIGO = @CODIGO"
            Using cmd As New SqlCommand(sql, cn)
                ' Returns True when at least one row has the code; the Int16 is widened to Integer
                ' before binding.
                cmd.Parameters.AddWithValue("@CODIGO", CInt(codigo))

                If CInt(cmd.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If

            End Using
        End Using

    End Function

End Class
