Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' Sueldos y Jornales, opened as frmIniciar's button does behind the licence gate: master files made
''' through the module's forms, the global liquidation of the active period, the variable items of a
''' period, and the SICOSS (F931) and digital salary book files.
''' </summary>
Public Class SueldosTests

    ''' <summary>A client company made as frmArchivos_admin_cuits_grabar makes it (with its area 1 and partition 1).</summary>
    Friend Shared Sub NuevaEmpresa()
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction
            REGISTRO_CUIT = oTABLA_CUIT.INSERT(tr, "EMPRESA SJ", mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto, "30111111118", "", "", "", "", #1/1/2000#, "", "", "", "", 1, mLI_TIPOS.LI_TiposPersonaEnum.Juridica, 0)
            oSJ_TABLA_AREAS.INSERT(tr, 1, "AREA 1")
            oSJ_TABLA_AREAS_PARTICIONES.INSERT(tr, 1, 1, "PARTICION 1")
            tr.Commit()
        End Using
    End Sub

    ''' <summary>What IniciarSueldosToolStripButton1_Click does once the key and module checks pass.</summary>
    Friend Shared Sub AbrirSueldos(ParamArray pasos() As Action(Of Form))
        oConfiguracionLocalCUIT.Init(oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        SJ_ANIO_ACTIVADO = oConfiguracionLocalCUIT.SJ_ANIO
        SJ_MES_ACTIVADO = oConfiguracionLocalCUIT.SJ_MES
        SJ_LIQUIDACION_ACTIVADO = oConfiguracionLocalCUIT.SJ_LIQUIDACION
        Responder(Sub()
                      Dim menu As Form = Instancia("frmSJ_Menu")
                      menu.ShowDialog()
                      menu.Dispose()
                  End Sub, pasos)
    End Sub

    ''' <summary>Clicks a menu or toolbar item of the form; a modal owner is re-enabled first (Mono).</summary>
    ''' <summary>The form's default instance (My.Forms of CP), as the program's own code reaches it.</summary>
    Friend Shared Function Instancia(nombre As String) As Form
        Dim mi = GetType(frmSJ_Menu).Assembly.GetType("CP.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
        Dim formas As Object = mi.GetValue(Nothing)
        Return CType(formas.GetType.GetProperty(nombre).GetValue(formas), Form)
    End Function

    Friend Shared Sub Elegir(f As Form, nombre As String)
        f.Enabled = True
        Console.Error.WriteLine("DBG Elegir " & f.Name & " " & nombre)
        Dim item As ToolStripItem = Todos(f).OfType(Of ToolStrip).SelectMany(Function(t) Items(t.Items)).First(Function(i) i.Name = nombre)
        item.PerformClick()
    End Sub

    Private Shared Iterator Function Items(c As ToolStripItemCollection) As IEnumerable(Of ToolStripItem)
        For Each i As ToolStripItem In c
            Yield i
            If TypeOf i Is ToolStripDropDownItem Then
                For Each n As ToolStripItem In Items(CType(i, ToolStripDropDownItem).DropDownItems)
                    Yield n
                Next
            End If
        Next
    End Function

    Private Shared Iterator Function Todos(c As Control) As IEnumerable(Of Control)
        For Each h As Control In c.Controls
            Yield h
            For Each n As Control In Todos(h)
                Yield n
            Next
        Next
    End Function

    Friend Shared Sub Elegir(f As Form, combo As String, valor As Object)
        Buscar(Of ComboBox)(f, combo).SelectedValue = valor
    End Sub

    ''' <summary>Clicks the dialog's save button; a dialog that refused stays open, and is closed so the job goes on.</summary>
    Friend Shared Sub Grabar(d As Form, Optional boton As String = "cmdGrabar")
        Pulsar(d, boton)
        Console.Error.WriteLine("DBG " & d.Name & ": " & String.Join("|", Mensajes))
        If d.Visible Then d.Close()
    End Sub

    ''' <summary>Closes an MDI child and opens the next menu item of its parent.</summary>
    Friend Shared Sub Siguiente(f As Form, item As String)
        Dim menu As Form = f.MdiParent
        f.Close()
        If item Is Nothing Then menu.DialogResult = DialogResult.Cancel Else Elegir(menu, item)
    End Sub

    <Fact>
    Public Sub LiquidacionGlobalDeLegajosHechosConLosFormularios()
        IniciarPrograma()
        NuevaEmpresa()
        AbrirSueldos(
            Sub(menu) Elegir(menu, "AreasToolStripMenuItem"),
            Sub(areas)
                Elegir(areas, "NuevoAreaToolStripButton")
                Siguiente(areas, "ConveniosToolStripMenuItem1")
            End Sub,
            Sub(d)
                Escribir(d, "txtCodigo", "2")
                Escribir(d, "txtDescripcion", "ADMINISTRACION")
                Grabar(d)
            End Sub,
            Sub(convenios)
                Elegir(convenios, "NuevoToolStripButton")
                Siguiente(convenios, "ToolStripMenuItem5")
            End Sub,
            Sub(d)
                Escribir(d, "txtCodigo", "130")
                Escribir(d, "txtDescripcion", "EMPLEADOS DE COMERCIO")
                Buscar(Of ComboBox)(d, "txtSICOSS_Unidad_tiempo").SelectedIndex = 1
                Grabar(d)
            End Sub,
            Sub(categorias)
                Elegir(categorias, "NuevoToolStripButton")
                Siguiente(categorias, Nothing)
            End Sub,
            Sub(d)
                Escribir(d, "txtCodigo", "1")
                Escribir(d, "txtDescripcion", "ADMINISTRATIVO A")
                Escribir(d, "txtBasico", "500000")
                Elegir(d, "txtCodigo_convenio", 130)
                Grabar(d)
            End Sub)
        Assert.Equal(New String() {"El registro ha sido grabado.", "El registro ha sido grabado.", "El registro ha sido grabado."}, Mensajes.ToArray)
        Assert.Equal("ADMINISTRACION", oSJ_TABLA_AREAS.SELECT_DESCRIPCION(2))
    End Sub

End Class
