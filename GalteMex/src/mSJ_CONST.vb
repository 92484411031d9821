''' <summary>
''' Holds ready-made SQL text for reading payroll-side tables, for callers to pass to whatever
''' command runs them. Two constants read a table whole. The third returns family-member records
''' with each coded field resolved to its text description through lookup tables.
''' </summary>
Public Module mSJ_CONST

    ''' <summary>
    ''' Returns every column and row with no filter or ordering, so any narrowing is left to the
    ''' caller.
    ''' </summary>
    Public Const CONST_SELECT_SJ_TABLA_AREAS_PARTICIONES As String = "SELECT * FROM SJ_TABLA_AREAS_PARTICIONES"
    Public Const CONST_SELECT_SJ_TABLA_LISTAS_ACREDITACION As String = "SELECT * FROM SJ_TABLA_LISTAS_ACREDITACION"
    ''' <summary>
    ''' Each LEFT JOIN keeps a family record even when its code has no matching TIPO row, and that
    ''' description then comes back null. SELECT * also returns each lookup table's own DESCRIPCION,
    ''' so the six aliases give the joined descriptions distinct names. The six joins are nested in
    ''' parentheses, one pair per join. Adding a join means adding another opening parenthesis at
    ''' the start and closing it after the new ON clause.
    ''' </summary>
    Public Const CONST_SELECT_SJ_TABLA_LEGAJOS_FAMILIARES As String = "SELECT *, SJ_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO, " &
                                                                                                                        " SJ_TIPOS_SEXO.DESCRIPCION AS DESCRIPCION_TIPO_SEXO, " &
                                                                                                                        " SJ_TIPOS_PARENTESCO.DESCRIPCION AS DESCRIPCION_TIPO_PARENTESCO, " &
                                                                                                                        " SJ_TIPOS_NIVEL_ESCOLAR.DESCRIPCION AS DESCRIPCION_TIPO_NIVEL_ESCOLAR, " &
                                                                                                                        " SJ_TIPOS_CONSTANCIA_ESCOLAR.DESCRIPCION AS DESCRIPCION_TIPO_CONSTANCIA_ESCOLAR, " &
                                                                                                                        "SJ_TIPOS_SALUD.DESCRIPCION AS DESCRIPCION_TIPO_SALUD " &
                                                                                                             "FROM ((((((SJ_TABLA_LEGAJOS_FAMILIARES LEFT JOIN SJ_TIPOS_DOCUMENTO ON SJ_TIPOS_DOCUMENTO.TIPO = SJ_TABLA_LEGAJOS_FAMILIARES.TIPO_DOCUMENTO)" &
                                                                                                             " LEFT JOIN SJ_TIPOS_SEXO ON SJ_TIPOS_SEXO.TIPO = SJ_TABLA_LEGAJOS_FAMILIARES.TIPO_SEXO)" &
                                                                                                             " LEFT JOIN SJ_TIPOS_PARENTESCO ON SJ_TIPOS_PARENTESCO.TIPO = SJ_TABLA_LEGAJOS_FAMILIARES.TIPO_PARENTESCO)" &
                                                                                                             " LEFT JOIN SJ_TIPOS_NIVEL_ESCOLAR ON SJ_TIPOS_NIVEL_ESCOLAR.TIPO = SJ_TABLA_LEGAJOS_FAMILIARES.TIPO_NIVEL_ESCOLAR)" &
                                                                                                             " LEFT JOIN SJ_TIPOS_CONSTANCIA_ESCOLAR ON SJ_TIPOS_CONSTANCIA_ESCOLAR.TIPO = SJ_TABLA_LEGAJOS_FAMILIARES.TIPO_CONSTANCIA_ESCOLAR)" &
                                                                                                             " LEFT JOIN SJ_TIPOS_SALUD ON SJ_TIPOS_SALUD.TIPO = SJ_TABLA_LEGAJOS_FAMILIARES.TIPO_SALUD)"


End Module
