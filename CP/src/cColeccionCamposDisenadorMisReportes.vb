''' <summary>
''' Fixed list of the columns the report designer can offer, built once in the constructor. The
''' order of the Add calls is the order of the columns, and Collection indexes start at 1.
''' </summary>
Public Class cColeccionCamposDisenadorMisReportes
    ''' <summary>
    ''' Public field, so callers can replace the list or add and remove entries after construction.
    ''' </summary>
    Public Coleccion As Collection


    ''' <summary>
    ''' Entries up to DESCCO are keyed by their Formula. A repeated key makes Add throw
    ''' ArgumentException, and the whole constructor then fails. Collection keys compare without
    ''' regard to case, so "Mes" would clash with "MES".
    ''' </summary>
    Sub New()
        ' The Collection is created here, so each instance starts with an empty list of its own
        ' and Count rises by one with every Add below. When the constructor finishes, Count is 48:
        ' 29 entries carry a key and 19 do not.
        Coleccion = New Collection

        ' One variable is reused, but each column gets its own New before its fields are set.
        Dim unaColumna As cColumnaInformeXML
        ' ANIO is added first, so Coleccion(1) returns it. Coleccion("ANIO") returns the same
        ' object, because the key passed to Add is the Formula string just assigned.
        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "ANIO"
        unaColumna.Longitud = 4
        ' The header "AÑO" has 3 characters, one fewer than Longitud 4, so it fits on a single
        ' header line.
        unaColumna.Titulo1 = "AÑO"
        unaColumna.Titulo2 = ""
        unaColumna.Titulo3 = ""
        unaColumna.Totaliza = False
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        ' Add reads unaColumna.Formula after it was assigned, so the key always equals the Formula
        ' text of the column being added.
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "MES"
        unaColumna.Longitud = 3
        unaColumna.Titulo1 = "MES"
        unaColumna.Titulo2 = ""
        unaColumna.Titulo3 = ""
        unaColumna.Totaliza = False
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        ' "00" pads to two digits, so month 3 prints as "03".
        unaColumna.Formato = "00"
        ' MES lands at index 2. Its Longitud of 3 leaves one character to spare beyond the two
        ' digits that "00" produces.
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "LIQ"
        unaColumna.Longitud = 6
        unaColumna.Titulo1 = "LIQ."
        unaColumna.Titulo2 = ""
        unaColumna.Titulo3 = ""
        unaColumna.Totaliza = False
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        ' LIQ reuses the "00" pattern. "00" sets a minimum of two digits, not a maximum, so 7
        ' prints as "07" and 123 prints as "123", all within Longitud 6.
        unaColumna.Formato = "00"
        Coleccion.Add(unaColumna, unaColumna.Formula)

        ' This column and DELIQ never set Totaliza or Formato, so both keep whatever values
        ' cColumnaInformeXML starts with.
        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "TILI"
        unaColumna.Longitud = 11
        unaColumna.Titulo1 = "TIPO LIQ."
        unaColumna.Titulo2 = ""
        unaColumna.Titulo3 = ""
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        ' TILI becomes entry 4. Its header "TIPO LIQ." has 9 characters, which fits within
        ' Longitud 11.
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "DELIQ"
        ' DELIQ gets Longitud 20. The longest of its three header lines, "DESCRIPCION", has 11
        ' characters, so none of the three needs splitting.
        unaColumna.Longitud = 20
        unaColumna.Titulo1 = "DESCRIPCION"
        unaColumna.Titulo2 = "DEL"
        unaColumna.Titulo3 = "PERIODO"
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        ' This is entry 5. Because it is keyed as "DELIQ", no later column in this list may use
        ' that Formula as a key.
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "LEGAJO"
        unaColumna.Longitud = 6
        unaColumna.Titulo1 = "NUMERO"
        ' Each of the three header words, "NUMERO", "DE" and "LEGAJO", has at most 6 characters,
        ' the same as Longitud 6.
        unaColumna.Titulo2 = "DE"
        unaColumna.Titulo3 = "LEGAJO"
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        ' "000000" pads to six digits, matching Longitud 6, so legajo 42 prints as "000042".
        unaColumna.Formato = "000000"
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "NOMBRE"
        ' NOMBRE has a width of 30, the widest in the list together with NACIO. Its empty Formato
        ' means this class gives it no pattern.
        unaColumna.Longitud = 30
        unaColumna.Titulo1 = "NOMBRE"
        unaColumna.Titulo2 = ""
        unaColumna.Titulo3 = ""
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "NACI"
        unaColumna.Longitud = 10
        unaColumna.Titulo1 = "FECHA"
        unaColumna.Titulo2 = "DE"
        ' "NACIMIENTO" has 10 characters, exactly Longitud 10, so the third header line fills the
        ' column with no spare space.
        unaColumna.Titulo3 = "NACIMIENTO"
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        ' "dd/MM/yyyy" always yields 10 characters (2 + 1 + 2 + 1 + 4), the same as Longitud.
        ' INGRE, EGRE and FERE use the same pairing.
        unaColumna.Formato = "dd/MM/yyyy"
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "SEXO"
        ' SEXO reserves 9 characters even though its only header line, "SEXO", uses 4.
        unaColumna.Longitud = 9
        unaColumna.Titulo1 = "SEXO"
        unaColumna.Titulo2 = ""
        unaColumna.Titulo3 = ""
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "NACIO"
        ' The key "NACIO" does not clash with "NACI". Collection keys must match in full, so one
        ' key being a prefix of another is allowed.
        unaColumna.Longitud = 30
        unaColumna.Titulo1 = "NACIONALIDAD"
        unaColumna.Titulo2 = ""
        unaColumna.Titulo3 = ""
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "CUIL"
        ' A CUIL has 11 digits, which is the width given here.
        unaColumna.Longitud = 11
        unaColumna.Titulo1 = "CUIL"
        unaColumna.Titulo2 = ""
        unaColumna.Titulo3 = ""
        unaColumna.Totaliza = False
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        ' TDOC's Longitud of 4 matches its longest header piece, "TIPO". "DE" and "DOC" are
        ' shorter.
        unaColumna.Formula = "TDOC"
        unaColumna.Longitud = 4
        unaColumna.Titulo1 = "TIPO"
        unaColumna.Titulo2 = "DE"
        unaColumna.Titulo3 = "DOC"
        unaColumna.Totaliza = False
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "NUMDOC"
        ' NUMDOC has Longitud 8 and an empty Formato, so unlike LEGAJO it receives no zero-padding
        ' pattern from this class.
        unaColumna.Longitud = 8
        unaColumna.Titulo1 = "NUMERO"
        unaColumna.Titulo2 = "DE"
        unaColumna.Titulo3 = "DOC."
        unaColumna.Totaliza = False
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "TITU"
        ' TITU gets Longitud 10, while its single header word "TITULO" takes 6 characters.
        unaColumna.Longitud = 10
        unaColumna.Titulo1 = "TITULO"
        unaColumna.Titulo2 = ""
        unaColumna.Titulo3 = ""
        unaColumna.Totaliza = False
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "EDAD"
        ' EDAD has Longitud 4, and its header "EDAD" also has 4 characters. Totaliza is explicitly
        ' False, so the age is not summed.
        unaColumna.Longitud = 4
        unaColumna.Titulo1 = "EDAD"
        unaColumna.Titulo2 = ""
        unaColumna.Titulo3 = ""
        unaColumna.Totaliza = False
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "INGRE"
        unaColumna.Longitud = 10
        unaColumna.Titulo1 = "FECHA"
        unaColumna.Titulo2 = "INGRESO"
        unaColumna.Titulo3 = ""
        unaColumna.Totaliza = False
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        ' INGRE takes the date pattern described at NACI. The second assignment to Totaliza below
        ' leaves the value False, the same as the first.
        unaColumna.Formato = "dd/MM/yyyy"
        unaColumna.Totaliza = False
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        ' EGRE has the same shape as INGRE: width 10, header lines "FECHA" and "EGRESO", and the
        ' same date pattern.
        unaColumna.Formula = "EGRE"
        unaColumna.Longitud = 10
        unaColumna.Titulo1 = "FECHA"
        unaColumna.Titulo2 = "EGRESO"
        unaColumna.Titulo3 = ""
        unaColumna.Totaliza = False
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = "dd/MM/yyyy"
        unaColumna.Totaliza = False
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        ' The header is cut into three pieces of at most 3 characters so each line fits Longitud
        ' 3.
        unaColumna.Formula = "ANAC"
        ' ANAC is entry 18. The existing header split keeps "ANT", "ACU" and "MUL" at exactly 3
        ' characters each.
        unaColumna.Longitud = 3
        unaColumna.Titulo1 = "ANT"
        unaColumna.Titulo2 = "ACU"
        unaColumna.Titulo3 = "MUL"
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        unaColumna.Totaliza = False
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "COCN"
        ' "CONDICION" has 9 characters, equal to Longitud 9. COCN is followed at once by its
        ' description column, DESCCN.
        unaColumna.Longitud = 9
        unaColumna.Titulo1 = "CODIGO"
        unaColumna.Titulo2 = "CONDICION"
        unaColumna.Titulo3 = ""
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        unaColumna.Totaliza = False
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        ' DESCCN holds the condition text in 15 characters. Its single header line, "CONDICION",
        ' needs only 9 of them.
        unaColumna.Formula = "DESCCN"
        unaColumna.Longitud = 15
        unaColumna.Titulo1 = "CONDICION"
        unaColumna.Titulo2 = ""
        unaColumna.Titulo3 = ""
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        unaColumna.Totaliza = False
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "COSI"
        ' COSI's second header line, "SITUACION", has 9 characters, matching Longitud 9 exactly.
        ' It is paired with DESCSI, which comes next.
        unaColumna.Longitud = 9
        unaColumna.Titulo1 = "CODIGO"
        unaColumna.Titulo2 = "SITUACION"
        unaColumna.Titulo3 = "REVISTA"
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        unaColumna.Totaliza = False
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "DESCSI"
        ' DESCSI is 15 wide. All three of its header lines, "SITUACION", "DE" and "REVISTA", fit
        ' within that width.
        unaColumna.Longitud = 15
        unaColumna.Titulo1 = "SITUACION"
        unaColumna.Titulo2 = "DE"
        unaColumna.Titulo3 = "REVISTA"
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        unaColumna.Totaliza = False
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        ' "ANTIGUEDAD" is 10 characters, so it is split into pieces of 4, 3 and 3 to fit Longitud
        ' 4.
        unaColumna.Formula = "ANTI"
        unaColumna.Longitud = 4
        unaColumna.Titulo1 = "ANTI"
        unaColumna.Titulo2 = "GUE"
        unaColumna.Titulo3 = "DAD"
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        unaColumna.Totaliza = False
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "COCA"
        ' COCA has Longitud 6, and both "CODIGO" and "CATEG." are 6 characters, so the first and
        ' third header lines fill the column.
        unaColumna.Longitud = 6
        unaColumna.Titulo1 = "CODIGO"
        unaColumna.Titulo2 = "DE"
        unaColumna.Titulo3 = "CATEG."
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        unaColumna.Totaliza = False
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "FECA"
        ' FECA has the same width of 10 as the dated columns, but its Formato is empty. The
        ' dd/MM/yyyy pattern is therefore not applied to it here, unlike NACI, INGRE, EGRE and
        ' FERE.
        unaColumna.Longitud = 10
        unaColumna.Titulo1 = "FECHA"
        unaColumna.Titulo2 = "DE"
        unaColumna.Titulo3 = "CATEG."
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        unaColumna.Totaliza = False
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "DESCCA"
        ' DESCCA is paired with COCA and FECA as the category group, and at 15 wide it is the
        ' widest of the three.
        unaColumna.Longitud = 15
        unaColumna.Titulo1 = "DESCRIPCION"
        unaColumna.Titulo2 = "DE"
        unaColumna.Titulo3 = "CATEGOGIRA"
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        unaColumna.Totaliza = False
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "FUNC"
        ' FUNC gets Longitud 15 and a single header line, "FUNCION", which has 7 characters.
        unaColumna.Longitud = 15
        unaColumna.Titulo1 = "FUNCION"
        unaColumna.Titulo2 = ""
        unaColumna.Titulo3 = ""
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        unaColumna.Totaliza = False
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "COCO"
        ' "CONVENIO" has 8 characters, the same as Longitud 8, so the second header line of COCO
        ' fills the column exactly.
        unaColumna.Longitud = 8
        unaColumna.Titulo1 = "CODIGO"
        unaColumna.Titulo2 = "CONVENIO"
        unaColumna.Titulo3 = ""
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        unaColumna.Totaliza = False
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "DESCCO"
        unaColumna.Longitud = 15
        unaColumna.Titulo1 = "CONVENIO"
        unaColumna.Titulo2 = ""
        unaColumna.Titulo3 = ""
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        unaColumna.Totaliza = False
        ' DESCCO is the last keyed entry, at index 29. Coleccion("DESCCO") works, and every entry
        ' after it must be looked up by number.
        Coleccion.Add(unaColumna, unaColumna.Formula)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "COAR"
        unaColumna.Longitud = 6
        unaColumna.Titulo1 = "CODIGO"
        unaColumna.Titulo2 = "DE"
        unaColumna.Titulo3 = "AREA"
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        unaColumna.Totaliza = False
        ' From here on Add gets no key. Coleccion("COAR") and similar lookups will not find these
        ' entries; they can only be reached by index or For Each. A repeated Formula among them is
        ' also not rejected.
        Coleccion.Add(unaColumna)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "DESCAR"
        unaColumna.Longitud = 20
        unaColumna.Titulo1 = "DESCRIPCION"
        unaColumna.Titulo2 = "DE"
        unaColumna.Titulo3 = "AREA"
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        unaColumna.Totaliza = False
        ' DESCAR is entry 31. It is the first of the unkeyed description columns and is 20 wide
        ' like DESCPA.
        Coleccion.Add(unaColumna)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "COPA"
        unaColumna.Longitud = 6
        unaColumna.Titulo1 = "CODIGO"
        unaColumna.Titulo2 = "DE"
        unaColumna.Titulo3 = "PARTICION"
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        unaColumna.Totaliza = False
        ' COPA is entry 32. Like COAR, it is left-aligned, has no Formato, and is not summed.
        Coleccion.Add(unaColumna)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "DESCPA"
        unaColumna.Longitud = 20
        unaColumna.Titulo1 = "PARTICION"
        unaColumna.Titulo2 = ""
        unaColumna.Titulo3 = ""
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        unaColumna.Totaliza = False
        Coleccion.Add(unaColumna)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "CORTE"
        ' CORTE is entry 34, the last left-aligned column, and its header lines are "CORTE", "DE"
        ' and "CTRL".
        unaColumna.Longitud = 6
        unaColumna.Titulo1 = "CORTE"
        unaColumna.Titulo2 = "DE"
        unaColumna.Titulo3 = "CTRL"
        unaColumna.Alin = mInformesXML.TipoAlineado.Izquierda
        unaColumna.Formato = ""
        unaColumna.Totaliza = False
        Coleccion.Add(unaColumna)

        unaColumna = New cColumnaInformeXML
        ' This is the first right-aligned column. Every column after it also uses Derecha.
        unaColumna.Formula = "RECIBO"
        unaColumna.Longitud = 6
        unaColumna.Titulo1 = "RECIBO"
        unaColumna.Titulo2 = "NUMERO"
        unaColumna.Titulo3 = ""
        unaColumna.Alin = mInformesXML.TipoAlineado.Derecha
        ' RECIBO uses the same six-digit padding as LEGAJO: receipt 42 prints as "000042", and a
        ' seven-digit value prints in full, without truncation.
        unaColumna.Formato = "000000"
        unaColumna.Totaliza = False
        Coleccion.Add(unaColumna)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "FERE"
        unaColumna.Longitud = 10
        unaColumna.Titulo1 = "FECHA"
        unaColumna.Titulo2 = ""
        unaColumna.Titulo3 = ""
        unaColumna.Alin = mInformesXML.TipoAlineado.Derecha
        ' FERE, entry 36, is the only right-aligned date column. Its 10-character pattern again
        ' equals its Longitud of 10.
        unaColumna.Formato = "dd/MM/yyyy"
        unaColumna.Totaliza = False
        Coleccion.Add(unaColumna)

        unaColumna = New cColumnaInformeXML
        ' Every column from here to the end has Totaliza True, so these amounts are the ones
        ' summed.
        unaColumna.Formula = "TOTRE"
        unaColumna.Longitud = 12
        unaColumna.Titulo1 = "TOTAL"
        ' "REMUNERATIVOS" is 13 characters, so it is hyphenated across two header lines to keep
        ' each line within 12.
        unaColumna.Titulo2 = "REMUNERATI-"
        unaColumna.Titulo3 = "VOS"
        unaColumna.Alin = mInformesXML.TipoAlineado.Derecha
        ' "#,###,##0.00" groups thousands and always shows two decimals. For example, 1234567.5
        ' prints as "1,234,567.50", which is 12 characters, equal to Longitud; a minus sign adds
        ' one more. The separator characters come from the current culture.
        unaColumna.Formato = "#,###,##0.00"
        ' TOTRE, entry 37, is the first column with Totaliza True. The summed columns run from
        ' here to index 48.
        unaColumna.Totaliza = True
        Coleccion.Add(unaColumna)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "TOTSA"
        unaColumna.Longitud = 12
        unaColumna.Titulo1 = "TOTAL"
        ' TOTSA keeps the 12 width and the amount pattern of TOTRE, and it is summed in the same
        ' way.
        unaColumna.Titulo2 = "SAC"
        unaColumna.Titulo3 = ""
        unaColumna.Alin = mInformesXML.TipoAlineado.Derecha
        unaColumna.Formato = "#,###,##0.00"
        unaColumna.Totaliza = True
        Coleccion.Add(unaColumna)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "TOTDS"
        unaColumna.Longitud = 12
        unaColumna.Titulo1 = "TOTAL"
        ' "DESCUENTOS" has 10 characters, which fits within 12, so TOTDS needs no split header,
        ' unlike TOTRE.
        unaColumna.Titulo2 = "DESCUENTOS"
        unaColumna.Titulo3 = ""
        unaColumna.Alin = mInformesXML.TipoAlineado.Derecha
        unaColumna.Formato = "#,###,##0.00"
        unaColumna.Totaliza = True
        Coleccion.Add(unaColumna)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "TOTNR"
        unaColumna.Longitud = 12
        unaColumna.Titulo1 = "TOTAL"
        unaColumna.Titulo2 = "NO"
        ' "REMUNERATIVO" has exactly 12 characters, equal to Longitud 12, so it fits on one header
        ' line. TOTRE's "REMUNERATIVOS", at 13 characters, did not.
        unaColumna.Titulo3 = "REMUNERATIVO"
        unaColumna.Alin = mInformesXML.TipoAlineado.Derecha
        unaColumna.Formato = "#,###,##0.00"
        unaColumna.Totaliza = True
        Coleccion.Add(unaColumna)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "TOTAF"
        ' Longitud is 11 here and in TOTRD and TOTRT, against 12 for the other amount columns,
        ' which use the same format.
        unaColumna.Longitud = 11
        unaColumna.Titulo1 = "TOTAL"
        unaColumna.Titulo2 = "ASIGNACION"
        unaColumna.Titulo3 = "FAMILIAR"
        unaColumna.Alin = mInformesXML.TipoAlineado.Derecha
        ' With Longitud 11, the value 1234567.5 formats to "1,234,567.50", which is 12 characters
        ' and therefore one more than this column's width.
        unaColumna.Formato = "#,###,##0.00"
        unaColumna.Totaliza = True
        Coleccion.Add(unaColumna)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "TOTRD"
        ' TOTRD shares the narrower width of 11 with TOTAF and TOTRT, together with the same
        ' thousands pattern.
        unaColumna.Longitud = 11
        unaColumna.Titulo1 = "TOTAL"
        unaColumna.Titulo2 = "REDONDEO"
        unaColumna.Titulo3 = ""
        unaColumna.Alin = mInformesXML.TipoAlineado.Derecha
        unaColumna.Formato = "#,###,##0.00"
        unaColumna.Totaliza = True
        Coleccion.Add(unaColumna)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "TOTRT"
        unaColumna.Longitud = 11
        unaColumna.Titulo1 = "TOTAL"
        ' "RETENCIONES" has 11 characters, exactly this column's Longitud of 11, so it fills the
        ' second header line.
        unaColumna.Titulo2 = "RETENCIONES"
        unaColumna.Titulo3 = ""
        unaColumna.Alin = mInformesXML.TipoAlineado.Derecha
        unaColumna.Formato = "#,###,##0.00"
        unaColumna.Totaliza = True
        Coleccion.Add(unaColumna)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "TOTCT"
        unaColumna.Longitud = 12
        unaColumna.Titulo1 = "TOTAL"
        ' "CONTRIBUCIONES" is 14 characters, so it is split 11 + 3 across two header lines to stay
        ' within 12.
        unaColumna.Titulo2 = "CONTRIBUCIO"
        unaColumna.Titulo3 = "NES"
        unaColumna.Alin = mInformesXML.TipoAlineado.Derecha
        unaColumna.Formato = "#,###,##0.00"
        unaColumna.Totaliza = True
        Coleccion.Add(unaColumna)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "TOTPS"
        unaColumna.Longitud = 12
        unaColumna.Titulo1 = "TOTAL"
        ' TOTPS's header lines, "TOTAL", "PROVISION" and "SAC", are each at most 9 characters,
        ' within the width of 12.
        unaColumna.Titulo2 = "PROVISION"
        unaColumna.Titulo3 = "SAC"
        unaColumna.Alin = mInformesXML.TipoAlineado.Derecha
        unaColumna.Formato = "#,###,##0.00"
        unaColumna.Totaliza = True
        Coleccion.Add(unaColumna)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "TOTOT"
        unaColumna.Longitud = 12
        unaColumna.Titulo1 = "TOTAL"
        ' TOTOT is entry 46. It is the last of the "TOTAL …" amount columns that are keyed by a
        ' plain name.
        unaColumna.Titulo2 = "OTROS"
        unaColumna.Titulo3 = ""
        unaColumna.Alin = mInformesXML.TipoAlineado.Derecha
        unaColumna.Formato = "#,###,##0.00"
        unaColumna.Totaliza = True
        Coleccion.Add(unaColumna)

        unaColumna = New cColumnaInformeXML
        unaColumna.Formula = "NETO"
        ' NETO is entry 47. It has the same right-aligned, summed 12-wide shape as the other
        ' amount columns.
        unaColumna.Longitud = 12
        unaColumna.Titulo1 = "NETO"
        unaColumna.Titulo2 = ""
        unaColumna.Titulo3 = ""
        unaColumna.Alin = mInformesXML.TipoAlineado.Derecha
        unaColumna.Formato = "#,###,##0.00"
        unaColumna.Totaliza = True
        Coleccion.Add(unaColumna)

        unaColumna = New cColumnaInformeXML
        ' The Formula is stored exactly as written, parentheses included. Nothing in this class
        ' replaces the text inside them, and the entry has no key.
        unaColumna.Formula = "TCTA(ExpN)"
        unaColumna.Longitud = 12
        unaColumna.Titulo1 = "TOTAL"
        unaColumna.Titulo2 = "CUENTA"
        unaColumna.Titulo3 = ""
        unaColumna.Alin = mInformesXML.TipoAlineado.Derecha
        unaColumna.Formato = "#,###,##0.00"
        unaColumna.Totaliza = True
        ' This final Add places TCTA at index 48, the last position. It is reached as
        ' Coleccion(48) or Coleccion(Coleccion.Count), since it has no key.
        Coleccion.Add(unaColumna)

    End Sub

End Class
