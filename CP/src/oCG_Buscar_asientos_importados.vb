Imports System.Data.SqlClient
Imports GalteMex
Imports GalteMex.mCG_TIPOS

Friend Class oCG_Buscar_asientos_importados
    ''' <summary>
    ''' Set from the chosen grid row only when a row is picked; otherwise they keep their previous
    ''' values.
    ''' </summary>
    Public Shared ANIO As Short
    Public Shared MES As Short
    Public Shared TIPO As CG_TiposAsientoAutomaticoENUM
    Public Shared Function Buscar() As Boolean
        Dim CANCELADO As Boolean
        Dim SALIR As Boolean = False
        ' Each pass shows the filter dialog, then the results list; backing out of the list
        ' returns to the filter dialog.
        Do
            'aqui va todo si tengo q hacer mas de un ciclo
            With frmCG_Buscar_asientos_automaticos_li1
                .ShowDialog()
                If .CANCELADO = False Then

                    Using CN_DB As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                        CN_DB.Open()
                        ' Joins the base query with the REGISTRO_CUIT condition and the WHERE
                        ' clause built by the filter form.
                        Using SA_BD As New SqlDataAdapter(oCG_AUTOMATICOS_LI.SQL & " WHERE CG_IMPORTACIONES.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & .SQL_WHERE, CN_DB)
                            Dim DT_DB As New DataTable
                            SA_BD.Fill(DT_DB)
                            With frmCG_Buscar_asientos_automaticos_li2
                                Dim BS As New BindingSource
                                BS.DataSource = DT_DB
                                BS.Sort = "NOMBRE"
                                .dg.AutoGenerateColumns = False
                                .dg.DataSource = BS
                                .ShowDialog()
                                If .CANCELADO = False AndAlso .dg.CurrentRow IsNot Nothing Then
                                    ANIO = .dg.CurrentRow.Cells("dgcAnio").Value
                                    MES = .dg.CurrentRow.Cells("dgcMes").Value
                                    TIPO = .dg.CurrentRow.Cells("dgcTipo").Value
                                    ' Returned as True when a row was picked; the filter dialog's
                                    ' cancel path returns False.
                                    CANCELADO = True
                                    SALIR = True
                                End If
                                ' Disposing each pass means the next use of the default instance
                                ' creates a fresh list form.
                                .Dispose()
                            End With
                        End Using
                    End Using
                Else
                    'si cancelo buscar de vbp, me voy
                    SALIR = True
                    CANCELADO = False
                End If
            End With
        Loop Until SALIR
        frmCG_Buscar_asientos_automaticos_li1.Dispose()
        Return CANCELADO
    End Function

End Class
