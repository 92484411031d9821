Imports System.Data.SqlClient
Imports GalteMex
''' <summary>
''' Lets the user pick a person record through modal dialogs and returns its number, with 0 meaning
''' the search was cancelled. One routine reads the number straight from a single search form. The
''' other runs a loop: a criteria form supplies an extra SQL condition, and the people matching the
''' current REGISTRO_CUIT are loaded with their document type, VAT condition and province
''' descriptions. A second form then lists them sorted by name for the final choice.
''' </summary>
Module mLI_Buscar_persona

    ''' <summary>
    ''' The result comes back through the ByRef argument, and a cancelled dialog sets it to 0.
    ''' </summary>
    Public Sub BuscarContribuyenteFacil(ByRef registro As Integer)
        With frmLI_Buscar_persona
            .ShowDialog()
            If Not .CANCELADO Then
                registro = .REGISTRO
            Else
                registro = 0
            End If
            .Dispose()
        End With
    End Sub

    Public Function BuscarContribuyente() As Integer
        Dim resultado As Integer
        Dim TerminarBusqueda As Boolean = False
        Do

            With frmLI_Buscar_persona1
                ' Preset to cancelled so that closing the form without confirming ends the loop
                ' with 0.
                .cancelado = True
                .ShowDialog()
                If Not .cancelado Then
                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cn.Open()
                        ' The form's Where text is appended after AND, so it must be a complete
                        ' SQL condition on these joined tables.
                        Using da As New SqlDataAdapter("SELECT LI_TABLA_PERSONAS.*, LI_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO, LI_TIPOS_CONDICION_IVA.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION_IVA, LI_TIPOS_PROVINCIA.NOMBRE AS NOMBRE_PROVINCIA FROM ((LI_TABLA_PERSONAS LEFT JOIN LI_TIPOS_DOCUMENTO ON LI_TIPOS_DOCUMENTO.TIPO = LI_TABLA_PERSONAS.TIPO_DOCUMENTO) LEFT JOIN LI_TIPOS_PROVINCIA ON LI_TIPOS_PROVINCIA.CODIGO = LI_TABLA_PERSONAS.CODIGO_PROVINCIA) LEFT JOIN LI_TIPOS_CONDICION_IVA ON LI_TIPOS_CONDICION_IVA.TIPO = LI_TABLA_PERSONAS.TIPO_CONDICION_IVA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND " & .Where, cn)
                            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            Dim dt As New DataTable
                            da.Fill(dt)
                            If dt.Rows.Count > 0 Then
                                With frmLI_Buscar_persona2
                                    Dim bs As New BindingSource
                                    bs.DataSource = dt
                                    bs.Sort = "NOMBRE"
                                    .dg.AutoGenerateColumns = False
                                    .dg.DataSource = bs
                                    .ShowDialog()
                                    ' Cancelling the result list does not end the search, because
                                    ' the loop reopens the criteria form.
                                    If Not .cancelado Then
                                        resultado = .numero
                                        TerminarBusqueda = True
                                    End If
                                    .Dispose()
                                End With
                            Else
                                ' An empty result also keeps the loop going so the user can change
                                ' the criteria.
                                MessageBox.Show("La consulta no produjo resultados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                        End Using
                    End Using
                Else
                    TerminarBusqueda = True
                    resultado = 0
                End If
            End With
        Loop Until TerminarBusqueda
        ' The criteria form is reused on every pass and disposed only after the loop ends.
        frmLI_Buscar_persona1.Dispose()
        Return resultado
    End Function

End Module
