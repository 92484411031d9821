Public Class frmListados_diseñador_mis_reportes_columnas_campos
    ''' <summary>
    ''' Starts True and only Aceptar sets it False, so closing the window by any other path reads as
    ''' cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    'PROCEDIMIENTOS INTERNOS
    Private Sub frmReportesXMLDisenioCampos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each row's own text stays blank to fill the narrow checkbox column, and subitems must be
        ' added in header order so subitem n lines up under column n.
        Dim cColeccionCamposDisenadorMisReportes As New cColeccionCamposDisenadorMisReportes

        'LISTADO DE CAMPOS DEL MODELO

        'adjunto a la lista los distintos campos que son seleccionables en el modelo

        'los recorro
        For Each oColumnaInformeXML As cColumnaInformeXML In cColeccionCamposDisenadorMisReportes.Coleccion
            'creo un nuevo objeto listviewitem
            Dim li As ListViewItem = lv.Items.Add("")
            'adjunto los datos de la columna
            li.SubItems.Add(oColumnaInformeXML.Formula)
            li.SubItems.Add(oColumnaInformeXML.Titulo1)
            li.SubItems.Add(oColumnaInformeXML.Titulo2)
            li.SubItems.Add(oColumnaInformeXML.Titulo3)
            li.SubItems.Add(oColumnaInformeXML.Longitud.ToString)
            li.SubItems.Add(oColumnaInformeXML.Formato)
            li.SubItems.Add(oColumnaInformeXML.Alin.ToString)
            li.SubItems.Add(CStr(IIf(oColumnaInformeXML.Totaliza, "√", "")))
        Next oColumnaInformeXML

    End Sub

    'PROCEDIMIENTOS PRINCIPALES 
    Private Sub TodosToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TodosToolStripButton.Click
        'selecciono todos
        For Each li As ListViewItem In lv.Items
            'marco
            li.Checked = True
        Next li

    End Sub

    Private Sub NingunoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NingunoToolStripButton.Click
        'recorro todos
        For Each li As ListViewItem In lv.Items
            'desmarco
            li.Checked = False
        Next li

    End Sub

    Private Sub InvertirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvertirToolStripButton.Click
        'recorro todos
        For Each li As ListViewItem In lv.Items
            'como vale si esta chequeado, su valor contrario es si debe de no estarlo
            li.Checked = Not li.Checked
        Next li

    End Sub

    ''' <summary>
    ''' Esc also lands here, because the form's CancelButton is this button.
    ''' </summary>
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        'tiene que estar seleccionado al menos uno
        If lv.CheckedItems.Count = 0 Then
            ' The dialog stays open and cancelado is unchanged, since this button carries no
            ' DialogResult.
            Exit Sub
        End If

        cancelado = False
        ' Hide keeps the form and its ticked rows intact after the dialog goes away.
        Me.Hide()
    End Sub

End Class
