' Edits the FAECYS data for one employee record: branch, category, and the half-day, leave and
' affiliated flags. On load, if a record exists for LEGAJO, the row matching REGISTRO_CUIT and
' LEGAJO fills the controls. On save, both codes are checked as integers, then the record is
' inserted or updated inside a transaction. Both buttons hide the form instead of closing it, and
' CANCELADO reports which one was used.
Imports Melrilia_Logger.Module1
Imports System.Data.SqlClient
Imports GalteMex
Imports GalteMex.Module1
Imports CP.Module1
Public Class frmSJ_Personal_legajos_grabar_faecys
    ''' <summary>
    ''' Must be set by the caller before the form loads, because Load and Grabar both key on it.
    ''' </summary>
    Public LEGAJO As Integer
    ''' <summary>
    ''' Starts True, so any exit other than a successful save reports a cancellation.
    ''' </summary>
    Public CANCELADO As Boolean = True
    Private Sub frmSJ_Personal_legajos_grabar_cece_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If oSJ_TABLA_LEGAJOS_FAECYS.EXISTE(LEGAJO) = True Then
            Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                oConn.Open()
                Using oCmd As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_FAECYS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", oConn)
                    oCmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    oCmd.Parameters.AddWithValue("@LEGAJO", LEGAJO)
                    Dim oReader As SqlDataReader = oCmd.ExecuteReader
                    ' EXISTE has already confirmed a record, so the first row is read without
                    ' testing the result.
                    oReader.Read()
                    txtSucursal.Text = oReader("SUCURSAL").ToString
                    txtCategoria.Text = oReader("CATEGORIA").ToString
                    chkMedia_jornada.Checked = CBool(oReader("MEDIA_JORNADA"))
                    chkLicencia.Checked = CBool(oReader("LICENCIA"))
                    chkAfiliado.Checked = CBool(oReader("AFILIADO"))
                    oReader.Close()
                End Using
            End Using
        End If
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        Dim nSUCURSAL As Integer
        ' Text such as "" or "12a" fails TryParse, so an error is shown, the box is focused and
        ' nothing is written.
        If Integer.TryParse(txtSucursal.Text, nSUCURSAL) = False Then
            MostrarError("Código de sucursal inválido.", "ARCHIVOS > PERSONAL > LEGAJOS > CECE", "", Nothing)
            txtSucursal.Focus()
            Exit Sub
        End If
        Dim nCATEGORIA As Integer
        If Integer.TryParse(txtCategoria.Text, nCATEGORIA) = False Then
            MostrarError("Código de categoría inválido.", "ARCHIVOS > PERSONAL > LEGAJOS > CECE", "", Nothing)
            txtCategoria.Focus()
            Exit Sub
        End If
        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            ' INSERT or UPDATE runs on this transaction, which is committed only after that call
            ' returns.
            Dim oTran As SqlTransaction = oConn.BeginTransaction
            ' The existence check is repeated at save time to choose between inserting and
            ' updating.
            If oSJ_TABLA_LEGAJOS_FAECYS.EXISTE(LEGAJO) = False Then
                oSJ_TABLA_LEGAJOS_FAECYS.INSERT(oTran, LEGAJO, nCATEGORIA, chkMedia_jornada.Checked, chkLicencia.Checked, chkAfiliado.Checked, nSUCURSAL)
            Else
                oSJ_TABLA_LEGAJOS_FAECYS.UPDATE(oTran, LEGAJO, nCATEGORIA, chkMedia_jornada.Checked, chkLicencia.Checked, chkAfiliado.Checked, nSUCURSAL)
            End If
            oTran.Commit()
        End Using
        MostrarInformacion("El registro ha sido grabado.", "ARCHIVOS > PERSONAL > LEGAJOS > CECE")
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub txtId_categoria_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCategoria.KeyPress
        ' Keystrokes go through the shared KeyPressed helper in integer mode, and Grabar still
        ' checks the text with TryParse.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtSucursal_GotFocus(sender As Object, e As EventArgs) Handles txtSucursal.GotFocus
        txtSucursal.SelectAll()
    End Sub

    Private Sub txtSucursal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSucursal.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
End Class
