' Lets a user renumber a payroll concept, moving it from the code in txtCodigo1 to a new code in
' txtCodigo2. A concept is picked from a search dialog or typed in, and its description is shown
' from oSJ_TABLA_CONCEPTOS. The update button then runs its checks in order: permission, a backup
' prompt, source parse and existence, target parse and absence, and a final warning. Only after
' all of them pass does it run UPDATE_CODIGO inside one SQL transaction.
Imports GalteMex
Imports TellaNo
Imports Melrilia_Logger

Public Class frmHerramientasTablaConceptosModificarCodigo
#Region ""

    Private Sub cmdBuscarConcepto_Click(sender As Object, e As EventArgs) Handles cmdBuscarConcepto.Click
        ' A result of 0 is treated as no selection, so the fields stay unchanged when the search
        ' is dismissed.
        Dim ID As Integer = mSJBuscar_archivos_concepto.SJ_Buscar_concepto
        If ID <> 0 Then
            txtCodigo1.Text = ID.ToString
            txtDescripcion.Text = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(ID)
            txtCodigo1.Focus()
            ' Focusing the code box and then sending TAB moves the focus on, as if the user had
            ' typed the code and tabbed out.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo1.LostFocus
        ' Non-numeric text leaves the previous description in place rather than clearing it.
        If IsNumeric(txtCodigo1.Text) = True Then
            txtDescripcion.Text = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo1.Text))
        End If
    End Sub

    Private Sub txtCodigo_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo1.GotFocus
        txtCodigo1.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo1.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdUpdateMaestrosYLiquidaciones_Click(sender As Object, e As EventArgs) Handles cmdUpdateMaestrosYLiquidaciones.Click

        ' When MODIFICAR returns False, the handler stops before any prompt or database work.
        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "CONCEPTOS") = False Then
            Exit Sub
        End If

        Dim respuesta, codigo1, codigo2 As Integer
        Dim changeValue As Boolean

        ' The second button is the default, so pressing Enter does not accept the question.
        respuesta = MostrarPregunta("Realizó respaldo de la base de datos? ?", "ARCHIVOS > CONCPETOS > Cambiar código de concepto", MessageBoxDefaultButton.Button2)
        If respuesta = DialogResult.No Then
            Exit Sub
        End If

        ' For example, "12a" fails TryParse, so codigo1 stays 0 and the handler stops here.
        changeValue = Integer.TryParse(txtCodigo1.Text, codigo1)
        If Not changeValue Then
            MostrarError("Código origen inválido.", "ATENCION", "HERRAMIENTAS > CAMBIAR CÓDIGO DE CONCPETOS > Grabar", Nothing)
            txtCodigo1.Focus()
            Exit Sub
        End If

        If Not oSJ_TABLA_CONCEPTOS.EXISTE(codigo1) Then
            MostrarError("Código origen inexistente.", "ATENCION", "HERRAMIENTAS > CAMBIAR CÓDIGO DE CONCPETOS > Grabar", Nothing)
            txtCodigo1.Focus()
            Exit Sub
        End If

        changeValue = Integer.TryParse(txtCodigo2.Text, codigo2)
        If Not changeValue Then
            MostrarError("Código destino inválido.", "ATENCION", "HERRAMIENTAS > CAMBIAR CÓDIGO DE CONCPETOS > Grabar", Nothing)
            txtCodigo2.Focus()
            Exit Sub
        End If

        ' The target code must be unused, so the update always moves the concept onto a free code
        ' and never onto an existing one.
        If oSJ_TABLA_CONCEPTOS.EXISTE(codigo2) Then
            MostrarError("Código destino existente.", "ATENCION", "HERRAMIENTAS > CAMBIAR CÓDIGO DE CONCPETOS > Grabar", Nothing)
            txtCodigo2.Focus()
            Exit Sub
        End If

        respuesta = MostrarPregunta("Ha seleccionado cambiar el código de concepto. " & vbNewLine & "Las fórmulas que hacen referencia al número de concepto que está cambiando no serán actualizadas, si las hubiese el usuario deberá realizar los cambios necesarios a fin de evitar errores de ejecución durante la liquidación y listados del usuario." & vbNewLine & "Esto modifica él código en todos los recibos que ya tiene grabados con anterioridad igual que todas las referencias en conceptos fijos y variables." & vbNewLine & "Ignoar y continuar?", "ARCHIVOS > CONCPETOS > Cambiar código de concepto", MessageBoxDefaultButton.Button2)
        If respuesta = DialogResult.No Then
            Exit Sub
        End If

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Dim tx As SqlClient.SqlTransaction
            tx = cnn.BeginTransaction()
            ' UPDATE_CODIGO gets the transaction, so its work becomes permanent only at Commit. If
            ' it throws, Commit is skipped, and disposing the connection rolls back the open
            ' transaction.
            oSJ_TABLA_CONCEPTOS.UPDATE_CODIGO(tx, codigo1, codigo2)
            tx.Commit()
        End Using
        ' This is reached only after a successful commit, because an exception inside the Using
        ' block skips it.
        MostrarInformacion("El proceso ha concluído.", "ARCHIVOS > CONCPETOS > Cambiar código de concepto")

    End Sub

#End Region

End Class
