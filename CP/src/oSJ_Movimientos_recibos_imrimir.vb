' Builds printable receipt reports from a typed dataset and can export them one PDF per receipt.
' ReciboRPT fills the REGISTROS table from the RECIBOS rows, picks a report layout from the
' receipt format set for the current REGISTRO_CUIT, binds the rows and sets company parameters.
' One of those parameters is a signature image path that PATH_FIRMA writes to disk from the
' database. RecibosPDF calls ReciboRPT once per receipt with a one-row dataset and passes each
' report to ReciboPDF, which exports it and then closes it.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports System.Data.SqlClient
Imports GalteMex

Class oSJ_Movimientos_recibos_imrimir

    Public Shared Function ReciboRPT(ds As DataSetSJ_Movimientos_recibos_imprimir) As CrystalDecisions.CrystalReports.Engine.ReportDocument

        ' Clearing first means REGISTROS holds only the rows built by this call, so reusing a
        ' dataset does not pile up copies from earlier calls.
        ds.REGISTROS.Clear()
        ' Format 1 adds two rows per receipt, COPIA 1 and COPIA 2, so each receipt prints twice;
        ' every other format adds only COPIA 1. For example, 3 RECIBOS rows give 6 REGISTROS rows
        ' under format 1 and 3 under any other format.
        If oTABLA_CUIT.SJ_TIPO_FORMATO_RECIBO(REGISTRO_CUIT) = 1 Then  'ORIGINAL/DUPLICADO

            For Each RECIBOS_row As DataSetSJ_Movimientos_recibos_imprimir.RECIBOSRow In ds.RECIBOS
                Dim REGISTROS_row_copia1 As DataSetSJ_Movimientos_recibos_imprimir.REGISTROSRow = ds.REGISTROS.NewREGISTROSRow()
                REGISTROS_row_copia1.REGISTRO_CUIT = REGISTRO_CUIT
                REGISTROS_row_copia1.ANIO = RECIBOS_row.ANIO
                REGISTROS_row_copia1.MES = RECIBOS_row.MES
                REGISTROS_row_copia1.LIQUIDACION = RECIBOS_row.LIQUIDACION
                REGISTROS_row_copia1.LEGAJO = RECIBOS_row.LEGAJO
                REGISTROS_row_copia1.COPIA = 1
                ds.REGISTROS.AddREGISTROSRow(REGISTROS_row_copia1)

                Dim REGISTROS_row_copia2 As DataSetSJ_Movimientos_recibos_imprimir.REGISTROSRow = ds.REGISTROS.NewREGISTROSRow()
                REGISTROS_row_copia2.REGISTRO_CUIT = REGISTRO_CUIT
                REGISTROS_row_copia2.ANIO = RECIBOS_row.ANIO
                REGISTROS_row_copia2.MES = RECIBOS_row.MES
                REGISTROS_row_copia2.LIQUIDACION = RECIBOS_row.LIQUIDACION
                REGISTROS_row_copia2.LEGAJO = RECIBOS_row.LEGAJO
                REGISTROS_row_copia2.COPIA = 2
                ds.REGISTROS.AddREGISTROSRow(REGISTROS_row_copia2)
            Next
        Else
            'copia
            For Each RECIBOS_row As DataSetSJ_Movimientos_recibos_imprimir.RECIBOSRow In ds.RECIBOS
                Dim REGISTROS_row_copia1 As DataSetSJ_Movimientos_recibos_imprimir.REGISTROSRow = ds.REGISTROS.NewREGISTROSRow()
                REGISTROS_row_copia1.REGISTRO_CUIT = REGISTRO_CUIT
                REGISTROS_row_copia1.ANIO = RECIBOS_row.ANIO
                REGISTROS_row_copia1.MES = RECIBOS_row.MES
                REGISTROS_row_copia1.LIQUIDACION = RECIBOS_row.LIQUIDACION
                REGISTROS_row_copia1.LEGAJO = RECIBOS_row.LEGAJO
                REGISTROS_row_copia1.COPIA = 1
                ds.REGISTROS.AddREGISTROSRow(REGISTROS_row_copia1)
            Next

        End If


        Dim RPT As ReportDocument = Nothing

        ' Format values 1 through 7 each map to one report class, and the format is read again for
        ' each comparison.
        If oTABLA_CUIT.SJ_TIPO_FORMATO_RECIBO(REGISTRO_CUIT) = 1 Then
            RPT = New crReciboA4ArialNarrow8
        ElseIf oTABLA_CUIT.SJ_TIPO_FORMATO_RECIBO(REGISTRO_CUIT) = 2 Then
            RPT = New crReciboOFICIOArialNarrow8
        ElseIf oTABLA_CUIT.SJ_TIPO_FORMATO_RECIBO(REGISTRO_CUIT) = 3 Then
            RPT = New crReciboOFICIOArial7
        ElseIf oTABLA_CUIT.SJ_TIPO_FORMATO_RECIBO(REGISTRO_CUIT) = 4 Then
            RPT = New crReciboA4Calibri6Orizontal
        ElseIf oTABLA_CUIT.SJ_TIPO_FORMATO_RECIBO(REGISTRO_CUIT) = 5 Then
            RPT = New crReciboA4Calibri09OrizontalMisiones
        ElseIf oTABLA_CUIT.SJ_TIPO_FORMATO_RECIBO(REGISTRO_CUIT) = 6 Then
            RPT = New crReciboA4ArialNarrow8Logo
        ElseIf oTABLA_CUIT.SJ_TIPO_FORMATO_RECIBO(REGISTRO_CUIT) = 7 Then
            RPT = New crReciboA4Calibri09OrizontalMisionesLogo
        End If

        ' The report's first data source gets the server settings and logon, while its REGISTROS
        ' table is bound to the in-memory rows built above, which decide which receipts and copies
        ' appear.
        RPT.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        RPT.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        RPT.Database.Tables("REGISTROS").SetDataSource(ds.REGISTROS)
        RPT.Refresh()
        RPT.VerifyDatabase()

        ' Company details are looked up for the current REGISTRO_CUIT on every call and set after
        ' Refresh and VerifyDatabase.
        RPT.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        RPT.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        RPT.SetParameterValue("LOCALIDAD_EMPRESA", oTABLA_CUIT.SELECT_LOCALIDAD(REGISTRO_CUIT))
        RPT.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        ' PATH_FIRMA rewrites the signature file each time and returns an empty string when no
        ' signature is stored.
        RPT.SetParameterValue("PATH_FIRMA", PATH_FIRMA())
        RPT.SetParameterValue("LEYENDA1", oTABLA_CUIT.SELECT_SJ_LEYENDA_RECIBO1(REGISTRO_CUIT))
        RPT.SetParameterValue("LEYENDA2", oTABLA_CUIT.SELECT_SJ_LEYENDA_RECIBO2(REGISTRO_CUIT))
        Return RPT

    End Function

    Public Shared Sub RecibosPDF(ds As DataSetSJ_Movimientos_recibos_imprimir, path As String)
        Dim i As Integer
        ' Each receipt gets its own dataset holding one imported row, so ReciboRPT builds a report
        ' for that receipt alone. An empty RECIBOS table writes no files.
        For i = 0 To ds.RECIBOS.Count - 1
            Dim recibo As DataSetSJ_Movimientos_recibos_imprimir.RECIBOSRow
            recibo = ds.RECIBOS.Item(i)

            Dim dsRECIBO As New DataSetSJ_Movimientos_recibos_imprimir
            dsRECIBO.RECIBOS.ImportRow(recibo)

            ' For example, ANIO 7, MES 3, LIQUIDACION 1 and LEGAJO " 45 " give
            ' RECIBO_PERIODO_0007-03-01-45.PDF inside the given folder.
            Dim path_archivo_pdf As String = path & "\RECIBO_PERIODO_" & Format(recibo.ANIO, "0000") & "-" & Format(recibo.MES, "00") & "-" & Format(recibo.LIQUIDACION, "00") & "-" & recibo.LEGAJO.ToString.Trim & ".PDF"

            Dim rec As CrystalDecisions.CrystalReports.Engine.ReportDocument
            rec = oSJ_Movimientos_recibos_imrimir.ReciboRPT(dsRECIBO)
            oSJ_Movimientos_recibos_imrimir.ReciboPDF(rec, path_archivo_pdf)

        Next

    End Sub

    ''' <summary>
    ''' The Finally block closes the report even when Export throws, so the document passed in
    ''' cannot be used again after this call.
    ''' </summary>
    Public Shared Sub ReciboPDF(cr As CrystalDecisions.CrystalReports.Engine.ReportDocument, RutaPDF As String)

        Dim DiskFileDestinationOptions As New DiskFileDestinationOptions()
        Dim PDFFormatOptions As New PdfRtfWordFormatOptions()

        DiskFileDestinationOptions.DiskFileName = RutaPDF

        With cr.ExportOptions
            .ExportDestinationType = ExportDestinationType.DiskFile
            .ExportFormatType = ExportFormatType.PortableDocFormat
            .DestinationOptions = DiskFileDestinationOptions
            .FormatOptions = PDFFormatOptions
        End With

        Try
            cr.Export()
        Finally
            cr.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Reads the SJ_FIRMA_RECIBOS bytes for REGISTRO_CUIT and writes them to firma.jpg under
    ''' PATH_ACTUAL. It returns that path, or an empty string when there is no matching row or the
    ''' value is null.
    ''' </summary>
    Private Shared Function PATH_FIRMA() As String
        Dim PATH_FIRMA_ As String = ""
        Dim ruta_firma As String = oConfiguracionPATHs.PATH_ACTUAL & "\firma.jpg"

        Dim imageInBytes(0) As Byte
        Using connection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            connection.Open()
            Using command As New SqlCommand("SELECT SJ_FIRMA_RECIBOS FROM TABLA_CUITS WHERE REGISTRO = @REGISTRO", connection)
                command.Parameters.AddWithValue("@REGISTRO", REGISTRO_CUIT)
                Dim adapter As SqlDataReader = command.ExecuteReader
                If adapter.Read Then
                    If adapter(0) IsNot DBNull.Value Then
                        imageInBytes = DirectCast(adapter(0), Byte())
                        Dim UBound_ As Integer = imageInBytes.GetUpperBound(0)
                        ' FileMode.Create replaces any existing file, and UBound_ + 1 equals the
                        ' array length, so all the stored bytes are written.
                        Dim fs As New IO.FileStream(ruta_firma, IO.FileMode.Create, IO.FileAccess.Write)
                        fs.Write(imageInBytes, 0, UBound_ + 1)
                        fs.Close()
                        PATH_FIRMA_ = ruta_firma
                    Else
                        PATH_FIRMA_ = ""
                    End If
                Else
                    ' sin renglones
                    PATH_FIRMA_ = ""
                End If
                ' The reader is closed here, before the Using blocks dispose the command and the
                ' connection.
                adapter.Close()
            End Using
        End Using

        Return PATH_FIRMA_

    End Function


End Class
