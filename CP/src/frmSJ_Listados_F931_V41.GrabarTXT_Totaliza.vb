' Produces the SICOSS text export for the active year and month. The Generar button clears the
' work tables, asks for a target file, runs PROCESO and then sorts each dtPadron row into the
' omitted, error or exported table. Totaliza then adds configuration warnings read from the
' database and fills the summary list from the exported and error rows. GrabarArchivoTXT writes
' each exported row as one fixed-width line. The tables, the warning list and the total_* fields
' are class state shared by these steps, so totals and file writing must come after the routing;
' the CUIL box handlers separately look up one worker's LEGAJO and NOMBRE.
Imports GalteMex

Partial Public Class frmSJ_Listados_F931_V41
    Inherits System.Windows.Forms.Form

#Region "Declaraciones para Resumen"

#End Region

#Region "Declaraciones"

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses on the click handlers below can bind to these
    ''' toolbar buttons; Cancelar is shown only while a generation is running.
    ''' </summary>
    Friend WithEvents GenerarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CancelarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents SalirToolStripButton1 As System.Windows.Forms.ToolStripButton

#End Region

    ''' <summary>
    ''' Writes one line per exported row, concatenating fixed-width fields with no separators, so
    ''' every field must keep its exact width or all later columns shift.
    ''' </summary>
    Private Sub GrabarArchivoTXT()

        ' Running line counter starting at 1, always equal to I + 1; it is stored back into each
        ' row's RENGLON so a line in the file can be matched to its row.
        Dim R As Integer = 0

        ' The writer is created outside the Try, so a failure to open the file throws before
        ' anything needs closing. Append is False, so an existing file is overwritten. ASCII
        ' encoding turns characters outside ASCII, such as accented letters in names, into
        ' question marks, which keeps one character per byte in the fixed columns.
        Dim sw As New IO.StreamWriter(SaveDlg.FileName, False, System.Text.Encoding.ASCII)
        Dim REGISTRO As DataSetLISTADOS_SICOSS.REGISTROS931Row
        Try
        For I = 0 To dtExportado.Count - 1
            R = R + 1
            REGISTRO = dtExportado(I)
            ' This changes the row inside dtExportado itself, so RENGLON is only filled after the
            ' file has been written.
            REGISTRO.RENGLON = R
            'tipo de registro 1 an 2 “01”
            'CUIL del trabajador n 11
            sw.Write(REGISTRO.CUIL)
            'Apellido y nombres del trabajador c 30
            sw.Write((REGISTRO.NOMBRE & Space(30)).Substring(0, 30))
            'Marca de Trabajador Casado n 1
            If REGISTRO.CONYUGE Then sw.Write("T") Else sw.Write("F")
            'Cantidad de hijos menores de 18 años que cumplen con los requisitos legales y que han generado el
            'derecho al cobro de asignaciones familiares n 2
            sw.Write(Format(REGISTRO.CANTIDAD_HIJOS, "00"))
            'Código de Situación n 2
            sw.Write(Format(REGISTRO.CODIGO_SITUACION, "00"))
            'Código de Condición n 2
            sw.Write(Format(REGISTRO.CODIGO_CONDICION, "00"))
            'Código de Actividad n 3
            sw.Write(Format(REGISTRO.CODIGO_ACTIVIDAD, "000"))
            'Código de Zona n 2
            sw.Write(Format(REGISTRO.CODIGO_ZONA, "00"))
            'Porcentaje de Aporte Adicional de Seguridad Social n 5, decimal 2. Incluir el punto decimal
            sw.Write(FormatConComa(REGISTRO.PORCENTAJE_APORTE_ADICIONAL_SS, "00.00"))
            'Código de Modalidad de Contratación n 3
            sw.Write(Format(REGISTRO.CODIGO_CONTRATACION, "000"))
            'Código de Obra Social n 6
            sw.Write(Format(Long.Parse(REGISTRO.CODIGO_OBRA_SOCIAL), "000000"))
            'Cantidad de Adherentes n 2
            sw.Write(Format(REGISTRO.ADHERENTES_OS, "00"))

            ' Money fields go through FormateaRemuneracion, which right-aligns the amount in the
            ' given width, here 12 columns for the total and for the first remuneration.
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION_TOTAL, 12))
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION1, 12))
            'Remuneraciòn N°3 9 Asignaciones familiares pagadas por el empleador n 9, decimal 2
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION_TIPO6, 9))
            'Remuneracìon N°4 Contribuciòn Tareas Diferenciales 
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION_TIPO4, 9))
            'Remuneraciòn N°5 Recomposición de haberes no percibidos durante el encuadramiento en el régimen de
            'crisis n 9, decimal 2
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION_TIPO8, 9))
            'Remuneracion N°7
            'Remuneraciòn N°6 Vales alimentarios,tíquets canasta o similares n9, decimal 2
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION_TIPO5, 9))
            'Remuneracion N°8
            'Remuneracion N°9
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION_TIPO7, 9))
            'Provincia y localidad donde presta servicios - Columnas 204 a 253
            sw.Write((REGISTRO.LOCALIDAD & Space(50)).Substring(0, 50))
            'Remuneracion importada por planilla
            'Remuneraciòn Imponible Diferencial de Sueldos.
            'Remuneración Imponible N°4
            'Remuneraciòn Imponible N°5
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION2, 12))
            ' REMUNERACION3 and REMUNERACION4 follow REMUNERACION2 in three consecutive 12-column
            ' fields; their order here fixes their column positions.
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION3, 12))
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION4, 12))
            'Col 320
            sw.Write(Format(REGISTRO.CODIGO_SINIESTRADO, "00"))
            'Marca de corresponde reducción n 1
            If REGISTRO.CORRESPONDE_REDUCCION Then sw.Write("T") Else sw.Write("F")
            'Tipo de Operatoria especial n 2
            'ENDESA   F
            'INTERZONA  0
            'Otras 0
            'Se exporta 0 (cero)
            sw.Write(FormateaRemuneracion(0, 9))
            'Carácter de Empleador n 1
            sw.Write(Format(REGISTRO.TIPO_EMPLEADOR, "0"))
            'Remuneración maternidad n 9, decimal 2
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION_TIPO9, 9)) 'Remuneracion Tipo 9 - agregado 6/11/2017
            'Cantidad maxima de Situaciones de Revista n 1
            'Se exporta 1
            sw.Write("1")
            'Codigo de la primera situacion de revista an 3            
            sw.Write(REGISTRO.CODIGO_SITUACION_REVISTA1)
            'Dia al inicio de la primera situacion de revista n 2
            sw.Write(REGISTRO.DIA_SITUACION_REVISTA1)
            'Codigo de la segunda situacion de revista al 3
            sw.Write(REGISTRO.CODIGO_SITUACION_REVISTA2)
            'dia al inicio de la segunda situacion de revista n 2
            sw.Write(REGISTRO.DIA_SITUACION_REVISTA2)
            'Codigo de la tercera situacion de revista al 3
            sw.Write(REGISTRO.CODIGO_SITUACION_REVISTA3)
            'Dia al inicio de la tercera y ultima situacion de revista n 2
            sw.Write(REGISTRO.DIA_SITUACION_REVISTA3)
            'Remunración Imponible N°9 (ASIGNACIONES FAMILIARES REMUNERATIVAS PAGADAS DIRECTAMENTE POR EL EMPLEADOR) n 12, decimal 2
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION_TIPO10, 12))
            'Remuneraciòn Imponible N°10
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION_TIPO11, 12))
            'Remuneraciòn Imponible N°11
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION_TIPO12, 12))
            'Remuneraciòn Imponible N°12
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION_TIPO13, 12))
            'Remuneraciòn Imponible N°13
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION_TIPO14, 12))
            'Cantidad de días trabajados
            sw.Write(FormateaRemuneracion(REGISTRO.DIAS_TRABAJADOS_MES, 9))
            'REMUNERACION IMPONIBLE N° 14
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION5, 12))

            'Con columnas 334
            'CONTRIBUCION TAREA DIFERENCIAL
            If REGISTRO.TRABAJADOR_CONVENCIONADO Then sw.Write("1") Else sw.Write("0")

            'Columnas 336 a 347
            'APORTES VOLUNTARIOS MUTUAL ACORDADA
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION6, 12))

            'columnas 348
            'Tipo de empresa
            sw.Write(" ")

            'columnas 349 a 502
            'ADICIONALES Y DIFERENCIAS DE REMUNERACIONES
            'Remuneración Imponible Adicional n° 1
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION_TIPO17, 12))
            'Remuneración Imponible Adicional N° 2
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION_TIPO18, 12))
            'Remuneración Imponible Adicional N° 3
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION8, 12))
            'Remuneración Imponible Adicional N° 4
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION7, 12))

            'Col 526 Cantidad de horas extra
            sw.Write(Format(REGISTRO.CANTIDAD_HORAS_EXTRAS, "000"))

            'Remuneración imponible adicional (al firmar el contrato de trabajo) nº 7 Tipo de sucursal: 0 (cero) ʻCAJA
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION_TIPO3, 12))

            'Columnas 559 a 570
            'REMUNERACION_TIPO20()  Remuneración asignaciones del 8vo. dígito 
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION_TIPO20, 12))

            'columnas 571 a 579
            'asignaciones del 8vo. digito
            'Marzo 2019 - ahí se eliminaría el 8vo digito
            sw.Write(FormateaRemuneracion(0, 9))


            'Columnas 571 a 582
            'REMUNERACION9 () REMUNERACION9 de Columnas 564 a 575 acá se pasó la remuneración C9 de COLUMNA 564 a columna 575
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION9, 12))

            'columnas 583 a 591
            'Porcentaje de Tarea Diferencial
            sw.Write(FormateaRemuneracion(REGISTRO.PORCENTAJE_TAREA_DIFERENCIAL, 9))
            'columnas 592 a 594
            'horas trabajadas en el mes
            sw.Write(Format(REGISTRO.HORAS_TRABAJADAS_MES, "000"))
            'columna 595
            If REGISTRO.SCVO Then sw.Write("1") Else sw.Write("0")


            'Columnas 596 a 607
            'REMUNERACION_TIPO24()  Remuneración 13 SICOSS
            sw.Write(FormateaRemuneracion(REGISTRO.REMUNERACION_TIPO24, 12))

            ' CR LF ends the record; each row yields exactly one line, so the file has as many
            ' lines as dtExportado has rows.
            sw.Write(vbCrLf)
        Next
        Finally
        ' Runs even when a row throws part way through, for example when Long.Parse rejects a
        ' non-numeric CODIGO_OBRA_SOCIAL. The file is then closed holding only the lines written
        ' so far, and the exception still propagates to the caller.
        sw.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Right-aligns an amount in a field of exactly len characters. It prefixes len spaces to the
    ''' text FormatConComa returns for the pattern 0.00 and keeps the last len characters. A
    ''' 7-character result in a 9-wide field therefore gets two leading spaces. A result longer than
    ''' len loses its leftmost characters, so the width must fit the largest amount. CDec throws
    ''' InvalidCastException for values it cannot convert, such as DBNull.
    ''' </summary>
    Private Function FormateaRemuneracion(ByVal importe As Object, ByVal len As Integer) As String

        Return Strings.Right(Space(len) & FormatConComa(CDec(importe), "0.00"), len)

    End Function

    ''' <summary>
    ''' Selecting the whole text on entry lets the user type a new CUIL over the old one without
    ''' deleting it first.
    ''' </summary>
    Private Sub txtCuil_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCuil.GotFocus
        txtCuil.SelectAll()
    End Sub

    ''' <summary>
    ''' Enter (character 13) runs the same lookup as leaving the box, so the name appears without
    ''' moving focus.
    ''' </summary>
    Private Sub txtCuil_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCuil.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            txtCuil_LostFocus(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Looks up the worker with the typed CUIL under the current REGISTRO_CUIT and shows "LEGAJO -
    ''' NOMBRE" from the first matching row, or clears the name when there is no match.
    ''' </summary>
    Private Sub txtCuil_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCuil.LostFocus
        Using cnn As New System.Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New System.Data.SqlClient.SqlCommand("SELECT LEGAJO, NOMBRE FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND CUIL = @CUIL", cnn)
                ' Strips the separators from a masked CUIL: the first two characters, eight
                ' characters from position 4 and the last character. "20-12345678-9" becomes
                ' "20123456789", so the text is expected in the 2-8-1 dashed layout.
                cmd.Parameters.AddWithValue("@CUIL", Strings.Left(txtCuil.Text, 2) & Mid(txtCuil.Text, 4, 8) & Strings.Right(txtCuil.Text, 1))
                Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
                If dr.Read Then
                    txtNombre.Text = dr("legajo").ToString & " - " & dr("nombre").ToString
                Else
                    txtNombre.Text = ""
                End If
            End Using
        End Using
    End Sub


    ''' <summary>
    ''' Builds the warning list and the summary ListView for the current run. It relies on the
    ''' caller having cleared lboxAdvertencias beforehand, because this method only adds items and
    ''' would otherwise keep warnings from earlier runs.
    ''' </summary>
    Private Sub Totaliza()
        TabPageAdvertencias.Visible = False

        Dim remuneracion As Decimal
        Dim remuneracion1 As Decimal
        Dim remuneracion2 As Decimal
        Dim remuneracion3 As Decimal
        Dim remuneracion4 As Decimal
        Dim remuneracion5 As Decimal
        Dim remuneracion6 As Decimal
        Dim remuneracion7 As Decimal
        Dim remuneracion8 As Decimal
        Dim remuneracion9 As Decimal
        Dim REMUNERACION_LRT_FIJO As Decimal
        Dim REMUNERACION_LRT_VARIABLE As Decimal
        Dim REMUNERACION_SCVO As Decimal

        ' One connection serves the five count queries. Each counts distinct concept codes used in
        ' the active company, year and month whose SICOSS_TIPOREM9 is 0 and whose TIPO_SICOSS is
        ' neither 22 nor 23. They differ only in TIPO, 1 to 5, which selects the group named in
        ' the warning text.
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            'conceptos remunerativos con sicoss_tipo_sicoss vacio
            Dim sql31 As String = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_TABLA_CONCEPTOS.TIPO = " & 1 & " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> 22 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> 23"
            Dim sqlresults31 As Integer
            Using cmd31 As New System.Data.SqlClient.SqlCommand(sql31, cnn)
                ' ExecuteScalar returns the COUNT as an Object, and assigning it to an Integer
                ' converts it implicitly. A count of 0 adds no warning.
                sqlresults31 = cmd31.ExecuteScalar
            End Using
            If sqlresults31 > 0 Then
                lboxAdvertencias.Items.Add("Se encontraron " & sqlresults31 & " conceptos remunerativos no marcados como remuneración 9.")
            End If

            'conceptos de descuento con sicoss_tipo_sicoss vacio
            Dim sql32 As String = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_TABLA_CONCEPTOS.TIPO = " & 2 & " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> 22 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> 23"
            Dim sqlresults32 As Integer
            Using cmd32 As New System.Data.SqlClient.SqlCommand(sql32, cnn)
                sqlresults32 = cmd32.ExecuteScalar
            End Using
            If sqlresults32 > 0 Then
                lboxAdvertencias.Items.Add("Se encontraron " & sqlresults32 & " conceptos de Descuento no marcados como remuneración 9.")
            End If

            'conceptos de SAC con sicoss_tipo_sicoss vacio
            Dim sql33 As String = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_TABLA_CONCEPTOS.TIPO = " & 3 & " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> 22 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> 23"
            Dim sqlresults33 As Integer
            Using cmd33 As New System.Data.SqlClient.SqlCommand(sql33, cnn)
                sqlresults33 = cmd33.ExecuteScalar
            End Using
            If sqlresults33 > 0 Then
                lboxAdvertencias.Items.Add("Se encontraron " & sqlresults33 & " conceptos de SAC no marcados como remuneración 9.")
            End If

            'conceptos no remunerativos con sicoss_tipo_sicoss vacio
            Dim sql34 As String = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_TABLA_CONCEPTOS.TIPO = " & 4 & " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> 22 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> 23"
            Dim sqlresults34 As Integer
            Using cmd34 As New System.Data.SqlClient.SqlCommand(sql34, cnn)
                sqlresults34 = cmd34.ExecuteScalar
            End Using
            If sqlresults34 > 0 Then
                lboxAdvertencias.Items.Add("Se encontraron " & sqlresults34 & " conceptos no remunerativos no marcados como remuneración 9.")
            End If

            'redondeo 
            Dim sql35 As String = "SELECT COUNT(DISTINCT SJ_TABLA_CONCEPTOS.CODIGO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_TABLA_CONCEPTOS.TIPO = " & 5 & " AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 = 0 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> 22 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS <> 23"
            Dim sqlresults35 As Integer
            Using cmd35 As New System.Data.SqlClient.SqlCommand(sql35, cnn)
                sqlresults35 = cmd35.ExecuteScalar
            End Using
            If sqlresults35 > 0 Then
                lboxAdvertencias.Items.Add("Se encontraron " & sqlresults35 & " conceptos de redondeo no marcados como remuneración 9.")
            End If

        End Using

        ' The warnings tab is shown only when at least one query found concepts, so a clean month
        ' keeps it hidden.
        If lboxAdvertencias.Items.Count > 0 Then
            TabPageAdvertencias.Visible = True
        Else
            TabPageAdvertencias.Visible = False
        End If

        remuneracion = 0
        remuneracion1 = 0
        remuneracion2 = 0
        remuneracion3 = 0
        remuneracion4 = 0
        remuneracion5 = 0
        remuneracion6 = 0
        remuneracion7 = 0
        remuneracion8 = 0
        remuneracion9 = 0
        REMUNERACION_LRT_FIJO = 0
        REMUNERACION_LRT_VARIABLE = 0
        REMUNERACION_SCVO = 0

        ' These class-level totals are reset on every run so that repeated generations in the same
        ' form do not add to the previous figures.
        total_remunerativos = 0
        total_descuento = 0
        total_sac = 0
        total_no_remunerativos = 0
        total_redondeo = 0
        total_no_imponible_indemnizaciones = 0
        total_tipo_sicoss_otros_no_imponibles = 0
        total_remuneracion_esperada9 = 0
        total_remuneracion9_en_datatable_errores = 0

        lv.Items.Clear()

        ' Only exported rows feed these sums; omitted and error rows are left out, so the totals
        ' match what GrabarArchivoTXT writes.
        For Each REGISTRO As DataSetLISTADOS_SICOSS.REGISTROS931Row In dtExportado.Rows
            remuneracion = remuneracion + REGISTRO.REMUNERACION_TOTAL
            remuneracion1 = remuneracion1 + REGISTRO.REMUNERACION1
            remuneracion2 = remuneracion2 + REGISTRO.REMUNERACION2
            remuneracion3 = remuneracion3 + REGISTRO.REMUNERACION3
            remuneracion4 = remuneracion4 + REGISTRO.REMUNERACION4
            remuneracion5 = remuneracion5 + REGISTRO.REMUNERACION5
            remuneracion6 = remuneracion6 + REGISTRO.REMUNERACION6
            remuneracion7 = remuneracion7 + REGISTRO.REMUNERACION7
            remuneracion8 = remuneracion8 + REGISTRO.REMUNERACION8
            remuneracion9 = remuneracion9 + REGISTRO.REMUNERACION9
            REMUNERACION_LRT_FIJO = REMUNERACION_LRT_FIJO + REGISTRO.LRT_FIJO_PAGADO
            REMUNERACION_LRT_VARIABLE = REMUNERACION_LRT_VARIABLE + REGISTRO.LRT_VARIABLE_PAGADO
            REMUNERACION_SCVO = REMUNERACION_SCVO + REGISTRO.SCVO_PAGADO

            total_remunerativos = total_remunerativos + REGISTRO.REMUNERATIVOS
            total_descuento = total_descuento + REGISTRO.DESCUENTO
            total_sac = total_sac + REGISTRO.SAC
            total_no_remunerativos = total_no_remunerativos + REGISTRO.NO_REMUNERATIVOS
            total_redondeo = total_redondeo + REGISTRO.REDONDEO
            total_no_imponible_indemnizaciones = total_no_imponible_indemnizaciones + REGISTRO.NO_IMPONIBLE_INDEMNIZACIONES
            total_tipo_sicoss_otros_no_imponibles = total_tipo_sicoss_otros_no_imponibles + REGISTRO.TIPO_SICOSS_OTROS_NO_IMPONIBLES
            total_remuneracion_esperada9 = total_remuneracion_esperada9 + REGISTRO.REMUNERACION_ESPERADA_9
        Next

        ' Error rows contribute only their REMUNERACION9, kept separately so it can be compared
        ' with figures from exported rows.
        total_remuneracion9_en_datatable_errores = 0

        For Each REGISTRO As DataSetLISTADOS_SICOSS.REGISTROS931Row In dtErrores.Rows
            total_remuneracion9_en_datatable_errores = total_remuneracion9_en_datatable_errores + REGISTRO.REMUNERACION9
        Next

        ' Each summary row leaves the first column blank and puts the label and the value in the
        ' two subitems. Amounts use the pattern #,###,##0.00, so 1234567.8 shows as 1,234,567.80
        ' under a culture that groups with commas and uses a period for decimals.
        Dim i As ListViewItem
        i = lv.Items.Add("")
        i.SubItems.Add("EXPORTADO")
        i.SubItems.Add(dtExportado.Rows.Count.ToString)

        i = lv.Items.Add("")
        i.SubItems.Add("REMUNERACION 1")
        i.SubItems.Add(Format(remuneracion1, "#,###,##0.00"))

        i = lv.Items.Add("")
        i.SubItems.Add("REMUNERACION 2")
        i.SubItems.Add(Format(remuneracion2, "#,###,##0.00"))

        i = lv.Items.Add("")
        i.SubItems.Add("REMUNERACION 3")
        i.SubItems.Add(Format(remuneracion3, "#,###,##0.00"))

        i = lv.Items.Add("")
        i.SubItems.Add("REMUNERACION 4")
        i.SubItems.Add(Format(remuneracion4, "#,###,##0.00"))

        i = lv.Items.Add("")
        i.SubItems.Add("REMUNERACION 5")
        i.SubItems.Add(Format(remuneracion5, "#,###,##0.00"))

        i = lv.Items.Add("")
        i.SubItems.Add("REMUNERACION 6")
        i.SubItems.Add(Format(remuneracion6, "#,###,##0.00"))

        i = lv.Items.Add("")
        i.SubItems.Add("REMUNERACION 7")
        i.SubItems.Add(Format(remuneracion7, "#,###,##0.00"))

        i = lv.Items.Add("")
        i.SubItems.Add("REMUNERACION 8")
        i.SubItems.Add(Format(remuneracion8, "#,###,##0.00"))

        i = lv.Items.Add("")
        i.SubItems.Add("REMUNERACION 9")
        i.SubItems.Add(Format(remuneracion9, "#,###,##0.00"))

        i = lv.Items.Add("")
        i.SubItems.Add("REMUNERACION TOTAL")
        i.SubItems.Add(Format(remuneracion, "#,###,##0.00"))

        i = lv.Items.Add("")
        i.SubItems.Add("ERRORES DE EXPORTACION")
        i.SubItems.Add(dtErrores.Rows.Count.ToString)

    End Sub

