' Shared calculation failure flag and message, plus a process-wide concepts table.
Imports System.Data.SqlClient
Imports GalteMex

Public Module M_MODULE1
    Public FALLA_CALCULO As Boolean = False
    Public FALLA_MENSAJE As String = ""
    Public dtConceptos As New DataTable
End Module
