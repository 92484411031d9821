' Declares the oSJ_GA_LIQUIDACIONES class, which has no members.
Imports System.Data.SqlClient

Public Class oSJ_GA_LIQUIDACIONES

End Class
