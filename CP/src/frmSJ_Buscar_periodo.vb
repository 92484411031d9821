' Lets the user pick one SJ_LIQUIDACIONES row for the current REGISTRO_CUIT, by year, month and
' liquidation number, filtered by the open and closed checkboxes. LoadTV builds a tree of root,
' years and months. Clicking a month node calls LoadLV, which fills the list with that month's
' liquidations and their receipt counts. On load and on every checkbox change, SeleccionarPeriodo
' reopens the activated period if one is set. Accepting copies the selected row into ANIO, MES and
' LIQUIDACION and clears CANCELADO. The form is hidden rather than closed, so the caller can read
' those public fields afterwards.
Imports GalteMex

Public Class frmSJ_Buscar_periodo

    ''' <summary>
    ''' Starts True so that any exit other than a successful accept reports a cancellation.
    ''' </summary>
    Public CANCELADO As Boolean = True
    Public ANIO As Short
    Public MES As Short
    Public LIQUIDACION As Short
    ''' <summary>
    ''' Both flags are copied into the checkboxes only in Load, so they must be set before the form
    ''' loads.
    ''' </summary>
    Public PARAMETRO_PERIODO_ABIERTO As Boolean = True
    Public PARAMETRO_PERIODO_CERRADO As Boolean = True

    Private Sub frmSJ_Buscar_periodo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' F12 takes the accept path; with no list row selected it does nothing.
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        End If

    End Sub

    Private Sub frmSJ_Buscar_periodo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' If this changes a checkbox's state, CheckedChanged fires, which also rebuilds the tree
        ' before the LoadTV call below.
        chkAbierto.Checked = PARAMETRO_PERIODO_ABIERTO
        chkCerrado.Checked = PARAMETRO_PERIODO_CERRADO

        LoadTV()

        ' -32768 is Short.MinValue; the activated period is preselected only when the activated
        ' year differs from it.
        If SJ_ANIO_ACTIVADO <> -32768 Then
            SeleccionarPeriodo(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)
        End If

    End Sub

    Private Sub tv_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tv.NodeMouseClick

        lv.Items.Clear()

        ' Level 0 is the root, 1 a year and 2 a month, so clicking the root or a year leaves the
        ' list empty.
        If e.Node.Level >= 2 Then
            LoadLV(e.Node)
        End If

    End Sub

    Private Sub LoadTV()

        tv.Nodes.Clear()

        Dim Nodo As TreeNode

        ' SeleccionarPeriodo reaches this root as tv.Nodes(0).
        Nodo = tv.Nodes.Add("Periodos", "Períodos", 0, 0)

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            ' AND binds tighter than OR, so open rows pass only when @ABIERTO is 1 and closed rows
            ' only when @CERRADO is 1; with both boxes unchecked no year is returned and the tree
            ' holds only the root.
            Using oComando As New SqlClient.SqlCommand("SELECT ANIO FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND (CERRADO = 0 AND 1 = @ABIERTO OR CERRADO = 1 AND 1 = @CERRADO) GROUP BY ANIO ORDER BY ANIO DESC", cnn)

                oComando.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                oComando.Parameters.AddWithValue("@ABIERTO", IIf(chkAbierto.Checked, 1, 0))
                oComando.Parameters.AddWithValue("@CERRADO", IIf(chkCerrado.Checked, 1, 0))

                Dim oReader As SqlClient.SqlDataReader = oComando.ExecuteReader

                While oReader.Read

                    Const ICONO As Byte = 0

                    Dim NodoAnio As TreeNode

                    ' The year string is both key and text; SeleccionarPeriodo finds the node by
                    ' anio.ToString.
                    NodoAnio = Nodo.Nodes.Add(oReader("anio").ToString, oReader("anio").ToString, ICONO, ICONO)

                    Using oComando2 As New SqlClient.SqlCommand("SELECT ANIO, MES FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND (CERRADO = 0 AND 1 = @ABIERTO OR CERRADO = 1 AND 1 = @CERRADO) GROUP BY ANIO, MES ORDER BY ANIO, MES", cnn)

                        oComando2.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        oComando2.Parameters.AddWithValue("@ANIO", oReader("anio"))
                        oComando2.Parameters.AddWithValue("@ABIERTO", IIf(chkAbierto.Checked, 1, 0))
                        oComando2.Parameters.AddWithValue("@CERRADO", IIf(chkCerrado.Checked, 1, 0))

                        Dim oReader2 As SqlClient.SqlDataReader = oComando2.ExecuteReader

                        While oReader2.Read()
                            If SJ_ANIO_ACTIVADO = CShort(oReader2("anio")) And SJ_MES_ACTIVADO = CShort(oReader2("mes")) Then
                                ' The key is "MM/" plus the year, so month 3 gets a key of "03/"
                                ' followed by the year, and its text is "03_" plus aTIPOS_MES(2).
                                ' Icon 1 marks the activated year and month, and icon 0 is used
                                ' for all other months.
                                NodoAnio.Nodes.Add(Format(oReader2("mes"), "00") & "/" & oReader2("anio").ToString, Format(oReader2("mes"), "00") & "_" & aTIPOS_MES(CShort(oReader2("mes")) - 1), 1, 1)
                            Else
                                NodoAnio.Nodes.Add(Format(oReader2("mes"), "00") & "/" & oReader2("anio").ToString, Format(oReader2("mes"), "00") & "_" & aTIPOS_MES(CShort(oReader2("mes")) - 1), 0, 0)
                            End If
                        End While

                        oReader2.Close()

                    End Using

                End While

                oReader.Close()

            End Using

        End Using

        ' Only the root is expanded, so years stay collapsed until a selection opens one.
        Nodo.Expand()

    End Sub

    Private Sub SeleccionarPeriodo(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short)

        Dim cerrado As Boolean

        'Buscamos el periodo y lo seleccionamos:

        For Each nodo As TreeNode In tv.Nodes(0).Nodes
            ' Collapsing every year first leaves only the selected period's year open.
            nodo.Collapse()
        Next

        If oSJ_LIQUIDACIONES.EXISTE(anio, mes, liquidacion) Then

            cerrado = oSJ_LIQUIDACIONES.SELECT_CERRADO(anio, mes, liquidacion)

            ' If the checkboxes hide this period's open or closed state, only the list is cleared.
            ' For example, a closed period with only chkAbierto checked makes both negations true.
            If Not (chkAbierto.Checked And Not cerrado) And Not (chkCerrado.Checked And cerrado) Then

                lv.Items.Clear()

            Else

                tv.Nodes(0).Nodes(anio.ToString).Expand()

                ' Builds the same "MM/YYYY" key as LoadTV; for four-digit years, Format(anio,
                ' "0000") equals the year's ToString.
                tv.SelectedNode = tv.Nodes(0).Nodes(anio.ToString).Nodes(Format(mes, "00") & "/" & Format(anio, "0000"))

                LoadLV(tv.SelectedNode)

                ' LoadLV keys each item by the trimmed liquidation number, so LTrim of the Short
                ' gives the matching key.
                lv.Items(LTrim(liquidacion)).Selected = True
                lv.Items(LTrim(liquidacion)).Focused = True
            End If

        End If

    End Sub

    Private Sub LoadLV(ByVal Nodo As TreeNode)

        If Not IsNothing(Nodo) Then

            ' A null node, the root and year nodes all leave the list unchanged.
            If Nodo.Level >= 2 Then

                lv.Items.Clear()

                Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

                    cnn.Open()

                    Using oComando10 As New SqlClient.SqlCommand("SELECT * FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND (CERRADO = 0 AND 1 = @ABIERTO OR CERRADO = 1 AND 1 = @CERRADO) AND ANIO = @ANIO AND MES = @MES ORDER BY LIQUIDACION", cnn)

                        oComando10.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        oComando10.Parameters.AddWithValue("@ABIERTO", IIf(chkAbierto.Checked, 1, 0))
                        oComando10.Parameters.AddWithValue("@CERRADO", IIf(chkCerrado.Checked, 1, 0))
                        ' Both helpers receive the "MM/YYYY" form, the same text cmdAceptar_Click
                        ' later reads from the list's period column.
                        oComando10.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(Nodo.Name))
                        oComando10.Parameters.AddWithValue("@MES", GetMesPeriodo(Nodo.Name))

                        Using oReader10 As SqlClient.SqlDataReader = oComando10.ExecuteReader

                            Dim wicono As Integer

                            While oReader10.Read

                                ' Image 0 marks the activated liquidation; -1 shows no image.
                                If CShort(oReader10("anio")) = SJ_ANIO_ACTIVADO And CShort(oReader10("mes")) = SJ_MES_ACTIVADO And CShort(oReader10("liquidacion")) = SJ_LIQUIDACION_ACTIVADO Then
                                    wicono = 0
                                Else
                                    wicono = -1
                                End If

                                ' Counts the SJ_LIQUIDACIONES_RECIBOS rows for this liquidation;
                                ' the result fills the quantity column.
                                Dim oComando11 As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", cnn)

                                oComando11.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                                oComando11.Parameters.AddWithValue("@ANIO", oReader10("anio"))
                                oComando11.Parameters.AddWithValue("@MES", oReader10("mes"))
                                oComando11.Parameters.AddWithValue("@LIQUIDACION", oReader10("liquidacion"))

                                Dim cantidad As Integer

                                cantidad = oComando11.ExecuteScalar

                                ' The key and text are the trimmed liquidation number. SubItems
                                ' then follow in this order: period (index 1), two-digit
                                ' liquidation (index 2), type, description, receipt count and
                                ' comments. cmdAceptar_Click depends on indexes 1 and 2.
                                Dim item As ListViewItem = lv.Items.Add(LTrim(oReader10("liquidacion").ToString), "", wicono)

                                item.SubItems.Add(Format(oReader10("mes"), "00") & "/" & Format(oReader10("anio"), "0000"))
                                item.SubItems.Add(Format(oReader10("liquidacion"), "00"))
                                item.SubItems.Add(oReader10("tipo_liquidacion").ToString)
                                item.SubItems.Add(oReader10("descripcion").ToString)
                                item.SubItems.Add(cantidad.ToString)
                                item.SubItems.Add(oReader10("comentarios").ToString)

                            End While

                        End Using

                    End Using

                End Using

            End If

        End If

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        CANCELADO = True
        ' Hide keeps the instance and its public fields available to the caller.
        Me.Hide()

    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        ' With nothing selected, accept does nothing: the form stays open and CANCELADO keeps its
        ' value.
        If lv.SelectedItems.Count <> 0 Then

            Me.ANIO = GetAnioPeriodo(lv.SelectedItems(0).SubItems(1).Text)
            Me.MES = GetMesPeriodo(lv.SelectedItems(0).SubItems(1).Text)
            ' Parses the "00"-formatted column, so "03" gives 3.
            Me.LIQUIDACION = Short.Parse(lv.SelectedItems(0).SubItems(2).Text)
            Me.CANCELADO = False

            Me.Hide()

        End If

    End Sub

    Private Sub lv_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv.MouseDoubleClick

        ' A double-click accepts whatever row is currently selected, if any.
        cmdAceptar_Click(sender, e)

    End Sub

    Private Sub chkAbierto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAbierto.CheckedChanged

        ' Rebuilding discards the user's current tree and list state; the activated period is then
        ' reselected under the new filter.
        LoadTV()

        If SJ_ANIO_ACTIVADO <> -32768 Then
            SeleccionarPeriodo(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)
        End If

    End Sub

    ''' <summary>
    ''' Same steps as chkAbierto_CheckedChanged, so either checkbox rebuilds the tree with both
    ''' filters.
    ''' </summary>
    Private Sub chkCerrado_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCerrado.CheckedChanged

        LoadTV()

        If SJ_ANIO_ACTIVADO <> -32768 Then
            SeleccionarPeriodo(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)
        End If

    End Sub
End Class
