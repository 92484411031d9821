''' <summary>
''' Creates and seeds the LI_TIPOS_IMPUTACION_CONTABLE catalog. Each row names one accounting
''' posting slot by a CONCEPTO (COMPRAS, VENTAS, RETENCIONES SUFRIDAS or RETENCIONES PRACTICADAS)
''' plus a numeric TIPO, with a description and a comment. CREATE builds the table and at once fills
''' it through INICIALIZA, which writes each row through INSERT, all inside the caller's
''' transaction. SELECT_DESCRIPCION reads back one description on its own connection, outside any
''' transaction.
''' </summary>
Public Class oLI_TIPOS_IMPUTACION_CONTABLE

    Public Shared Sub [CREATE](trs As SqlClient.SqlTransaction)
        Dim query As String

        ' The composite key lets the same TIPO number repeat under different concepts (TIPO 1
        ' exists under all four), while a repeated CONCEPTO and TIPO pair is rejected. TINYINT
        ' holds 0 to 255, matching the Byte parameters used by INSERT and SELECT_DESCRIPCION.
        query = "CREATE TABLE LI_TIPOS_IMPUTACION_CONTABLE (" _
                + "CONCEPTO NVARCHAR(40) NOT NULL, " _
                + "TIPO TINYINT NOT NULL, " _
                + "DESCRIPCION NVARCHAR(50), " _
                + "COMENTARIOS NVARCHAR(255), " _
                + "CONSTRAINT PK_LI_TIPOS_IMPUTACION_CONTABLE_COMPRAS PRIMARY KEY (CONCEPTO, TIPO))"

        Using cmd As New SqlClient.SqlCommand(query, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' Seeding runs on the same transaction as the CREATE, so if any seed row fails the caller
        ' can roll back the table together with its data.
        Call INICIALIZA(trs)

    End Sub

    ''' <summary>
    ''' Inserts one row in the caller's transaction; a CONCEPTO and TIPO pair already present makes
    ''' ExecuteNonQuery throw a primary key violation.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlClient.SqlTransaction,
                             concepto As String,
                             tipo As Byte,
                             descripcion As String,
                             comentarios As String)


        Using cmd As New SqlClient.SqlCommand("INSERT INTO LI_TIPOS_IMPUTACION_CONTABLE (CONCEPTO, TIPO, DESCRIPCION, COMENTARIOS) VALUES (@CONCEPTO, @TIPO, @DESCRIPCION, @COMENTARIOS)", trs.Connection, trs)

            cmd.Parameters.AddWithValue("@CONCEPTO", concepto)
            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)

            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Looks up the description for one CONCEPTO and TIPO pair on a fresh connection. The pair must
    ''' exist: the result of Read is not tested before the column is read, and with no row that read
    ''' throws. A stored NULL description comes back as an empty string, since DBNull.ToString
    ''' returns one.
    ''' </summary>
    Public Shared Function SELECT_DESCRIPCION(concepto As String,
                                              tipo As Byte) As String
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM LI_TIPOS_IMPUTACION_CONTABLE WHERE CONCEPTO = @CONCEPTO AND TIPO = @TIPO", cnn)

                cmd.Parameters.AddWithValue("@CONCEPTO", concepto)
                cmd.Parameters.AddWithValue("@TIPO", tipo)

                Dim sdr As SqlClient.SqlDataReader = cmd.ExecuteReader()

                sdr.Read()

                SELECT_DESCRIPCION = sdr("DESCRIPCION").ToString()

                sdr.Close()

            End Using
        End Using
    End Function


    Public Shared Sub INICIALIZA(trs As SqlClient.SqlTransaction)

        ' Emptying the table first makes INICIALIZA repeatable; without it a second run would
        ' collide with the primary key on the first seed row.
        Using cmd As New SqlClient.SqlCommand("DELETE FROM LI_TIPOS_IMPUTACION_CONTABLE", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        INSERT(trs, "COMPRAS", 1, "PROVEEDORES", "Proveedores de bienes y servicios.")
        INSERT(trs, "COMPRAS", 2, "COMPRAS", "Cuenta para imputar el monto neto de compra")
        INSERT(trs, "COMPRAS", 3, "CREDITO FISCAL IVA", "Imputa el IVA de la compra")
        INSERT(trs, "COMPRAS", 4, "PERCEPCION IVA", "Imputa percecpciones sufridas de IVA")
        INSERT(trs, "COMPRAS", 5, "PERCEPCION IIBB", "Imputa percecpciones sufridas de IIBB")
        INSERT(trs, "COMPRAS", 6, "PERCEPCION MUNICIPAL", "Imputa percecpciones sufridas tasas de comercio")
        INSERT(trs, "COMPRAS", 7, "PERCEPCION OTROS", "Imputa otras percecpciones sufridas no incluidas en las anteriores")
        INSERT(trs, "COMPRAS", 8, "IMPUESTOS INTERNOS", "Imputa impuestos internos incluidos en la compra")
        INSERT(trs, "COMPRAS", 9, "PAGO A CUENTA DE IVA", "Imputa el pago a cuenta de IVA")
        INSERT(trs, "COMPRAS", 10, "OTROS TRIBUTOS", "Imputa otros tributos")

        ' VENTAS numbers its types 1 to 9, with no 10 as COMPRAS has; the two retention concepts
        ' below use 1 to 3 plus 99 for the counterpart account.
        INSERT(trs, "VENTAS", 1, "CLIENTES", "Deudores por ventas")
        INSERT(trs, "VENTAS", 2, "VENTAS", "Cuenta para imputar el monto neto de venta")
        INSERT(trs, "VENTAS", 3, "DEBITO FISCAL IVA", "Imputa el IVA de la venta")
        INSERT(trs, "VENTAS", 4, "PERCEPCION IVA", "Imputa percecpciones practicadas de IVA")
        INSERT(trs, "VENTAS", 5, "PERCEPCION IIBB", "Imputa percecpciones practicadas de IIBB")
        INSERT(trs, "VENTAS", 6, "PERCEPCION MUNICIPAL", "Imputa percecpciones practicadas tasas de comercio")
        INSERT(trs, "VENTAS", 7, "PERCEPCION OTROS", "Imputa otras percecpciones practicadas no incluidas en las anteriores")
        INSERT(trs, "VENTAS", 8, "IMPUESTOS INTERNOS", "Imputa impuestos internos incluidos en la venta")
        INSERT(trs, "VENTAS", 9, "IVA SUJETOS NO CATEGORIZADOS", "Imputa percepciones de iva practicadas a no categorizados en IVA")

        INSERT(trs, "RETENCIONES SUFRIDAS", 1, "RETENCION SUFRIDA IVA", "Imputa las retenciones sufridas de IVA que nos hacen los proveedores")
        INSERT(trs, "RETENCIONES SUFRIDAS", 2, "RETENCION SUFRIDA IIBB", "Imputa las retenciones sufridas de Ingresos Brutos que nos hacen los proveedores")
        INSERT(trs, "RETENCIONES SUFRIDAS", 3, "RETENCION SUFRIDA GANANCIAS", "Débito de las retenciones sufridas de Ganancias que nos hacen los proveedores")
        INSERT(trs, "RETENCIONES SUFRIDAS", 99, "CUENTA ACREEDORA", "Cuenta acreedora imputable por retenciones sufridas como Clientes o similar.")

        INSERT(trs, "RETENCIONES PRACTICADAS", 1, "RETENCION PRACTICADA IVA", "Acredita las retenciones de IVA que se hacen a los proveedores")
        INSERT(trs, "RETENCIONES PRACTICADAS", 2, "RETENCION PRACTICADA IIBB", "Acredita las retenciones de Ingresos Brutos que se hacen a los proveedores")
        INSERT(trs, "RETENCIONES PRACTICADAS", 3, "RETENCION PRACTICADA GANANCIAS", "Acredita las retenciones de Ganancias que se hacen a los proveedores")
        INSERT(trs, "RETENCIONES PRACTICADAS", 99, "CUENTA DEUDORA", "Cuenta deudora imputable por retenciones practicadas como Proveedores o similar.")

    End Sub



End Class
