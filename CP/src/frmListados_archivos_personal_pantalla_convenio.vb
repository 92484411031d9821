' Lists the active staff records of the current REGISTRO_CUIT whose category belongs to the
' agreement picked in the list view lv. Each selection change runs one parameterized query,
' refills the form-level table dt, binds it to the grid dg sorted by name, and updates the record
' counter. The query adds lookup descriptions, a search text and two 0/1 flags to each record. The
' exit button closes the form.
Imports GalteMex.Module1
Imports System.Data.SqlClient
Imports CP.frmListados_archivos_personal
Imports Fenix_Facturacion_electronica
Imports Melrilia_Encripta_lib

Public Class frmListados_archivos_personal_pantalla_convenio

  ''' <summary>
  ''' Kept for the form's lifetime and reused on every selection, so its columns come from the first
  ''' fill and only its rows are replaced.
  ''' </summary>
  Dim dt As New DataTable

  Private Sub lv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged
    ' The grid shows only its designer-defined columns. It is unbound first, so clearing the
    ' selection leaves the grid empty.
    dg.AutoGenerateColumns = False
    dg.DataSource = Nothing
    If lv.SelectedItems.Count <> 0 Then
      Dim lvi As ListViewItem
      lvi = lv.SelectedItems(0)
      Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
        cn.Open()
        ' The LEFT JOINs give null descriptions for missing lookups, but the WHERE on
        ' SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO still drops records with no matching category. LTRIM
        ' removes the left padding STR adds, so LEGAJO 15 yields "15 " followed by CUIL and
        ' NOMBRE. CECE and FAECYS are 1 when a row with the same REGISTRO_CUIT and LEGAJO exists
        ' in the respective table.
        Dim sql As String = "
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
      LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO WHERE SJ_TABLA_LEGAJOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.ACTIVO = 1 AND SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO = @CODIGO_CONVENIO  AND SJ_TABLA_LEGAJOS.ACTIVO = 1"

        Using da As New SqlDataAdapter(sql, cn)
          da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
          ' The agreement code is read from the selected item's second column as text.
          da.SelectCommand.Parameters.AddWithValue("@CODIGO_CONVENIO", lvi.SubItems(1).Text)
          ' Fill appends, so the old rows are cleared first to avoid mixing agreements.
          dt.Rows.Clear()
          da.Fill(dt)
          Dim bs As New BindingSource
          bs.DataSource = dt
          ' Sorts by the NOMBRE column that SJ_TABLA_LEGAJOS.* returns.
          bs.Sort = "NOMBRE"
          dg.DataSource = bs
          RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count.ToString
        End Using
      End Using
    End If
  End Sub

  Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
    Close()
  End Sub

End Class
