Imports System.Data.SqlClient
Imports System.IO
Imports GalteMex

''' <summary>
''' Reports that read their own data (the definition their class names, run on the connection the
''' program sets): printed from their menus, they hold the rows of the data entered.
''' </summary>
Partial Public Class ReportesTests

    ''' <summary>The named columns of each row of a report table, joined by "|".</summary>
    Private Shared Function Filas(tabla As DataTable, ParamArray columnas() As String) As String()
        Return tabla.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", columnas.Select(Function(c) Convert.ToString(r(c))))).ToArray
    End Function

    <Fact>
    Public Sub ListadoDeAreasMuestraLasAreasDeLaEmpresa()
        IniciarPrograma()
        NuevaEmpresa()
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            oSJ_TABLA_AREAS.INSERT(tr, 2, "ADMINISTRACION")
            tr.Commit()
        End Using
        Dim visto As Tuple(Of String, List(Of DataTable)) = Nothing
        DesdeInicio("IniciarSueldosToolStripButton1",
                    Sub(menu) PulsarMenu(menu, "ListadosAreasToolStripMenuItem1"),
                    Sub(areas)
                        PulsarMenu(areas, "ImprimirToolStripButton")
                        areas.MdiParent.Close()
                    End Sub,
                    Sub(visor)
                        visto = Mostrado(visor, "crv")
                        visor.Close()
                    End Sub)
        Assert.Equal({"1|AREA 1", "2|ADMINISTRACION"}, Filas(visto.Item2.Single, "CODIGO", "DESCRIPCION"))
        Assert.Contains("NOMBRE_EMPRESA = PEREZ ANA", visto.Item1)
    End Sub

End Class
