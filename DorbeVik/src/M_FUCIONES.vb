' Helpers for date and conditional values. DiasDelMes counts the days in a month given as text,
' SSI picks one of two values by a condition, and ESFECHA tells whether a date holds a real value.
Imports GalteMex.mSJ_TIPOS
Imports System.Data.SqlClient
Imports GalteMex
Public Module M_FUCIONES
    Public Const SI As Boolean = True
    Public Const NO As Boolean = False

    '_______________________________________________________________________________
    '
    '                       DiasDelMes
    '_______________________________________________________________________________
    '
    Public Function DiasDelMes(mes As String) As Int16
        ' Day 0 of the next month is the last day of this month. The second DateSerial always
        ' gives day 1, so the result is that last day. For example, "2024/02" gives 29, and for
        ' month 12 the month 13 rolls over to the next January, giving 31.
        Return DateSerial(Left(mes, 4), CInt(Right(mes, 2)) + 1, 0).Day -
                DateSerial(Left(mes, 4), CInt(Right(mes, 2)), 1).Day + 1
    End Function
    '_______________________________________________________________________________
    '
    '                           SSI
    '_______________________________________________________________________________
    '
    Public Function SSI(ExpL As Boolean, ExpN1 As Decimal, ExpN2 As Decimal) As Decimal
        ' IIf is an ordinary function, so both value expressions are evaluated before one is
        ' chosen, and any side effect or exception in either one always happens.
        Return IIf(ExpL, ExpN1, ExpN2)
    End Function
    ''' <summary>
    ''' Even though the inputs are Double, the chosen Object is converted to Decimal on return.
    ''' </summary>
    Public Function SSI(ExpL As Boolean, ExpN1 As Double, ExpN2 As Double) As Decimal
        Return IIf(ExpL, ExpN1, ExpN2)
    End Function
    Public Function SSI(ExpL As Boolean, ExpS1 As String, ExpS2 As String) As String
        Return IIf(ExpL, ExpS1, ExpS2)
    End Function
    ''' <summary>
    ''' The Int32 choice is widened to Decimal on return, so callers doing decimal arithmetic need
    ''' no cast.
    ''' </summary>
    Public Function SSI(ExpL As Boolean, ExpN1 As Int32, ExpN2 As Int32) As Decimal
        Return IIf(ExpL, ExpN1, ExpN2)
    End Function
    '_______________________________________________________________________________
    '
    '                           EsFecha
    '_______________________________________________________________________________
    '
    Public Function ESFECHA(f As Date) As Boolean
        ' An unset Date (Nothing, which is 1/1/0001) and Date.MaxValue, which EGRE uses for "no
        ' date", both count as no date.
        Return f <> Nothing And f <> Date.MaxValue
    End Function
End Module
