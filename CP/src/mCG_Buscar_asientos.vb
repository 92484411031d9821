Imports GalteMex.Module1
Imports System.Data.SqlClient

Module mCG_Buscar_asientos

    ''' <summary>
    ''' Alternates two dialogs until a choice is made. Cancelling the criteria dialog ends the
    ''' search with 0, while cancelling the results list returns to the criteria dialog for another
    ''' try. Returns the results form's REGISTRO after a choice.
    ''' </summary>
    Public Function BuscarCG_Asientos() As Integer

        Dim BBBB As Boolean = False
        Dim PP As Integer
        Do
            With frmCG_Buscar_asientos1
                .ShowDialog()
                If Not .CANCELADO Then

                    Using ACCESO As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        ACCESO.Open()
                        ' The rows are the company's purchase invoices (REGISTRO_CUIT) joined to
                        ' their descriptions and narrowed by the criteria dialog's SQL_WHERE text;
                        ' the LEFT JOINs keep invoices that have no jurisdiction or sale
                        ' condition.
                        Dim STRsql As String = "SELECT LI_COMPRAS_FACTURAS.*," & _
                                               " LI_TIPOS_COMPROBANTE.DESCRIPCION AS TIPO_COMPROBANTE, LI_TIPOS_CONDICION_IVA.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION_IVA," & _
                                               " LI_TIPOS_PROVINCIA.NOMBRE AS NOMBRE_JURISDICCION, LI_TIPOS_CONDICION_VENTA.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION_VENTA FROM ((((LI_COMPRAS_FACTURAS" & _
                                               " INNER JOIN LI_TIPOS_COMPROBANTE ON LI_TIPOS_COMPROBANTE.TIPO = LI_COMPRAS_FACTURAS.TIPO_COMPROBANTE) INNER JOIN LI_TIPOS_CONDICION_IVA ON LI_TIPOS_CONDICION_IVA.TIPO = LI_COMPRAS_FACTURAS.TIPO_CONDICION_IVA)" & _
                                               " LEFT JOIN LI_TIPOS_PROVINCIA ON LI_TIPOS_PROVINCIA.CODIGO = LI_COMPRAS_FACTURAS.CODIGO_JURISDICCION) LEFT JOIN LI_TIPOS_CONDICION_VENTA ON LI_TIPOS_CONDICION_VENTA.TIPO = LI_COMPRAS_FACTURAS.CONDICION_VENTA)" & _
                                               " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & .SQL_WHERE
                        Using ADP As New SqlDataAdapter(STRsql, ACCESO)
                            Dim TABLA As New DataTable
                            ADP.Fill(TABLA)
                            With frmCG_Buscar_asientos2
                                Dim BS As New BindingSource
                                BS.DataSource = TABLA
                                ' The list is ordered by NOMBRE through the BindingSource rather
                                ' than in the query, and with AutoGenerateColumns off the grid
                                ' shows only its own defined columns.
                                BS.Sort = "NOMBRE"
                                .dg.AutoGenerateColumns = False
                                .dg.DataSource = BS
                                .ShowDialog()
                                If Not .CANCELADO Then
                                    PP = .REGISTRO
                                    BBBB = True
                                End If
                                .Dispose()
                            End With
                        End Using
                    End Using
                Else 'If Not .CANCELADO Then
                    BBBB = True
                    PP = 0
                End If
            End With
        Loop Until BBBB
        ' The criteria form is disposed only after the loop, so retries reuse it; the results form
        ' is disposed on every pass.
        frmCG_Buscar_asientos1.Dispose()
        Return PP
    End Function

End Module
