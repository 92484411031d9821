' Lets the user pick a period (year and month) for the current REGISTRO_CUIT. A tree lists the
' years found in LI_PERIODOS, and clicking a year fills the list with that year's months.
' Accepting parses the year and month back out of the period text in the list, stores them in
' PARAMETRO_ANIO and PARAMETRO_MES, clears CANCELADO and hides the form, so those fields stay
' readable on the form object. If PARAMETRO_ANIO and PARAMETRO_MES are set before loading and that
' period exists, the load preselects it.
Imports System.Data.SqlClient
Imports GalteMex.Module1
Imports GalteMex.LI_Module1
Imports TellaNo.oSeguridad
Imports GalteMex
Imports GalteMex.Modulo_Facturacion.iModulo_Facturacion
Public Class frmLI_Buscar_periodo
    ''' <summary>
    ''' Starts True and only cmdAceptar_Click sets it False, so leaving through Salir keeps it True.
    ''' </summary>
    Public CANCELADO As Boolean = True
    Public PARAMETRO_ANIO As Int16
    Public PARAMETRO_MES As Int16
    Private Sub frmLI_Buscar_movimientos_periodo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadTV()

    End Sub

    Private Sub tv_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tv.NodeMouseClick

        ' Level 0 is the root "Periodos" node, so clicking the root loads nothing.
        If e.Node.Level >= 1 Then LoadLV(e.Node)

    End Sub

    Private Sub LoadTV()

        tv.Nodes.Clear()

        Dim Nod As TreeNode

        ' Year child nodes are keyed by the year text, which the preselection below uses to find
        ' them by key.
        Nod = tv.Nodes.Add("Periodos", "Períodos", 0, 0)

        Using Conexion_SQLServer As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            Conexion_SQLServer.Open()

            Using Comando_SQLServer As New SqlCommand("SELECT ANIO FROM LI_PERIODOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT GROUP BY ANIO ORDER BY ANIO DESC", Conexion_SQLServer)

                Comando_SQLServer.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)

                Dim Reader_SQLServer As SqlDataReader = Comando_SQLServer.ExecuteReader()

                Do While Reader_SQLServer.Read()

                    Nod.Nodes.Add(Reader_SQLServer("anio").ToString, Reader_SQLServer("anio").ToString, 0, 0)

                Loop

                Reader_SQLServer.Close()

            End Using

        End Using

        ' For example, PARAMETRO_ANIO 2023 finds the node keyed "2023", and LTrim turns
        ' PARAMETRO_MES 3 into "3", the key LoadLV gives that month's item.
        If oLI_PERIODOS.EXISTE(Me.PARAMETRO_ANIO, Me.PARAMETRO_MES) = True Then

            Nod.Expand()
            tv.SelectedNode = tv.Nodes(0).Nodes(Me.PARAMETRO_ANIO.ToString)
            LoadLV(tv.SelectedNode)
            lv.Items(LTrim(Me.PARAMETRO_MES)).Selected = True
            lv.Items(LTrim(Me.PARAMETRO_MES)).Focused = True

        End If

    End Sub

    Private Sub LoadLV(ByVal Nodo As TreeNode)

        Dim Lvi As ListViewItem
        Dim ImageIndex As Int32

        If Nodo.Level >= 1 Then

            lv.Items.Clear()

            Using Conexion_SQLServer As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                Conexion_SQLServer.Open()

                Using Comando_SQLServer As New SqlCommand("SELECT * FROM LI_PERIODOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO ORDER BY MES", Conexion_SQLServer)

                    Comando_SQLServer.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    Comando_SQLServer.Parameters.AddWithValue("@ANIO", Nodo.Name)

                    Using Reader_SQLServer As SqlDataReader = Comando_SQLServer.ExecuteReader()

                        Do While Reader_SQLServer.Read()

                            ' Image 0 marks the active period; -1 shows no image.
                            If CShort(Reader_SQLServer("anio")) = LI_ANIO_ACTIVADO And CShort(Reader_SQLServer("mes")) = LI_MES_ACTIVADO Then
                                ImageIndex = 0
                            Else
                                ImageIndex = -1
                            End If

                            ' The month is the item's key, and its text is empty, so SubItems(1)
                            ' is the closed mark and SubItems(2) is the period text.
                            Lvi = lv.Items.Add(LTrim(Reader_SQLServer("mes").ToString), "", ImageIndex)

                            If CBool(Reader_SQLServer("cerrado")) = True Then

                                Lvi.SubItems.Add("X")

                            Else

                                Lvi.SubItems.Add("")

                            End If

                            ' For example, mes 3 and anio 2023 give "03/2023 - " followed by the
                            ' month description. GetAnioPeriodo and GetMesPeriodo later parse this
                            ' text.
                            Lvi.SubItems.Add(Format(Format(Reader_SQLServer("mes"), "00") & "/" & Format(Reader_SQLServer("anio"), "0000"), "") & " - " & oTIPOS_MES.SELECT_DESCRIPCION(CByte(Reader_SQLServer("MES"))))

                            Lvi.SubItems.Add(Reader_SQLServer("observaciones").ToString)

                        Loop

                    End Using

                End Using

            End Using

        End If

    End Sub


    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click

        ' Hiding instead of closing keeps the form and its fields available.
        Me.Hide()

    End Sub

    Private Sub lv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.DoubleClick

        ' A nonzero Count converts to True, so a double-click on a selected month works like
        ' Aceptar.
        If lv.SelectedItems.Count Then
            cmdAceptar_Click(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Has no Handles clause. After the MODIFICAR check, it opens the parameters dialog modally for
    ''' the selected period and disposes that dialog once it closes.
    ''' </summary>
    Private Sub ModificarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MODIFICAR(GalteMex.Module1.USUARIO, "LIQUIDACION IVA", "MOVIMIENTOS", "PERIODOS") = True Then

            Dim oAnio, oMes As Short

            oAnio = GalteMex.Module1.GetAnioPeriodo(lv.SelectedItems(0).SubItems(2).Text)
            oMes = GalteMex.Module1.GetMesPeriodo(lv.SelectedItems(0).SubItems(2).Text)

            With frmLI_Movimientos_periodos_parametros

                .PARAMETRO_ANIO = oAnio
                .PARAMETRO_MES = oMes
                .ShowDialog()
                .Dispose()

            End With

        End If

    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        ' With nothing selected, the form stays open and CANCELADO is unchanged.
        If lv.SelectedItems.Count Then

            Me.PARAMETRO_ANIO = GalteMex.Module1.GetAnioPeriodo(lv.SelectedItems(0).SubItems(2).Text)
            Me.PARAMETRO_MES = GalteMex.Module1.GetMesPeriodo(lv.SelectedItems(0).SubItems(2).Text)

            Me.CANCELADO = False
            Me.Hide()

        End If

    End Sub

End Class
