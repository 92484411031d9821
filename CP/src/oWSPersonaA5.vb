''' <summary>
''' Holds a shared login ticket for the registration-certificate service. Init must run first, and
''' GetLoginTiket requests a new ticket when the current one has expired.
''' </summary>
Public Class oWSPersonaA5
   Public Shared URL As String
   Public Shared oLoginTicketP5 As FE.ClassLoginTicket

   Public Shared Sub Init()
      oLoginTicketP5 = New FE.ClassLoginTicket(GalteMex.oTICKETS.SELECT_TICKET_PADRONA5())
   End Sub

   Public Shared Sub ClearLoginTicket()
      oLoginTicketP5.ClearTicket()
   End Sub

   Public Shared Function GetLoginTiket() As FE.ClassLoginTicket
      ' A negative Compare result means the expiration time is earlier than now.
      If Date.Compare(oLoginTicketP5.ExpirationTime, Date.Now) < 0 Then
         GalteMex.oTICKETS.UPDATE_TICKET_PADRONA5(oLoginTicketP5.ObtenerLoginTicketResponse(FE.Module1.CONST_SERVICIO_CONSTANCIA_INSCRIPCION))
      End If

      Return oLoginTicketP5
   End Function
End Class
