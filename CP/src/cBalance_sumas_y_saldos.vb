' Builds a trial balance of sums and balances into the BALANCE table of a typed dataset for the
' current CUIT and fiscal year. Balance loads the root accounts and calls CalculosCuenta for each
' one. CalculosCuenta walks down the account tree: leaf accounts total their journal imputations,
' filtered by date, entry number and automatic-entry type, and parent accounts add up their
' children. Each account visited adds one row after its children, with its level, debit/credit
' balance split and a sort key built from its ancestors' codes. Balance sets only the dates and
' the coefficient, so the number range and the three flags must be assigned before calling it.
Imports GalteMex
Imports GalteMex.mCG_TIPOS

Friend Class cBalance_sumas_y_saldos
    Public PARAMETRO_FECHA_DESDE As Date
    Public PARAMETRO_FECHA_HASTA As Date
    ''' <summary>
    ''' Balance does not assign this range, so if left at the default 0..0 the leaf query admits
    ''' only entries numbered 0.
    ''' </summary>
    Public PARAMETRO_NUMERO_DESDE As Integer
    Public PARAMETRO_NUMERO_HASTA As Integer

    ''' <summary>
    ''' When True, leaf totals skip entries whose TIPO_AUTOMATICO is the inflation-adjustment type.
    ''' </summary>
    Public PARAMETRO_EXCLUIR_AJUSTE_X_INFLACION As Boolean
    Public PARAMETRO_EXCLUIR_ASIENTO_REFUNDICION As Boolean
    ''' <summary>
    ''' Unlike the two exclusion flags, closing entries are left out unless this is True.
    ''' </summary>
    Public PARAMETRO_INCLUIR_ASIENTO_CIERRE As Boolean

    ''' <summary>
    ''' Recreated by every Balance call and still holds the rows added before a cancellation.
    ''' </summary>
    Public ds As DataSetCG_Listados_movimientos_balance

    ''' <summary>
    ''' Highest level number that holds any account, with roots at level 0.
    ''' </summary>
    Public NIVELES As Byte = 0

    ''' <summary>
    ''' Root-account count and the count processed so far, used only to compute the progress
    ''' percentage.
    ''' </summary>
    Private n As Integer = 0
    Private i As Integer = 0
    ''' <summary>
    ''' Multiplies every leaf total, so parent totals carry the same factor.
    ''' </summary>
    Private coeficiente_axi As Decimal

    ''' <summary>
    ''' A handler can set cancelar to True to stop Balance once the current root subtree is
    ''' finished.
    ''' </summary>
    Public Event Avance(ByVal porcentaje_progreso As Integer, ByRef cancelar As Boolean)

    Public Sub Balance(ByVal fdesde As Date,
                       ByVal fhasta As Date,
                       ByVal coeficiente_ajuste As Decimal)

        Dim cancelar As Boolean = False


        ds = New DataSetCG_Listados_movimientos_balance
        Me.NIVELES = 0

        Me.PARAMETRO_FECHA_DESDE = fdesde
        Me.PARAMETRO_FECHA_HASTA = fhasta

        coeficiente_axi = coeficiente_ajuste

        Dim tablacuentas As New DataTable
        Using da As New SqlClient.SqlDataAdapter("SELECT * 
                                      FROM CG_TABLA_CUENTAS 
                                      WHERE 
                                      REGISTRO_CUIT = @REGISTRO_CUIT AND 
                                      EJERCICIO = @EJERCICIO AND 
                                      REGISTRO_CUENTA_SUPERIOR IS NULL 
                                      ORDER BY CODIGO",
                                      CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            da.Fill(tablacuentas)
            ' With zero roots the loop never runs, so the i / n division is never reached.
            n = tablacuentas.Rows.Count
        End Using

        i = 0

        For Each dr As DataRow In tablacuentas.Rows
            Dim debe As Decimal
            Dim haber As Decimal

            Dim asientos As Integer = 0

            ' Root totals come back in debe and haber but are only used inside the rows written by
            ' CalculosCuenta; a root gets an empty sort prefix and level 0.
            CalculosCuenta(dr("REGISTRO"),
                       debe,
                       haber,
                       0,
                       asientos,
                       "")

            i += 1
            ' i / n is floating-point division, and the result is rounded to an integer: with n =
            ' 3, the percentages are 33, 67 and 100.
            RaiseEvent Avance((i / n) * 100, cancelar)
            If cancelar = True Then
                ' Exiting here leaves ds only partly filled.
                System.Windows.Forms.Application.DoEvents()
                Exit Sub
            End If
            System.Windows.Forms.Application.DoEvents()

        Next

    End Sub

    ''' <summary>
    ''' Recursive: fills debe, haber and asientos with this account's totals for the caller, then
    ''' appends the account's row.
    ''' </summary>
    Private Sub CalculosCuenta(ByVal registro_cuenta As Integer,
                               ByRef debe As Decimal,
                               ByRef haber As Decimal,
                               ByVal nivel As Byte,
                               ByRef asientos As Integer,
                               ByVal clave_sort As String)

        Dim total_debe As Decimal = 0
        Dim total_haber As Decimal = 0
        Dim total_asientos As Integer = 0

        Dim tablacuentas As New DataTable
        Using da As New SqlClient.SqlDataAdapter("SELECT CG_TABLA_CUENTAS.* FROM CG_TABLA_CUENTAS " &
                                                 "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                                                 "EJERCICIO = @EJERCICIO AND " &
                                                 "REGISTRO_CUENTA_SUPERIOR = @REGISTRO_CUENTA",
                                                 CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUENTA", registro_cuenta)
            da.Fill(tablacuentas)
        End Using

        ' An account with children is treated as a parent whatever its IMPUTABLE value; only
        ' childless accounts read imputations.
        If tablacuentas.Rows.Count > 0 Then

            For Each drcue As DataRow In tablacuentas.Rows
                ' The ByRef arguments act as a scratch buffer: each child overwrites them with its
                ' own totals, which are then added to this account's totals. The child's prefix
                ' appends "-" plus this account's code, so under root "1" a child with code "11"
                ' gets the key "-111".
                Me.CalculosCuenta(drcue("REGISTRO"),
                                  debe,
                                  haber,
                                  nivel + 1,
                                  asientos,
                                  clave_sort & "-" & oCG_TABLA_CUENTAS.SELECT_CODIGO(registro_cuenta))
                total_debe += debe
                total_haber += haber
                total_asientos += asientos
            Next

            ' A child sits at nivel + 1, so NIVELES ends as the deepest level reached.
            If Me.NIVELES < nivel + 1 Then Me.NIVELES = nivel + 1

        Else

            Dim tablaasientos As New DataTable
            ' Without GROUP BY this returns exactly one row. With no matches, COUNT is 0 and both
            ' SUMs are NULL.
            Dim sentencia As String = "SELECT 
             COUNT(*) AS CANTIDAD_ASIENTOS,
             SUM(IMPORTE_DEBE) AS TOTAL_DEBE, 
             SUM(IMPORTE_HABER) As TOTAL_HABER
             FROM CG_ASIENTOS_IMPUTACIONES 
             INNER JOIN CG_ASIENTOS ON 
             CG_ASIENTOS.REGISTRO_CUIT = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT AND 
             CG_ASIENTOS.EJERCICIO = CG_ASIENTOS_IMPUTACIONES.EJERCICIO AND 
             CG_ASIENTOS.REGISTRO = CG_ASIENTOS_IMPUTACIONES.REGISTRO 
             WHERE 
             CG_ASIENTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND 
             CG_ASIENTOS.EJERCICIO = @EJERCICIO AND 
             CG_ASIENTOS.FECHA >= @FECHA_DESDE AND 
             CG_ASIENTOS.FECHA <= @FECHA_HASTA AND 
             CG_ASIENTOS.NUMERO >= @NUMERO_DESDE AND 
             CG_ASIENTOS.NUMERO <= @NUMERO_HASTA AND 
             CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUENTA = @REGISTRO_CUENTA AND 
             (CG_ASIENTOS.TIPO_AUTOMATICO <> @TIPO_AJUSTE_POR_INFLACION OR @EXCLUIR_ASIENTO_AJUSTES_X_INFLACION = 0) AND
             (CG_ASIENTOS.TIPO_AUTOMATICO <> @TIPO_REFUNDICION OR @EXCLUIR_ASIENTO_REFUNDICION = 0) AND
             (CG_ASIENTOS.TIPO_AUTOMATICO <> @TIPO_CIERRE OR @INCLUIR_ASIENTO_CIERRE = 1)"

            Using da As New SqlClient.SqlDataAdapter(sentencia, CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", PARAMETRO_FECHA_DESDE)
                da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", PARAMETRO_FECHA_HASTA)
                da.SelectCommand.Parameters.AddWithValue("@NUMERO_DESDE", PARAMETRO_NUMERO_DESDE)
                da.SelectCommand.Parameters.AddWithValue("@NUMERO_HASTA", PARAMETRO_NUMERO_HASTA)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUENTA", registro_cuenta)

                da.SelectCommand.Parameters.AddWithValue("@EXCLUIR_ASIENTO_AJUSTES_X_INFLACION", PARAMETRO_EXCLUIR_AJUSTE_X_INFLACION)
                ' Each enum value is sent as a parameter and compared with TIPO_AUTOMATICO on the
                ' server.
                da.SelectCommand.Parameters.AddWithValue("@TIPO_AJUSTE_POR_INFLACION", CG_TiposAsientoAutomaticoENUM.AjustePorInflacion)

                da.SelectCommand.Parameters.AddWithValue("@EXCLUIR_ASIENTO_REFUNDICION", PARAMETRO_EXCLUIR_ASIENTO_REFUNDICION)
                da.SelectCommand.Parameters.AddWithValue("@TIPO_REFUNDICION", CG_TiposAsientoAutomaticoENUM.Refundicion)

                da.SelectCommand.Parameters.AddWithValue("@INCLUIR_ASIENTO_CIERRE", PARAMETRO_INCLUIR_ASIENTO_CIERRE)
                da.SelectCommand.Parameters.AddWithValue("@TIPO_CIERRE", CG_TiposAsientoAutomaticoENUM.Cierre)

                da.Fill(tablaasientos)
            End Using

            With tablaasientos

                For f As Integer = 0 To .Rows.Count - 1
                    ' The count check skips the NULL sums of an empty result, which CDec could not
                    ' convert.
                    If CInt(.Rows(f)("CANTIDAD_ASIENTOS")) > 0 Then
                        ' Example: imputations of 1000 debit with a coefficient of 1.25 add 1250
                        ' to total_debe.
                        total_debe += CDec(.Rows(f)("TOTAL_DEBE")) * coeficiente_axi
                        total_haber += CDec(.Rows(f)("TOTAL_HABER")) * coeficiente_axi
                        total_asientos += CInt(.Rows(f)("CANTIDAD_ASIENTOS"))
                    End If
                Next

            End With

        End If

        ' Written back only after the branch runs, so the parent reads the complete total for this
        ' account.
        debe = total_debe
        haber = total_haber

        asientos = total_asientos

        Using scn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            scn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT * FROM CG_TABLA_CUENTAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND EJERCICIO = @EJERCICIO AND REGISTRO = @REGISTRO", scn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
                cmd.Parameters.AddWithValue("@REGISTRO", registro_cuenta)
                ' Only the first row is read, and the code takes for granted that the account
                ' exists.
                Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
                dr.Read()

                Dim row As DataSetCG_Listados_movimientos_balance.BALANCERow

                row = ds.BALANCE.NewBALANCERow

                row.CODIGO = dr("CODIGO").ToString
                row.DESCRIPCION = dr("DESCRIPCION").ToString
                row.IMPUTABLE = dr("IMPUTABLE")
                row.NIVEL = nivel
                row.IMPORTE_DEBE = debe
                row.IMPORTE_HABER = haber
                row.CANTIDAD_ASIENTOS = asientos

                ' Only one side holds the net amount: debe 500 and haber 800 give a deudor of 0
                ' and an acreedor of 300, and equal sums give 0 on both sides.
                If (debe >= haber) Then
                    row.SALDO_DEUDOR = debe - haber
                    row.SALDO_ACREEDOR = 0
                Else
                    row.SALDO_DEUDOR = 0
                    row.SALDO_ACREEDOR = haber - debe
                End If

                ' The sign depends on the account type, so a normal balance comes out positive.
                ' Types not listed here leave all five columns unset.
                Select Case CType(dr("TIPO"), CG_TiposCuentaENUM)
                    Case CG_TiposCuentaENUM.Activo
                        row.ACTIVO = debe - haber
                    Case CG_TiposCuentaENUM.Pasivo
                        row.PASIVO = haber - debe
                    Case CG_TiposCuentaENUM.Ingreso
                        row.INGRESO = haber - debe
                    Case CG_TiposCuentaENUM.Egreso
                        row.EGRESO = debe - haber
                    Case CG_TiposCuentaENUM.PatrimonioNeto
                        row.PATRIMONIO = haber - debe
                End Select

                ' The ancestor prefix followed by the account's own code orders each row directly
                ' after its ancestors when the table is sorted by this key.
                row.CLAVE_SORT = clave_sort & dr("CODIGO").ToString

                ' A row is added only after all its descendants, so the table's insertion order is
                ' post-order and CLAVE_SORT is needed to restore the hierarchy.
                ds.BALANCE.AddBALANCERow(row)

                dr.Close()
            End Using
        End Using
    End Sub
End Class
