' When an area is picked in the list view, the form loads that area's active rows from
' SJ_TABLA_LEGAJOS for the current REGISTRO_CUIT and shows them in the grid, sorted by NOMBRE. The
' query adds lookup descriptions and two 0/1 flags. The form-level DataTable is reused: each
' selection clears it and fills it again. The status label then shows the row count.
Imports System.Data.SqlClient
Imports GalteMex.Module1

Public Class frmListados_archivos_personal_pantalla_area
    'DECLARACION VARIABLE
    Dim dt As New DataTable

    'SELECCIONO EL AREA PARA VER QUE LEGAJOS PERTENECEN
    Private Sub lv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged
        ' Columns are not generated automatically, so the grid shows only its designed columns,
        ' and they bind by name to the query's columns.
        dg.AutoGenerateColumns = False
        ' The grid is emptied before the check below, so removing the selection leaves it blank
        ' instead of showing the previous area.
        dg.DataSource = Nothing
        If lv.SelectedItems.Count = 0 Then Exit Sub
        ' Only the first selected item is used, even when several are selected.
        Dim lvi As ListViewItem = lv.SelectedItems.Item(0)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim Consulta As String
            ' The LEFT JOINs keep a row even when a lookup has no match; its description is then
            ' NULL. The area, partition and accreditation lookups also match on REGISTRO_CUIT.
            ' TEXTO_BUSCAR joins the trimmed number, CUIL and name with spaces, so record 15 named
            ' PEREZ gives "15 <CUIL> PEREZ". CECE and FAECYS are 1 when a matching row exists in
            ' their tables.
            Consulta = "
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
      LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO WHERE SJ_TABLA_LEGAJOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.ACTIVO = 1 AND CODIGO_AREA = @CODIGO_AREA AND ACTIVO = 1 "
            Using da As New SqlDataAdapter(Consulta, cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' The area code is taken as text from the item's second column.
                da.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", lvi.SubItems(1).Text)
                'Limpio la tabla
                dt.Rows.Clear()
                'Cargo la tabla
                da.Fill(dt)

                ' ordena y crear Bindingsurce
                Dim bs As New BindingSource
                bs.DataSource = dt
                ' The sort applies only to the binding view. The order of rows in dt does not
                ' change.
                bs.Sort = "NOMBRE"

                dg.DataSource = bs
                ' The count is read after binding, so it reflects the area just loaded.
                RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count.ToString
            End Using
        End Using
    End Sub

    'SALIR .- ESC o X
    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
