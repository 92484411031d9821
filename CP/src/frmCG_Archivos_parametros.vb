' Lets the user view and save two parameters for the current REGISTRO_CUIT: the RECPAM account
' code and the result account code. Load reads the CG_TABLA_PARAMETROS row and shows each stored
' code with its description from oCG_TABLA_CUENTAS. Codes can be typed, with the description
' refreshed on LostFocus, or picked with CG_BuscarCuenta, which returns an account record number.
' Saving validates both codes, then writes them together in one transaction. CANCELADO starts True
' and becomes False only after a successful save, and the form is hidden rather than closed.
Imports GalteMex
Imports Melrilia_Logger
Imports System.Data.SqlClient
Public Class frmCG_Archivos_parametros
    ''' <summary>
    ''' Stays True if the form is dismissed without a successful save.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Private Sub frmCG_Archivos_parametros_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Using CX As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CX.Open()
            Using CMD As SqlCommand = New SqlCommand("SELECT * FROM CG_TABLA_PARAMETROS WHERE REGISTRO_CUIT = @REGISTRO_CUIT", CX)
                CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                Dim DR As SqlDataReader = CMD.ExecuteReader
                ' Only the first matching row is read, and if there is none the boxes stay empty.
                If DR.Read() Then
                    ' An empty stored code skips the description lookup, which needs a record
                    ' number resolved from a real code.
                    If DR.Item("CODIGO_RECPAM").ToString <> "" Then
                        txtCodigo_cuenta_recpam.Text = DR.Item("CODIGO_RECPAM").ToString
                        txtDescripcion_cuenta_recpam.Text = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(oCG_TABLA_CUENTAS.SELECT_REGISTRO(DR.Item("CODIGO_RECPAM").ToString))
                    End If
                    If DR.Item("CODIGO_RESULTADO").ToString <> "" Then
                        txtCodigo_cuenta_resultado.Text = DR.Item("CODIGO_RESULTADO").ToString
                        txtDescripcion_cuenta_resultado.Text = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(oCG_TABLA_CUENTAS.SELECT_REGISTRO(DR.Item("CODIGO_RESULTADO").ToString))
                    End If
                End If
                DR.Close()
            End Using
        End Using
    End Sub

    Private Sub txtCodigo_cuenta_recpam_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo_cuenta_recpam.GotFocus
        txtCodigo_cuenta_recpam.SelectAll()
    End Sub

    Private Sub txtCodigo_cuenta_recpam_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_cuenta_recpam.KeyPress
        Module1.KeyPressed(e, Module1.KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCodigo_cuenta_recpam_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo_cuenta_recpam.LostFocus
        ' The description is cleared first, so an unknown or empty code leaves it blank instead of
        ' showing the previous account's text.
        txtDescripcion_cuenta_recpam.Text = ""
        If oCG_TABLA_CUENTAS.EXISTE(txtCodigo_cuenta_recpam.Text) Then
            Dim TABLA_CUENTAS As Integer = oCG_TABLA_CUENTAS.SELECT_REGISTRO(txtCodigo_cuenta_recpam.Text)
            txtDescripcion_cuenta_recpam.Text = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(TABLA_CUENTAS)
        End If
    End Sub

    Private Sub cmdBuscar_cuenta_recpam_Click(sender As Object, e As EventArgs) Handles cmdBuscar_cuenta_recpam.Click
        Dim TABLA_CUENTAS As Integer
        TABLA_CUENTAS = CG_BuscarCuenta()
        ' A result of 0 means no account was chosen, so only the code is cleared and the old
        ' description remains until the code box next loses focus.
        If TABLA_CUENTAS = 0 Then
            txtCodigo_cuenta_recpam.Text = ""
        Else
            txtCodigo_cuenta_recpam.Text = oCG_TABLA_CUENTAS.SELECT_CODIGO(TABLA_CUENTAS)
            txtDescripcion_cuenta_recpam.Text = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(TABLA_CUENTAS)
            ' Focus goes back to the code box before SendTab is called.
            txtCodigo_cuenta_recpam.Focus()
            SendTab()
        End If
    End Sub

    Private Sub cmdCuentaResultados_Click(sender As Object, e As EventArgs) Handles cmdCuentaResultados.Click
        Dim TABLA_CUENTAS As Integer
        TABLA_CUENTAS = CG_BuscarCuenta()
        If TABLA_CUENTAS = 0 Then
            txtCodigo_cuenta_resultado.Text = ""
        Else
            txtCodigo_cuenta_resultado.Text = oCG_TABLA_CUENTAS.SELECT_CODIGO(TABLA_CUENTAS)
            txtDescripcion_cuenta_resultado.Text = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(TABLA_CUENTAS)
            txtCodigo_cuenta_resultado.Focus()
            SendTab()
        End If
    End Sub

    Private Sub txtCodigo_cuenta_resultado_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo_cuenta_resultado.GotFocus
        txtCodigo_cuenta_resultado.SelectAll()
    End Sub

    Private Sub txtCodigo_cuenta_resultado_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_cuenta_resultado.KeyPress
        Module1.KeyPressed(e, Module1.KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCodigo_cuenta_resultado_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo_cuenta_resultado.LostFocus
        txtDescripcion_cuenta_resultado.Text = ""
        If oCG_TABLA_CUENTAS.EXISTE(txtCodigo_cuenta_resultado.Text) Then
            Dim TABLA_CUENTAS As Integer = oCG_TABLA_CUENTAS.SELECT_REGISTRO(txtCodigo_cuenta_resultado.Text)
            txtDescripcion_cuenta_resultado.Text = oCG_TABLA_CUENTAS.SELECT_DESCRIPCION(TABLA_CUENTAS)
        End If
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        ' Empty codes pass every check here and are still sent to the update calls below.
        If txtCodigo_cuenta_recpam.Text <> "" Then
            If Not oCG_TABLA_CUENTAS.EXISTE(txtCodigo_cuenta_recpam.Text) Then
                MostrarError("Código inexistente.", "ARCHIVOS > PARAMETROS > Grabar", "", Nothing)
                txtCodigo_cuenta_recpam.Focus()
                Exit Sub
            End If
        End If
        ' This runs only after the existence check above has passed, so SELECT_REGISTRO gets a
        ' known code. Only the RECPAM account is tested for the automatic-adjustment flag.
        If txtCodigo_cuenta_recpam.Text <> "" Then
            Dim TABLA_CUENTAS As Integer = oCG_TABLA_CUENTAS.SELECT_REGISTRO(txtCodigo_cuenta_recpam.Text)
            If oCG_TABLA_CUENTAS.SELECT_AJUSTE_AUTOMATICO(TABLA_CUENTAS) Then
                MostrarError("La cuenta que intenta establecer como RECPAM está marcada para actualización automática.", "ARCHIVOS > PARAMETROS > Grabar", "Corriga el dato o cambie de cuenta.", Nothing)
                txtCodigo_cuenta_recpam.Focus()
                Exit Sub
            End If
        End If
        If txtCodigo_cuenta_resultado.Text <> "" Then
            If Not oCG_TABLA_CUENTAS.EXISTE(txtCodigo_cuenta_resultado.Text) Then
                MostrarError("Código inexistente.", "ARCHIVOS > PARAMETROS > Grabar", "", Nothing)
                txtCodigo_cuenta_resultado.Focus()
                Exit Sub
            End If
        End If
        Using CX As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CX.Open()
            ' INSERT, when needed, and both updates share this transaction. If any of them throws
            ' before Commit, the connection is disposed with the transaction uncommitted.
            Dim TX As SqlTransaction = CX.BeginTransaction
            ' The parameters row is created first when missing, so the two UPDATE calls always
            ' have a row to change.
            If Not oCG_TABLA_PARAMETROS.EXISTE() Then
                oCG_TABLA_PARAMETROS.INSERT(TX)
            End If
            oCG_TABLA_PARAMETROS.UPDATE_CODIGO_RECPAM(TX, txtCodigo_cuenta_recpam.Text)
            oCG_TABLA_PARAMETROS.UPDATE_CODIGO_RESULTADO(TX, txtCodigo_cuenta_resultado.Text)
            TX.Commit()
        End Using
        MostrarInformacion("Se guardo el registro.", "ARCHIVOS > PARAMETROS > Grabar")
        CANCELADO = False
        ' Hide keeps the form instance alive, so the caller can still read CANCELADO afterwards.
        Me.Hide()
    End Sub

End Class
