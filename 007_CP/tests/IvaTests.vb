Imports System.Data.SqlClient
Imports System.Reflection
Imports GalteMex

''' <summary>
''' The VAT and gross-income module (frmLI_Menu), opened from frmIniciar as a user opens it.
''' </summary>
Public Class IvaTests

    ''' <summary>
    ''' A company as frmArchivos_admin_cuits_grabar adds one: the row and its default activity, concept,
    ''' area and partition; it becomes the active company.
    ''' </summary>
    Public Shared Sub AltaCuit()
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            REGISTRO_CUIT = oTABLA_CUIT.INSERT(tr, "EMPRESA PRUEBA SA", mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto, "30712345671", "", "", "", "", #1/1/2020#, "COMERCIO", "CALLE 1", "CORDOBA", "5000", 4, mLI_TIPOS.LI_TiposPersonaEnum.Juridica, 0, Integer.MinValue)
            oLI_TABLA_ACTIVIDADES.INSERT(tr, "ACTIVIDAD UNICA", mLI_TIPOS.LI_TiposRegimenIIBBENUM.Local, 0, 0, "")
            oLI_TABLA_CONCEPTOS.INSERT(tr, "10", "CONCEPTO UNICO", mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P2100, Integer.MinValue, mLI_TIPOS.LI_TiposDebitoFiscalIVAENUM.VentaCosasMuebles, mLI_TIPOS.LI_TiposCreditoFiscalIVAENUM.CompraBienesExeptoBienesUso, "", "")
            oSJ_TABLA_AREAS.INSERT(tr, 1, "AREA 1")
            oSJ_TABLA_AREAS_PARTICIONES.INSERT(tr, 1, 1, "PARTICION 1")
            tr.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' The named menu item or tool-strip button of a form.
    ''' </summary>
    Public Shared Function Item(f As Form, nombre As String) As ToolStripItem
        Return CType(f.GetType.GetProperty(nombre, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(f), ToolStripItem)
    End Function

    ''' <summary>
    ''' frmIniciar's "Liquidación de IVA && IIBB" button opens frmLI_Menu for the company; the menu item
    ''' opens its form, which the first step gets; the other steps answer the dialogs it opens. The menu
    ''' and frmIniciar close after the first step.
    ''' </summary>
    Public Shared Sub EnMenuLI(menu As String, formulario As Action(Of Form), ParamArray dialogos() As Action(Of Form))
        Dim pasos As New List(Of Action(Of Form)) From {
            Sub(f)
                Item(f, "IniciarLIToolStripButton1").PerformClick()
                f.Close()
            End Sub,
            Sub(f) Item(f, menu).PerformClick(),
            Sub(f)
                Dim menuLI As Form = f.MdiParent
                Try
                    formulario(f)
                Finally
                    f.Close()
                    ' Mono leaves a form disabled after a modal dialog it opened hides.
                    menuLI.Enabled = True
                    menuLI.Close()
                End Try
            End Sub}
        pasos.AddRange(dialogos)
        Responder(Sub()
                      Using f As New frmIniciar
                          f.ShowDialog()
                      End Using
                  End Sub, pasos.ToArray)
    End Sub

    ''' <summary>
    ''' Movimientos > Períodos > Nuevo: the period is saved and, answered Yes, activated.
    ''' </summary>
    Public Shared Sub NuevoPeriodo(periodo As String)
        EnMenuLI("MovimientosPeriodosToolStripMenuItem",
                 Sub(f) Item(f, "NuevoToolStripButton1").PerformClick(),
                 Sub(g)
                     Buscar(Of Control)(g, "txtPeriodo").Text = periodo
                     Buscar(Of ComboBox)(g, "txtCondicion_iva").SelectedValue = CByte(mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto)
                     Pulsar(g, "cmdGrabar")
                 End Sub)
    End Sub

    <Fact>
    Public Sub PeriodoNuevoQuedaActivo()
        IniciarPrograma()
        AltaCuit()
        NuevoPeriodo("11/2026")
        Assert.True(oLI_PERIODOS.EXISTE(2026, 11))
        Assert.Equal(2026, LI_ANIO_ACTIVADO)
        Assert.Equal(11, LI_MES_ACTIVADO)
        Assert.Contains("El período ha sido establecido.", Mensajes)
    End Sub

End Class
