''' <summary>
''' Brings the schema up to the 1234 level inside a transaction the caller owns. Actualizar runs
''' four table steps in a fixed order and then records 1234 as the database version. Three steps
''' compare the table's stored version from oCP_TABLAS.SELECT_VERSION with numero_version. They
''' change the table only when that version is lower, then store the new number and date, so a rerun
''' skips finished work. The LI_TABLA_PERSONAS_CONCEPTOS step instead depends on whether the table
''' still exists.
''' </summary>
Public Class oVERSION1234

#Region "Propiedades comunes a todas las versiones"

    Private Shared numero_version As Integer = 1234
    Private Shared fecha_version As Date = #3/22/2022#
    Private Shared comentarios As String = "Importación de comprobantes"

#End Region

#Region "Actualizar"
    Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)


        TABLA_CUITS(trs)
        LI_TABLA_PERSONAS_CONCEPTOS(trs)
        TICKETS(trs)
        TIPOS_WEBSERVICE(trs)

        ' Runs last, so the database version only advances when every step above returned without
        ' throwing.
        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub
#End Region

#Region "Actualización de tablas SQL SERVER"


    Private Shared Sub TABLA_CUITS(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "TABLA_CUITS") < numero_version Then
            ' Each column is added and then filled by a separate command. Existing rows get NULL
            ' in a new nullable column, and the UPDATE replaces it with 0, or '' for the concept
            ' code. The UPDATE compiles only because the column already exists. Commands are
            ' enlisted in trs because SqlClient will not run a command on a connection with an
            ' open transaction otherwise. ExecuteScalar's result is ignored.
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS ADD LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_DATOS_HISTORICOS_HISTORICOS BIT", trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE TABLA_CUITS SET LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_DATOS_HISTORICOS_HISTORICOS = 0", trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS ADD LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_TRIBUTOS TINYINT", trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE TABLA_CUITS SET LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_TRIBUTOS = 0", trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS ADD LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_DATOS_HISTORICOS BIT", trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE TABLA_CUITS SET LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_DATOS_HISTORICOS = 0", trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS ADD LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_CODIGO_CONCEPTO NVARCHAR(12)", trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE TABLA_CUITS SET LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_CODIGO_CONCEPTO = ''", trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS ADD LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_TRIBUTOS TINYINT", trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE TABLA_CUITS SET LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_TRIBUTOS = 0", trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using
            ' Reached only after all ten statements succeed, so a failure part way keeps the old
            ' version for TABLA_CUITS.
            GalteMex.oCP_TABLAS.UPDATE(trs, "TABLA_CUITS", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub LI_TABLA_PERSONAS_CONCEPTOS(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.EXISTE(trs, "LI_TABLA_PERSONAS_CONCEPTOS") Then
            ' The DROP runs first, so if it throws, DELETE is never reached and the tracking entry
            ' stays.
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("DROP TABLE LI_TABLA_PERSONAS_CONCEPTOS", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            GalteMex.oCP_TABLAS.DELETE(trs, "LI_TABLA_PERSONAS_CONCEPTOS")
        End If
    End Sub
    Private Shared Sub TICKETS(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "TICKETS") < numero_version Then

            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE TICKETS ADD TICKET_WSFEV1 NVARCHAR(MAX)", trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using
            GalteMex.oCP_TABLAS.UPDATE(trs, "TICKETS", numero_version, fecha_version)
        End If
    End Sub
    Private Shared Sub TIPOS_WEBSERVICE(ByVal trs As SqlClient.SqlTransaction)
        If Not GalteMex.oSQLServerManagement.TABLA_EXISTE(trs, "TIPOS_WEBSERVICE") Then
            GalteMex.oTIPOS_WEBSERVICES.CREATE(trs)
            ' A freshly created table gets a tracking entry with the version values from
            ' GalteMex.oVERSION. The check below then decides whether URLWSFEV1 is still added.
            GalteMex.oCP_TABLAS.INSERT(trs, "TIPOS_WEBSERVICE", GalteMex.oVERSION.VERSION_CODIGO_FUENTE, GalteMex.oVERSION.CONST_FECHA_VERSION_CODIGO_FUENTE)
        End If
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "TIPOS_WEBSERVICE") < numero_version Then
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE TIPOS_WEBSERVICE ADD URLWSFEV1 NVARCHAR(255)", trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using
            ' INICIALIZA runs after URLWSFEV1 exists and before the table's version is raised to
            ' 1234.
            GalteMex.oTIPOS_WEBSERVICES.INICIALIZA(trs)
            GalteMex.oCP_TABLAS.UPDATE(trs, "TIPOS_WEBSERVICE", numero_version, fecha_version)
        End If

    End Sub
#Region "Código estático para actualizaciones"

#End Region
#End Region
End Class