#Region "Rutinas de Inicio, Vuelta y Cancelacion"

    ''' <summary>
    ''' Runs a full generation. It clears the previous results, asks for a target file, then runs
    ''' PROCESO, the routing, Totaliza and GrabarArchivoTXT in that order, and finally reports the
    ''' counts.
    ''' </summary>
    Private Sub GenerarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerarToolStripButton1.Click

        ' All four tables and the warnings are cleared first, because ImportRow below only appends
        ' and Totaliza only adds warnings.
        dtPadron.Rows.Clear()
        dtExportado.Rows.Clear()
        dtOmitidos.Rows.Clear()
        dtErrores.Rows.Clear()
        lboxAdvertencias.Items.Clear()

        ' Any failure while setting the starting folder is ignored, and the dialog then opens in
        ' its default folder.
        Try
            SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Catch ex As Exception
        End Try
        SaveDlg.DefaultExt = "TXT"
        ' Suggested name is SICOSS_ followed by the four-digit year and the two-digit month; month
        ' 3 is written as 03.
        SaveDlg.FileName = "SICOSS_" & Format(SJ_ANIO_ACTIVADO, "0000") & "_" & Format(SJ_MES_ACTIVADO, "00")

        ' Cancelling the dialog, or confirming with an empty name, ends the click without touching
        ' the buttons or the tables.
        If SaveDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            If SaveDlg.FileName = "" Then

            Else
                ' While processing, Generar and Salir are hidden and only Cancelar is offered, so
                ' the user cannot start a second run or close the form midway.
                GenerarToolStripButton1.Visible = False
                SalirToolStripButton1.Visible = False
                CancelarToolStripButton1.Visible = True

                Try
                PROCESO()
                ' Each dtPadron row goes to exactly one table. OMITIR931 is checked first, so an
                ' omitted row is never reported as an error even if it is not VALIDO; the
                ' remaining rows are split by VALIDO into errors and exports.
                For Each REGISTRO As DataSetLISTADOS_SICOSS.REGISTROS931Row In dtPadron.Rows
                    If REGISTRO.OMITIR931 Then
                        dtOmitidos.ImportRow(REGISTRO)
                    Else
                        If Not REGISTRO.VALIDO Then
                            dtErrores.ImportRow(REGISTRO)
                        Else
                            dtExportado.ImportRow(REGISTRO)
                        End If
                    End If
                Next
                ' Totaliza runs before the file is written, so the summary is filled even if
                ' writing then fails.
                Totaliza()
                GrabarArchivoTXT()

                Finally
                ' Restores the buttons whether or not the processing threw. On an exception, the
                ' messages below are skipped because the exception leaves this method after the
                ' Finally.
                GenerarToolStripButton1.Visible = True
                SalirToolStripButton1.Visible = True
                CancelarToolStripButton1.Visible = False
                End Try

                ' Reports follow a fixed order: errors, then omitted workers, then warnings, and
                ' always a final completion notice.
                If dtErrores.Rows.Count > 0 Then
                    MessageBox.Show("Se han encontrado " & dtErrores.Rows.Count.ToString & " errores." & vbCrLf & "Haga click en la solapa de errores para explorar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End If
                If dtOmitidos.Rows.Count > 0 Then
                    MessageBox.Show("Se han encontrado " & dtOmitidos.Rows.Count.ToString & " legajos omitidos por el usuario." & vbCrLf & "Haga click en la solapa omitidos para explorar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End If
                If lboxAdvertencias.Items.Count > 0 Then
                    MessageBox.Show("Hay advertencias." & vbCrLf & "Haga click en la solapa de advertencias para explorar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
        End If

    End Sub

    Private Sub CancelarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelarToolStripButton1.Click
        ' Only sets the class-level cancelado flag; the button exists only while a generation is
        ' running.
        cancelado = True
    End Sub

    Private Sub SalirToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape behaves like the Salir button and closes the form.
    ''' </summary>
    Private Sub frmSJ_Listados_SICOSS41_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            SalirToolStripButton1_Click(sender, e)
        End If
    End Sub
#End Region

End Class
