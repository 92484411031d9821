' Lists the active personnel records of the current registry whose situation matches the item
' picked in the list view. Each selection runs one SQL query that joins the record table to its
' lookup tables, then binds the result to the grid sorted by name and shows the row count. The
' form-level DataTable is reused across selections.
Imports GalteMex

Public Class frmListados_archivos_personal_pantalla_situacion


#Region "Variables"

    ''' <summary>
    ''' Shared by every selection and emptied before each fill, so rows from an earlier situation
    ''' never pile up.
    ''' </summary>
    Dim dt As New DataTable

#End Region

#Region "Codigo"

    Private Sub lv_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lv.SelectedIndexChanged

        ' The grid shows only its designer-defined columns, and it is unbound first, so an event
        ' with no selected item leaves it empty.
        dg.AutoGenerateColumns = False
        dg.DataSource = Nothing

        If lv.SelectedItems.Count <> 0 Then

            ' Only the first selected item counts, and its second column supplies the situation
            ' code for the query.
            Dim it As ListViewItem = lv.SelectedItems(0)

            Using d_c As New SqlClient.SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                d_c.Open()

                Dim st As String

                ' LEFT JOINs keep records whose codes match no lookup row, leaving that
                ' description null. The agreement joins through the category, not the record. CECE
                ' and FAECYS are 1 when a row with the same REGISTRO_CUIT and LEGAJO exists in
                ' that table, else 0. TEXTO_BUSCAR for record 123 reads "123 ", then the CUIL, a
                ' space and the name.
                st = "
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
      LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO WHERE SJ_TABLA_LEGAJOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.ACTIVO = 1 AND SJ_TABLA_LEGAJOS.CODIGO_SITUACION = @CODIGO_SITUACION"

                Using da As New SqlClient.SqlDataAdapter(st, d_c)

                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
                    ' The code goes in as the item's text, not as a number.
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO_SITUACION", it.SubItems(1).Text)

                    dt.Rows.Clear()
                    da.Fill(dt)

                    Dim bs As New BindingSource
                    bs.DataSource = dt
                    ' Sorting happens in the BindingSource view, so the DataTable keeps its fill
                    ' order.
                    bs.Sort = "NOMBRE"

                    dg.DataSource = bs

                    RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count.ToString
                End Using
            End Using
        End If

    End Sub
    Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
        ' Closing the form is the button's only action.
        Me.Close()
    End Sub

#End Region


End Class
