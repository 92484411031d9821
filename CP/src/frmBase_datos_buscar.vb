' Lets the user choose a SQL Server location and check it before it is saved. On load, the form
' fills its fields from the local configuration, or from defaults when no server has been saved
' yet. Apply passes the typed values to Module1 and opens a test connection with the connection
' string it then reads from Module1. Only if that connection opens are the values copied to the
' configuration and written with Grabar. Both buttons hide the form, and the caller reads
' cancelado to learn the outcome.
Imports GalteMex

Imports Microsoft.Win32
Imports System.Data.SqlClient


Public Class frmBase_datos_buscar
    ''' <summary>
    ''' Starts True, and only a successful Apply sets it to False.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmEmpresas_base_datos_buscar_folder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The password is never filled back into its field, so it must be typed again before each
        ' Apply.
        If oConfiguracionLocal.SERVIDOR_SQLSERVER <> "" Then
            txtServidor.Text = oConfiguracionLocal.SERVIDOR_SQLSERVER
            txtInstancia.Text = oConfiguracionLocal.INSTANCIA_SQLSERVER
            txtLogin_name_sqlserver.Text = oConfiguracionLocal.LOGIN_NAME_SQLSERVER

            txtNombre_base_datos.Text = oConfiguracionLocal.NOMBRE_BASE_DATOS
        Else
            txtServidor.Text = "(local)"
            txtInstancia.Text = "SQLExpress"
        End If

    End Sub

    Private Sub cmdAplicar_Click(sender As Object, e As EventArgs) Handles cmdAplicar.Click
        GalteMex.Module1.ParametrosConexionBaseDatos(txtServidor.Text, txtInstancia.Text, txtNombre_base_datos.Text, txtLogin_name_sqlserver.Text, txtPassword_sqlserver.Text)
        Using con As SqlClient.SqlConnection = New SqlClient.SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            ' A failed open shows the error and exits before any setting is changed, so the saved
            ' configuration keeps its previous values.
            Try
                con.Open()
            Catch ex As Exception
                MessageBox.Show("Fallo al intentar conexión la base de datos." & vbNewLine & vbNewLine & "Detalles: " & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End Using

        oConfiguracionLocal.SERVIDOR_SQLSERVER = txtServidor.Text
        oConfiguracionLocal.INSTANCIA_SQLSERVER = Me.txtInstancia.Text
        oConfiguracionLocal.LOGIN_NAME_SQLSERVER = Me.txtLogin_name_sqlserver.Text
        oConfiguracionLocal.PASSWORD_SQLSERVER = Me.txtPassword_sqlserver.Text
        oConfiguracionLocal.NOMBRE_BASE_DATOS = Me.txtNombre_base_datos.Text
        oConfiguracionLocal.Grabar()

        MessageBox.Show("La ubicación de la base de datos ha sido establecida.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        cancelado = False
        ' Hiding rather than closing keeps the instance alive, so the caller can still read
        ' cancelado afterwards.
        Me.Hide()
    End Sub


    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub


End Class
