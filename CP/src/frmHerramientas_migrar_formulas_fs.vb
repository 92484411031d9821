Imports System.Data.SqlClient
Imports GalteMex.Module1

''' <summary>
''' One-off migration form. It rewrites the formula text stored in SJ_TABLA_CONCEPTOS in place,
''' using T-SQL REPLACE, and reads nothing back to check the result.
''' </summary>
Public Class frmHerramientas_migrar_formulas_fs

    ''' <summary>
    ''' Runs 102 UPDATE statements one after another on a single connection. There are 25 in the
    ''' CAMPOS section and 7 in each of the 11 sections after it. None has a WHERE clause, so each
    ''' statement rewrites every row of the table. One transaction wraps them, so they commit
    ''' together. If one throws, the transaction is rolled back, the later ones never run,
    ''' and the exception leaves this handler before the message box.
    ''' </summary>
    Private Sub cmdIniciar_Click(sender As System.Object, e As System.EventArgs) Handles cmdIniciar.Click

        ' The connection string comes from Module1. The Using block closes the connection even
        ' when a statement throws.
        Using cnSQLSERVER As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnSQLSERVER.Open()
            ' The transaction is started with T-SQL text, not with SqlConnection.BeginTransaction,
            ' so no SqlCommand below needs its Transaction property set. Every later command joins
            ' the open transaction just by running on this same connection. Switching to
            ' BeginTransaction would mean assigning that transaction to each of the 102 commands
            ' and to the commit.
            Using comandoSQLSERVER As New SqlCommand("SET XACT_ABORT ON; BEGIN TRANSACTION", cnSQLSERVER)
                ' SET XACT_ABORT ON stays in effect for the rest of this session. With it, a
                ' run-time error in any UPDATE makes SQL Server roll back the whole transaction,
                ' not only the failing statement. So no earlier UPDATE can outlive a failed later
                ' one.
                comandoSQLSERVER.ExecuteNonQuery()
            End Using
            ' Everything from here up to the COMMIT is covered by the rollback in the Catch block.
            ' A failure in the BEGIN TRANSACTION batch above falls outside it and leaves through
            ' the Using block instead.
            Try


            ' Declared inside the Try, so it exists only in this block. Every SQL text assigned to
            ' it is built from literals and Chr(34) alone. No value from the form or the database
            ' is concatenated in.
            Dim sCadena As String
            ' UPPER is applied to the whole value before REPLACE. After this statement every
            ' non-null FORMULA_IMPORTE is stored in upper case, even where nothing matched. It
            ' also means lower-case source text matches. Chr(34) puts a double quote inside the
            ' single-quoted SQL literal, so the pattern is CAMPOS("IMPORTE"). Example:
            ' campos("importe")*2 becomes IMPORTE*2. A NULL formula stays NULL.
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_IMPORTE = REPLACE(UPPER(FORMULA_IMPORTE), 'CAMPOS(" & Chr(34) & "IMPORTE" & Chr(34) & ")','IMPORTE')"
            ' Each command is disposed right after it runs. sCadena is reused for the next
            ' statement.
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                ' This runs inside the open transaction, so the exclusive locks the UPDATE takes
                ' on the rows of SJ_TABLA_CONCEPTOS are held until the COMMIT or ROLLBACK at the
                ' end. Other sessions that want to write those rows wait for the whole run. Each
                ' SqlCommand keeps its default CommandTimeout, and a timeout raises an exception
                ' that goes to the Catch block.
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            ' This is the second pass over the same column. The first statement already stored the
            ' column in upper case, so UPPER here changes nothing new, and the pattern only has to
            ' be upper case. Example: campos("importe")+campos("porcentaje") is
            ' IMPORTE+CAMPOS("PORCENTAJE") after the first statement and IMPORTE+PORCENTAJE after
            ' this one.
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_IMPORTE = REPLACE(UPPER(FORMULA_IMPORTE), 'CAMPOS(" & Chr(34) & "PORCENTAJE" & Chr(34) & ")','PORCENTAJE')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            ' The five replacements for a column can run in any order. Each output is a bare name
            ' with no CAMPOS(" left in it, so no step can create or remove a match for another.
            ' Example: CAMPOS("PRECIO")*1.21 becomes PRECIO*1.21.
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_IMPORTE = REPLACE(UPPER(FORMULA_IMPORTE), 'CAMPOS(" & Chr(34) & "PRECIO" & Chr(34) & ")','PRECIO')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            ' Example: CAMPOS("CANTIDAD")*CAMPOS("PRECIO") is CAMPOS("CANTIDAD")*PRECIO after the
            ' statement before this one, and CANTIDAD*PRECIO after this one.
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_IMPORTE = REPLACE(UPPER(FORMULA_IMPORTE), 'CAMPOS(" & Chr(34) & "CANTIDAD" & Chr(34) & ")','CANTIDAD')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            ' This is the last of the five names. A CAMPOS reference to any other name, such as
            ' CAMPOS("OTRO"), survives all five statements and is only upper-cased. A space inside
            ' the parentheses, as in CAMPOS( "MONTO"), also stops the match.
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_IMPORTE = REPLACE(UPPER(FORMULA_IMPORTE), 'CAMPOS(" & Chr(34) & "MONTO" & Chr(34) & ")','MONTO')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using


            'PORCENTAJE
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PORCENTAJE = REPLACE(UPPER(FORMULA_PORCENTAJE), 'CAMPOS(" & Chr(34) & "IMPORTE" & Chr(34) & ")','IMPORTE')"
            ' The same five CAMPOS replacements are repeated for FORMULA_PORCENTAJE, then PRECIO,
            ' CANTIDAD and MONTO. FORMULA_INCLUIR and FORMULA_VALIDO get no CAMPOS replacement;
            ' they are upper-cased by the later sections.
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                ' This is the first statement that touches FORMULA_PORCENTAJE, so this is where
                ' that column is upper-cased. Each UPDATE sets one column and reads only that same
                ' column. So the five column groups in this part do not affect one another and
                ' could be reordered as whole groups.
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            ' Example in this column: CAMPOS("IMPORTE")*CAMPOS("PORCENTAJE")/100 becomes
            ' IMPORTE*CAMPOS("PORCENTAJE")/100 after the statement before, and
            ' IMPORTE*PORCENTAJE/100 after this one.
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PORCENTAJE = REPLACE(UPPER(FORMULA_PORCENTAJE), 'CAMPOS(" & Chr(34) & "PORCENTAJE" & Chr(34) & ")','PORCENTAJE')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PORCENTAJE = REPLACE(UPPER(FORMULA_PORCENTAJE), 'CAMPOS(" & Chr(34) & "PRECIO" & Chr(34) & ")','PRECIO')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PORCENTAJE = REPLACE(UPPER(FORMULA_PORCENTAJE), 'CAMPOS(" & Chr(34) & "CANTIDAD" & Chr(34) & ")','CANTIDAD')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PORCENTAJE = REPLACE(UPPER(FORMULA_PORCENTAJE), 'CAMPOS(" & Chr(34) & "MONTO" & Chr(34) & ")','MONTO')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using


            'PRECIO
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PRECIO = REPLACE(UPPER(FORMULA_PRECIO), 'CAMPOS(" & Chr(34) & "IMPORTE" & Chr(34) & ")','IMPORTE')"
            ' Same five CAMPOS patterns, applied to FORMULA_PRECIO.
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                ' This is the first statement on FORMULA_PRECIO. It upper-cases that column for
                ' the first time, and the four statements after it see only upper-case text there.
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            ' Example: CAMPOS("PRECIO")*(1-CAMPOS("PORCENTAJE")/100) is not changed by the IMPORTE
            ' statement before. It becomes CAMPOS("PRECIO")*(1-PORCENTAJE/100) here, and the next
            ' statement turns the remaining CAMPOS("PRECIO") into PRECIO.
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PRECIO = REPLACE(UPPER(FORMULA_PRECIO), 'CAMPOS(" & Chr(34) & "PORCENTAJE" & Chr(34) & ")','PORCENTAJE')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PRECIO = REPLACE(UPPER(FORMULA_PRECIO), 'CAMPOS(" & Chr(34) & "PRECIO" & Chr(34) & ")','PRECIO')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PRECIO = REPLACE(UPPER(FORMULA_PRECIO), 'CAMPOS(" & Chr(34) & "CANTIDAD" & Chr(34) & ")','CANTIDAD')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PRECIO = REPLACE(UPPER(FORMULA_PRECIO), 'CAMPOS(" & Chr(34) & "MONTO" & Chr(34) & ")','MONTO')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            'CANTIDAD
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_CANTIDAD = REPLACE(UPPER(FORMULA_CANTIDAD), 'CAMPOS(" & Chr(34) & "IMPORTE" & Chr(34) & ")','IMPORTE')"
            ' Same five CAMPOS patterns, applied to FORMULA_CANTIDAD.
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                ' This is the first statement on FORMULA_CANTIDAD, and it upper-cases that column.
                ' A row whose FORMULA_CANTIDAD is NULL stays NULL through all five statements,
                ' because UPPER and REPLACE return NULL for NULL input.
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_CANTIDAD = REPLACE(UPPER(FORMULA_CANTIDAD), 'CAMPOS(" & Chr(34) & "PORCENTAJE" & Chr(34) & ")','PORCENTAJE')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_CANTIDAD = REPLACE(UPPER(FORMULA_CANTIDAD), 'CAMPOS(" & Chr(34) & "PRECIO" & Chr(34) & ")','PRECIO')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_CANTIDAD = REPLACE(UPPER(FORMULA_CANTIDAD), 'CAMPOS(" & Chr(34) & "CANTIDAD" & Chr(34) & ")','CANTIDAD')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_CANTIDAD = REPLACE(UPPER(FORMULA_CANTIDAD), 'CAMPOS(" & Chr(34) & "MONTO" & Chr(34) & ")','MONTO')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using


            'MONTO
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_MONTO = REPLACE(UPPER(FORMULA_MONTO), 'CAMPOS(" & Chr(34) & "IMPORTE" & Chr(34) & ")','IMPORTE')"
            ' Same five CAMPOS patterns, applied to FORMULA_MONTO.
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                ' This is the first statement on FORMULA_MONTO. Once the MONTO pattern below has
                ' run on this column, no CAMPOS(" pattern is applied to any column again.
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_MONTO = REPLACE(UPPER(FORMULA_MONTO), 'CAMPOS(" & Chr(34) & "PORCENTAJE" & Chr(34) & ")','PORCENTAJE')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_MONTO = REPLACE(UPPER(FORMULA_MONTO), 'CAMPOS(" & Chr(34) & "PRECIO" & Chr(34) & ")','PRECIO')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_MONTO = REPLACE(UPPER(FORMULA_MONTO), 'CAMPOS(" & Chr(34) & "CANTIDAD" & Chr(34) & ")','CANTIDAD')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            ' After this statement the five value columns hold no CAMPOS reference to any of the
            ' five names. Any CAMPOS text in FORMULA_INCLUIR or FORMULA_VALIDO is matched by no
            ' later section.
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_MONTO = REPLACE(UPPER(FORMULA_MONTO), 'CAMPOS(" & Chr(34) & "MONTO" & Chr(34) & ")','MONTO')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using


            '----------------- CONCEPTOS ------------------
            '----------------- CONCEPTOS ------------------
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_IMPORTE = REPLACE(UPPER(FORMULA_IMPORTE), 'CONCEPTOS(','CON(')"
            ' From here on every pattern is applied to seven columns, FORMULA_INCLUIR and
            ' FORMULA_VALIDO included. Only CONCEPTOS followed directly by an opening parenthesis
            ' matches. CONCEPTOS.TOTALHABER and CONCEPTOS.TOTALSAC are therefore untouched here
            ' and handled by their own sections below. A space before the parenthesis also
            ' prevents a match. Example: CONCEPTOS(100) becomes CON(100).
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                ' This runs after the CAMPOS part, whose outputs hold no CONCEPTOS, so the two
                ' parts do not interact. CON( contains none of the later patterns (TOTHA, TMHA,
                ' TMIM, IM( and the IMP( ones), so the later sections leave it alone.
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            ' Within a section the seven statements each target a different column, so their order
            ' inside the section has no effect. Only the order between sections matters, where one
            ' pattern's output can contain another's input.
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PORCENTAJE = REPLACE(UPPER(FORMULA_PORCENTAJE), 'CONCEPTOS(','CON(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PRECIO = REPLACE(UPPER(FORMULA_PRECIO), 'CONCEPTOS(','CON(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_CANTIDAD = REPLACE(UPPER(FORMULA_CANTIDAD), 'CONCEPTOS(','CON(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_MONTO = REPLACE(UPPER(FORMULA_MONTO), 'CONCEPTOS(','CON(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            ' This is the first statement that touches FORMULA_INCLUIR at all, so its upper-casing
            ' happens here. A lower-case conceptos( in it is upper-cased and replaced in the same
            ' step. Example: conceptos(10)>0 becomes CON(10)>0.
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_INCLUIR = REPLACE(UPPER(FORMULA_INCLUIR), 'CONCEPTOS(','CON(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            ' This is likewise the first statement on FORMULA_VALIDO. From here on all seven
            ' columns hold upper-case text or NULL, and every later REPLACE works over the full
            ' set of seven columns.
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_VALIDO = REPLACE(UPPER(FORMULA_VALIDO), 'CONCEPTOS(','CON(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using


            '----------------- TOTHA ------------------
            '----------------- TOTHA ------------------
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_IMPORTE = REPLACE(UPPER(FORMULA_IMPORTE), 'TOTHA','TOTRE')"
            ' This and every later pattern is a plain substring match with no check for name
            ' boundaries. TOTHA inside a longer identifier is rewritten as well. Example: XTOTHA1
            ' becomes XTOTRE1.
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                ' Example: TOTHA*0.1 becomes TOTRE*0.1. TOTRE contains no TOTHA, so a second run
                ' of the tool leaves text converted here unchanged.
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PORCENTAJE = REPLACE(UPPER(FORMULA_PORCENTAJE), 'TOTHA','TOTRE')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PRECIO = REPLACE(UPPER(FORMULA_PRECIO), 'TOTHA','TOTRE')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_CANTIDAD = REPLACE(UPPER(FORMULA_CANTIDAD), 'TOTHA','TOTRE')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_MONTO = REPLACE(UPPER(FORMULA_MONTO), 'TOTHA','TOTRE')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_INCLUIR = REPLACE(UPPER(FORMULA_INCLUIR), 'TOTHA','TOTRE')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_VALIDO = REPLACE(UPPER(FORMULA_VALIDO), 'TOTHA','TOTRE')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using


            '----------------- LEGAJO.AGUINALDO -----------------------
            '----------------- LEGAJO.AGUINALDO -----------------------
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_IMPORTE = REPLACE(UPPER(FORMULA_IMPORTE), 'LEGAJO.AGUINALDO(ANIO,SEMESTRE)','SAC')"
            ' Matches only this exact text, with no spaces. LEGAJO.AGUINALDO(ANIO, SEMESTRE) with
            ' a space after the comma, or with other arguments, is left as it is.
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                ' Example: LEGAJO.AGUINALDO(ANIO,SEMESTRE)/12 becomes SAC/12. The column is
                ' upper-cased first, so legajo.aguinaldo(anio,semestre) in lower case matches too.
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PORCENTAJE = REPLACE(UPPER(FORMULA_PORCENTAJE), 'LEGAJO.AGUINALDO(ANIO,SEMESTRE)','SAC')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PRECIO = REPLACE(UPPER(FORMULA_PRECIO), 'LEGAJO.AGUINALDO(ANIO,SEMESTRE)','SAC')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_CANTIDAD = REPLACE(UPPER(FORMULA_CANTIDAD), 'LEGAJO.AGUINALDO(ANIO,SEMESTRE)','SAC')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_MONTO = REPLACE(UPPER(FORMULA_MONTO), 'LEGAJO.AGUINALDO(ANIO,SEMESTRE)','SAC')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            ' FORMULA_INCLUIR had no CAMPOS step, but this replacement applies to it exactly as to
            ' the value columns. The SAC it produces contains none of the patterns of the sections
            ' that follow.
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_INCLUIR = REPLACE(UPPER(FORMULA_INCLUIR), 'LEGAJO.AGUINALDO(ANIO,SEMESTRE)','SAC')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_VALIDO = REPLACE(UPPER(FORMULA_VALIDO), 'LEGAJO.AGUINALDO(ANIO,SEMESTRE)','SAC')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using


            '----------------- CONCEPTOS.TOTALHABER -----------------------
            '----------------- CONCEPTOS.TOTALHABER -----------------------
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_IMPORTE = REPLACE(UPPER(FORMULA_IMPORTE), 'CONCEPTOS.TOTALHABER','TOTRE')"
            ' After this section, both TOTHA and CONCEPTOS.TOTALHABER end up as TOTRE.
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                ' The text CONCEPTOS.TOTALHABER contains neither TOTHA nor CONCEPTOS(. So the
                ' TOTHA and CONCEPTOS( sections that ran earlier could not have changed it first.
                ' That is why its rewrite can safely sit after them.
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PORCENTAJE = REPLACE(UPPER(FORMULA_PORCENTAJE), 'CONCEPTOS.TOTALHABER','TOTRE')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PRECIO = REPLACE(UPPER(FORMULA_PRECIO), 'CONCEPTOS.TOTALHABER','TOTRE')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_CANTIDAD = REPLACE(UPPER(FORMULA_CANTIDAD), 'CONCEPTOS.TOTALHABER','TOTRE')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_MONTO = REPLACE(UPPER(FORMULA_MONTO), 'CONCEPTOS.TOTALHABER','TOTRE')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_INCLUIR = REPLACE(UPPER(FORMULA_INCLUIR), 'CONCEPTOS.TOTALHABER','TOTRE')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_VALIDO = REPLACE(UPPER(FORMULA_VALIDO), 'CONCEPTOS.TOTALHABER','TOTRE')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            '----------------- CONCEPTOS.TOTALSAC -----------------------
            '----------------- CONCEPTOS.TOTALSAC -----------------------
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_IMPORTE = REPLACE(UPPER(FORMULA_IMPORTE), 'CONCEPTOS.TOTALSAC','TOTSA')"
            ' CONCEPTOS.TOTALSAC becomes TOTSA. The earlier CONCEPTOS( step cannot have touched
            ' it, because a dot follows CONCEPTOS, not a parenthesis.
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                ' Example: CONCEPTOS.TOTALSAC/2 becomes TOTSA/2. TOTSA holds none of the patterns
                ' of the sections that follow (TMHA, TMIM, IM( and the three IMP( fold-backs), so
                ' it passes through them unchanged.
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PORCENTAJE = REPLACE(UPPER(FORMULA_PORCENTAJE), 'CONCEPTOS.TOTALSAC','TOTSA')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PRECIO = REPLACE(UPPER(FORMULA_PRECIO), 'CONCEPTOS.TOTALSAC','TOTSA')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_CANTIDAD = REPLACE(UPPER(FORMULA_CANTIDAD), 'CONCEPTOS.TOTALSAC','TOTSA')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_MONTO = REPLACE(UPPER(FORMULA_MONTO), 'CONCEPTOS.TOTALSAC','TOTSA')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_INCLUIR = REPLACE(UPPER(FORMULA_INCLUIR), 'CONCEPTOS.TOTALSAC','TOTSA')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_VALIDO = REPLACE(UPPER(FORMULA_VALIDO), 'CONCEPTOS.TOTALSAC','TOTSA')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using


            '----------------- TMHA ------------------
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_IMPORTE = REPLACE(UPPER(FORMULA_IMPORTE), 'TMHA','TMRE')"
            ' TMHA becomes TMRE in all seven columns. Like TOTHA, it is also replaced inside
            ' longer names.
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                ' Example: TMHA+1 becomes TMRE+1. Neither TOTRE nor TMRE contains TMHA, so text
                ' produced by earlier sections is not rewritten here.
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PORCENTAJE = REPLACE(UPPER(FORMULA_PORCENTAJE), 'TMHA','TMRE')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PRECIO = REPLACE(UPPER(FORMULA_PRECIO), 'TMHA','TMRE')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_CANTIDAD = REPLACE(UPPER(FORMULA_CANTIDAD), 'TMHA','TMRE')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_MONTO = REPLACE(UPPER(FORMULA_MONTO), 'TMHA','TMRE')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_INCLUIR = REPLACE(UPPER(FORMULA_INCLUIR), 'TMHA','TMRE')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_VALIDO = REPLACE(UPPER(FORMULA_VALIDO), 'TMHA','TMRE')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            '----------------- TMIM ------------------
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_IMPORTE = REPLACE(REPLACE(UPPER(FORMULA_IMPORTE), 'TMIMP','TMIM'), 'TMIM','TMIMP')"
            ' This section runs before the IM( section. With the current order, TMIM( becomes
            ' TMIMP( here, and the IM( step then finds no IM( in it. TMIMP is first folded back
            ' to TMIM, so a second run of this tool, or text already holding TMIMP, leaves it
            ' as TMIMP.
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                ' Trace of the nested REPLACE: TMIMA has no TMIMP, so the inner call leaves it and
                ' the outer one makes TMIMPA. TMIMPORTE becomes TMIMORTE in the inner call and
                ' TMIMPORTE again in the outer one. So any text already holding TMIMP ends exactly
                ' as it started.
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PORCENTAJE = REPLACE(REPLACE(UPPER(FORMULA_PORCENTAJE), 'TMIMP','TMIM'), 'TMIM','TMIMP')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PRECIO = REPLACE(REPLACE(UPPER(FORMULA_PRECIO), 'TMIMP','TMIM'), 'TMIM','TMIMP')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_CANTIDAD = REPLACE(REPLACE(UPPER(FORMULA_CANTIDAD), 'TMIMP','TMIM'), 'TMIM','TMIMP')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_MONTO = REPLACE(REPLACE(UPPER(FORMULA_MONTO), 'TMIMP','TMIM'), 'TMIM','TMIMP')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_INCLUIR = REPLACE(REPLACE(UPPER(FORMULA_INCLUIR), 'TMIMP','TMIM'), 'TMIM','TMIMP')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_VALIDO = REPLACE(REPLACE(UPPER(FORMULA_VALIDO), 'TMIMP','TMIM'), 'TMIM','TMIMP')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using


            '----------------- IM( ------------------
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_IMPORTE = REPLACE(UPPER(FORMULA_IMPORTE), 'IM(','IMP(')"
            ' IM( also matches the tail of VAIM(, SAIM( and SUIM(, turning them into VAIMP(,
            ' SAIMP( and SUIMP(. The three sections below map those back, so they must stay after
            ' this one. Example: VAIM(3) becomes VAIMP(3) here and VAIM(3) again below. An
            ' original VAIMP(3) is not matched here and also ends as VAIM(3).
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                ' Example: IM(5)+IMPORTE becomes IMP(5)+IMPORTE. IMPORTE has no parenthesis right
                ' after IM and is untouched. IMP( contains no IM(, so running the tool again does
                ' not grow it to IMPP(. Any other name ending in IM right before a parenthesis is
                ' lengthened too: XIM( becomes XIMP(.
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PORCENTAJE = REPLACE(UPPER(FORMULA_PORCENTAJE), 'IM(','IMP(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PRECIO = REPLACE(UPPER(FORMULA_PRECIO), 'IM(','IMP(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_CANTIDAD = REPLACE(UPPER(FORMULA_CANTIDAD), 'IM(','IMP(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_MONTO = REPLACE(UPPER(FORMULA_MONTO), 'IM(','IMP(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            ' The IM( step runs on FORMULA_INCLUIR and FORMULA_VALIDO just as on the five value
            ' columns. So the VAIMP(, SAIMP( and SUIMP( sections below also cover these two
            ' columns.
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_INCLUIR = REPLACE(UPPER(FORMULA_INCLUIR), 'IM(','IMP(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_VALIDO = REPLACE(UPPER(FORMULA_VALIDO), 'IM(','IMP(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using


            '----------------- VAIMP( ------------------
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_IMPORTE = REPLACE(UPPER(FORMULA_IMPORTE), 'VAIMP(','VAIM(')"
            ' Turns every VAIMP( back into VAIM(, including the ones the IM( step just produced.
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                ' Example in FORMULA_IMPORTE: VAIM(1)+IM(2) is VAIMP(1)+IMP(2) after the IM(
                ' section and VAIM(1)+IMP(2) after this statement. Only the exact text VAIMP( is
                ' folded back. Other names that gained a P in the IM( step keep it.
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PORCENTAJE = REPLACE(UPPER(FORMULA_PORCENTAJE), 'VAIMP(','VAIM(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PRECIO = REPLACE(UPPER(FORMULA_PRECIO), 'VAIMP(','VAIM(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_CANTIDAD = REPLACE(UPPER(FORMULA_CANTIDAD), 'VAIMP(','VAIM(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_MONTO = REPLACE(UPPER(FORMULA_MONTO), 'VAIMP(','VAIM(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_INCLUIR = REPLACE(UPPER(FORMULA_INCLUIR), 'VAIMP(','VAIM(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_VALIDO = REPLACE(UPPER(FORMULA_VALIDO), 'VAIMP(','VAIM(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using


            '----------------- SAIMP( ------------------
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_IMPORTE = REPLACE(UPPER(FORMULA_IMPORTE), 'SAIMP(','SAIM(')"
            ' SAIMP( becomes SAIM(. This must follow the IM( section for the same reason as
            ' VAIMP(.
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                ' Example: SAIM(4) is SAIMP(4) after the IM( section and SAIM(4) again after this
                ' statement. The output SAIM( contains neither VAIMP( nor SUIMP(, so this section
                ' and its two neighbours do not affect one another.
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PORCENTAJE = REPLACE(UPPER(FORMULA_PORCENTAJE), 'SAIMP(','SAIM(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PRECIO = REPLACE(UPPER(FORMULA_PRECIO), 'SAIMP(','SAIM(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_CANTIDAD = REPLACE(UPPER(FORMULA_CANTIDAD), 'SAIMP(','SAIM(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_MONTO = REPLACE(UPPER(FORMULA_MONTO), 'SAIMP(','SAIM(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_INCLUIR = REPLACE(UPPER(FORMULA_INCLUIR), 'SAIMP(','SAIM(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_VALIDO = REPLACE(UPPER(FORMULA_VALIDO), 'SAIMP(','SAIM(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            '----------------- SUIMP( ------------------
            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_IMPORTE = REPLACE(UPPER(FORMULA_IMPORTE), 'SUIMP(','SUIM(')"
            ' SUIMP( becomes SUIM(. This must follow the IM( section for the same reason as
            ' VAIMP(.
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                ' This is the last UPDATE of the run. Example: SUIM(7)/2 is SUIMP(7)/2 after the
                ' IM( section and SUIM(7)/2 again here. The three fold-back sections only need to
                ' follow the IM( section. Among themselves they can run in any order.
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PORCENTAJE = REPLACE(UPPER(FORMULA_PORCENTAJE), 'SUIMP(','SUIM(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PRECIO = REPLACE(UPPER(FORMULA_PRECIO), 'SUIMP(','SUIM(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_CANTIDAD = REPLACE(UPPER(FORMULA_CANTIDAD), 'SUIMP(','SUIM(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_MONTO = REPLACE(UPPER(FORMULA_MONTO), 'SUIMP(','SUIM(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_INCLUIR = REPLACE(UPPER(FORMULA_INCLUIR), 'SUIMP(','SUIM(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

            sCadena = "UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_VALIDO = REPLACE(UPPER(FORMULA_VALIDO), 'SUIMP(','SUIM(')"
            Using comandoSQLSERVER As New SqlCommand(sCadena, cnSQLSERVER)
                comandoSQLSERVER.ExecuteNonQuery()
            End Using

                ' Reached only after all 102 UPDATEs have returned without an exception. The
                ' COMMIT is inside the Try, so if it fails, the Catch still issues its rollback.
                Using comandoSQLSERVER As New SqlCommand("COMMIT TRANSACTION", cnSQLSERVER)
                    comandoSQLSERVER.ExecuteNonQuery()
                End Using
            Catch
                ' The check on @@TRANCOUNT is needed because, with XACT_ABORT ON, a server-side
                ' error may already have rolled the transaction back. A ROLLBACK with no open
                ' transaction would raise an error of its own. When the failure came from the
                ' client side, such as a command timeout, the transaction can still be open and is
                ' rolled back here.
                Using comandoSQLSERVER As New SqlCommand("IF @@TRANCOUNT > 0 ROLLBACK TRANSACTION", cnSQLSERVER)
                    comandoSQLSERVER.ExecuteNonQuery()
                End Using
                ' Rethrows the caught exception, so the caller sees the real cause and the success
                ' message below is skipped. If the rollback command above throws, that newer
                ' exception leaves the handler instead.
                Throw
            End Try
        End Using

        ' Reached only when every statement ran without an exception. The connection is already
        ' closed at this point. The row counts returned by ExecuteNonQuery are ignored, so the
        ' message does not say how many formulas changed.
        MessageBox.Show("Proceso concluido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Closing the form does not undo anything, since each UPDATE has already committed.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The click handler above runs synchronously on the UI thread. The form does not process a
        ' click on this button until that handler has returned.
        Me.Close()
    End Sub
End Class
