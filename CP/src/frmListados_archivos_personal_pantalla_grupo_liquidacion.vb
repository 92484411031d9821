' Shows the active staff of the payroll group selected in the list view lv. Each selection runs
' one SQL Server query filtered by REGISTRO_CUIT and the group code, refills the shared table dt,
' and binds it to the grid dg sorted by name. The status label then shows the row count, and the
' exit button closes the form.
Imports System.Windows
Imports System.Data.SqlClient
Imports GalteMex.Module1

Public Class frmListados_archivos_personal_pantalla_grupo_liquidacion
    ''' <summary>
    ''' Shared across selections, so its rows are cleared before each fill and only the latest group
    ''' shows.
    ''' </summary>
    Private dt As New DataTable
    Private Sub lv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged
        ' With AutoGenerateColumns off, the grid shows only its designed columns, whatever extra
        ' columns the query returns.
        dg.AutoGenerateColumns = False
        dg.DataSource = Nothing
        ' Switching items can raise this event while nothing is selected; the grid was already
        ' unbound above, so it stays empty.
        If lv.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        ' Only the first selected item is used.
        Dim lvw As ListViewItem = lv.SelectedItems.Item(0)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            'PERSONAL DEL GRUPO DE LIQUIDACION SELECCIONADO EN EL LISTVIEW
            Dim query = "
      SELECT SJ_TABLA_LEGAJOS.*, 
      LTRIM(STR(SJ_TABLA_LEGAJOS.LEGAJO)) + ' ' + SJ_TABLA_LEGAJOS.CUIL + ' ' + SJ_TABLA_LEGAJOS.NOMBRE AS TEXTO_BUSCAR, 
      SJ_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO, 
      SJ_TIPOS_SEXO.DESCRIPCION AS DESCRIPCION_TIPO_SEXO, 
      SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION AS DESCRIPCION_TIPO_ESTADO_CIVIL, 
      SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, 
      TIPOS_PROVINCIA.NOMBRE AS NOMBRE_PROVINCIA, 
      SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION_REVISTA, 
      SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA, 
      SJ_TABLA_AREAS_PARTICIONES.DESCRIPCION AS DESCRIPCION_PARTICION, 
      SJ_TABLA_LISTAS_ACREDITACION.DESCRIPCION AS DESCRIPCION_LISTA_ACREDITACION, 
      SJ_TABLA_CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO,
      CASE WHEN EXISTS (SELECT * FROM SJ_TABLA_LEGAJOS_CECE WHERE REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND LEGAJO = SJ_TABLA_LEGAJOS.LEGAJO) THEN 1 ELSE 0 END AS CECE,
      CASE WHEN EXISTS (SELECT * FROM SJ_TABLA_LEGAJOS_FAECYS WHERE REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND LEGAJO = SJ_TABLA_LEGAJOS.LEGAJO) THEN 1 ELSE 0 END AS FAECYS
      FROM SJ_TABLA_LEGAJOS 
      LEFT JOIN SJ_TIPOS_DOCUMENTO ON SJ_TIPOS_DOCUMENTO.TIPO = SJ_TABLA_LEGAJOS.TIPO_DOCUMENTO 
      LEFT JOIN SJ_TIPOS_SEXO ON SJ_TIPOS_SEXO.TIPO = SJ_TABLA_LEGAJOS.TIPO_SEXO 
      LEFT JOIN SJ_TIPOS_ESTADO_CIVIL ON SJ_TIPOS_ESTADO_CIVIL.TIPO = SJ_TABLA_LEGAJOS.TIPO_ESTADO_CIVIL 
      LEFT JOIN TIPOS_PROVINCIA ON TIPOS_PROVINCIA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_PROVINCIA 
      LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA 
      LEFT JOIN SJ_TABLA_AREAS_PARTICIONES ON SJ_TABLA_AREAS_PARTICIONES.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND SJ_TABLA_AREAS_PARTICIONES.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA AND SJ_TABLA_AREAS_PARTICIONES.CODIGO_PARTICION = SJ_TABLA_LEGAJOS.CODIGO_PARTICION 
      LEFT JOIN SJ_TABLA_LISTAS_ACREDITACION ON SJ_TABLA_LISTAS_ACREDITACION.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND SJ_TABLA_LISTAS_ACREDITACION.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_LISTA_ACREDITACION 
      LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION 
      LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA 
      LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO WHERE SJ_TABLA_LEGAJOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.ACTIVO = 1 AND EXISTS (SELECT * FROM SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION WHERE SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION.LEGAJO = SJ_TABLA_LEGAJOS.LEGAJO AND SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION.GRUPO_LEGAJOS = @GRUPO_LEGAJOS)"
            ' LEFT JOINs keep employees whose lookup codes have no match, with NULL descriptions.
            ' CECE and FAECYS are 1 or 0 depending on whether a matching row exists. LTRIM strips
            ' the padding STR adds, so file 25 gives "25 " followed by CUIL and name.
            Using da As New SqlDataAdapter(query, cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' The group code is the text of the item's second column.
                da.SelectCommand.Parameters.AddWithValue("@GRUPO_LEGAJOS", lvw.SubItems(1).Text)
                dt.Rows.Clear()
                da.Fill(dt)
                Dim bs As New BindingSource
                bs.DataSource = dt
                ' The sort needs a NOMBRE column, which comes from SJ_TABLA_LEGAJOS.*.
                bs.Sort = "NOMBRE"
                dg.DataSource = bs
                RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count.ToString
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Closes the form with no further checks.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Close()
    End Sub
End Class
