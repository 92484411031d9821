Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' VAT return figures of the period PARAMETRO_ANIO/PARAMETRO_MES: tax debit of the sales, computable tax
''' credit of the purchases, withholdings and perceptions suffered, and the balance they leave. Annulled
''' vouchers are left out; credit notes are stored with their sign, so they subtract.
''' </summary>
Public Class frmListados_DDJJ_IVA_calculos

    Public PARAMETRO_ANIO As Short
    Public PARAMETRO_MES As Short

    Private Sub frmListados_DDJJ_IVA_calculos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = Me.Text & " - " & Format(PARAMETRO_MES, "00") & "/" & Format(PARAMETRO_ANIO, "0000")

        Dim debito As Decimal = Suma("SELECT SUM(IMPORTE_IVA) FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND ANULADO = 0")
        Dim credito As Decimal = Suma("SELECT SUM(IMPORTE_IVA_COMPUTABLE) FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND ANULADO = 0")
        Dim retenciones As Decimal = Suma("SELECT SUM(IMPORTE) FROM LI_RETENCIONES_SUFRIDAS_IVA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES")
        Dim percepciones As Decimal = Suma("SELECT SUM(IMPORTE_PERCEPCION_IVA) FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND ANULADO = 0")

        txtDebito_fiscal.Text = Format(debito, "###,###,##0.00")
        txtCredito_fiscal.Text = Format(credito, "###,###,##0.00")
        txtRetenciones.Text = Format(retenciones, "###,###,##0.00")
        txtPercepciones.Text = Format(percepciones, "###,###,##0.00")
        txtSaldo.Text = Format(debito - credito - retenciones - percepciones, "###,###,##0.00")

    End Sub

    ''' <summary>
    ''' One total of the company's period; no rows give 0.
    ''' </summary>
    Private Function Suma(sql As String) As Decimal
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand(sql, cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
                cmd.Parameters.AddWithValue("@MES", PARAMETRO_MES)
                Dim valor As Object = cmd.ExecuteScalar
                If valor Is Nothing OrElse IsDBNull(valor) Then Return 0
                Return CDec(valor)
            End Using
        End Using
    End Function

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
