''' <summary>
''' Formula helpers: Boolean constants SI and NO, an IIf-based choice SSI with typed overloads, and
''' a check that a date is set.
''' </summary>
Public Module mFunciones
    Public Const SI As Boolean = True
    Public Const NO As Boolean = False

    ''' <summary>
    ''' IIf evaluates both branches before choosing, so both expressions passed are computed.
    ''' </summary>
    Public Function SSI(ByVal ExpL As Boolean, ByVal ExpN1 As Decimal, ByVal ExpN2 As Decimal) As Decimal
        Return IIf(ExpL, ExpN1, ExpN2)
    End Function

    Public Function SSI(ByVal ExpL As Boolean, ByVal ExpN1 As Double, ByVal ExpN2 As Double) As Decimal
        Return IIf(ExpL, ExpN1, ExpN2)
    End Function

    Public Function SSI(ByVal ExpL As Boolean, ByVal ExpS1 As String, ByVal ExpS2 As String) As String
        Return IIf(ExpL, ExpS1, ExpS2)
    End Function

    Public Function SSI(ByVal ExpL As Boolean, ByVal ExpN1 As Integer, ByVal ExpN2 As Integer) As Decimal
        Return IIf(ExpL, ExpN1, ExpN2)
    End Function


    ''' <summary>
    ''' True only when f is neither Date.MinValue nor Date.MaxValue.
    ''' </summary>
    Public Function ESFECHA(ByVal f As Date) As Boolean
        Return f <> Date.MinValue And f <> Date.MaxValue
    End Function


End Module
