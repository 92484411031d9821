' Shows, replaces and clears one signature image kept in the SJ_FIRMA_RECIBOS column of the
' TABLA_CUITS row that matches REGISTRO_CUIT. On load, the column is read and shown in
' PictureBox1. The load button reads a JPG or BMP file into bytes, stores them and shows them. The
' delete button sets the column to NULL. Each action needs CADENA_CONEXION_SQLSERVER and
' REGISTRO_CUIT to be set before it runs.
Imports System.IO
Imports System.Data.SqlClient
Imports GalteMex

Public Class frmSJ_Archivos_parametros_firma_recibos
    Private Sub frmSJ_Archivos_parametros_firma_recibos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim arrImagen As Byte()
        Dim archivoBytes As Byte()
        arrImagen = Nothing

        Using conexion = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            conexion.Open()
            Using comando As New SqlCommand("SELECT * FROM TABLA_CUITS WHERE REGISTRO = @REGISTRO", conexion)
                comando.Parameters.AddWithValue("@REGISTRO", REGISTRO_CUIT)
                Dim lector As SqlDataReader = comando.ExecuteReader()
                ' The result of Read is not checked, so a row for REGISTRO_CUIT must exist; only
                ' the first row returned is used.
                lector.Read()
                If Not IsDBNull(lector("SJ_FIRMA_RECIBOS")) Then
                    archivoBytes = lector("SJ_FIRMA_RECIBOS")
                    arrImagen = archivoBytes
                Else
                    arrImagen = Nothing
                End If
                lector.Close()
            End Using
        End Using

        If arrImagen IsNot Nothing Then
            ' The stream is left open because Image.FromStream needs it for as long as the image
            ' exists.
            Dim stream As New System.IO.MemoryStream(arrImagen)
            Me.PictureBox1.Image = Image.FromStream(stream)
        Else
            Me.PictureBox1.Image = Nothing
        End If
    End Sub

    Private Sub cmdCargarFirma_Click(sender As Object, e As EventArgs) Handles cmdCargarFirma.Click
        Dim ventana_dialogo As New OpenFileDialog
        Dim archivoInfo As FileInfo
        Dim archivoBytes As Byte()
        Dim tamanioArchivo As Long

        ventana_dialogo.Filter = "Imágen|*.JPG;*.BMP"
        Dim respuesta = ventana_dialogo.ShowDialog()
        If respuesta <> DialogResult.Cancel Then
            Dim logo = New FileStream(ventana_dialogo.FileName, FileMode.Open, FileAccess.Read)
            archivoInfo = New System.IO.FileInfo(ventana_dialogo.FileName)
            tamanioArchivo = archivoInfo.Length
            ' The array is sized from the file length, so a 2048-byte file fills indices 0 to
            ' 2047; CInt limits the size to what fits in an Integer.
            ReDim archivoBytes(CInt(tamanioArchivo) - 1)
            logo.Read(archivoBytes, 0, CInt(tamanioArchivo))
            logo.Close()

            Using conexion = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                conexion.Open()
                Using comando As New SqlCommand("UPDATE TABLA_CUITS SET SJ_FIRMA_RECIBOS = @SJ_FIRMA_RECIBOS WHERE REGISTRO = @REGISTRO", conexion)
                    comando.Parameters.AddWithValue("@REGISTRO", REGISTRO_CUIT)
                    ' The whole byte array is sent as an Image-typed parameter and overwrites any
                    ' signature already stored for this record.
                    comando.Parameters.Add("@SJ_FIRMA_RECIBOS", SqlDbType.Image, archivoBytes.Length).Value = archivoBytes
                    comando.ExecuteNonQuery()
                End Using
            End Using

            Dim mstream As New System.IO.MemoryStream(archivoBytes)
            Me.PictureBox1.Image = Image.FromStream(mstream)
            MessageBox.Show("Se ha guardado la imágen.", "ATENCION", MessageBoxButtons.OK)
        End If
    End Sub
    Private Sub cmdBorrarFirma_Click(sender As Object, e As EventArgs) Handles cmdBorrarFirma.Click
        Using conexion = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            conexion.Open()
            ' A NULL here is what makes the Load handler show an empty picture the next time.
            Using comando As New SqlCommand("UPDATE TABLA_CUITS SET SJ_FIRMA_RECIBOS = NULL WHERE REGISTRO = @REGISTRO", conexion)
                comando.Parameters.AddWithValue("@REGISTRO", REGISTRO_CUIT)
                comando.ExecuteNonQuery()
            End Using
        End Using
        Me.PictureBox1.Image = Nothing
        MessageBox.Show("Se ha eliminado la imágen.", "ATENCION", MessageBoxButtons.OK)
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        ' Hide keeps the form instance and its controls, and does not dispose them.
        Me.Hide()
    End Sub

End Class
