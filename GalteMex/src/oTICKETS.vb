''' <summary>
''' Stores two ticket strings, TICKET_PADRONA5 and TICKET_WSFEV1, in a table treated as a single
''' row. CREATE builds the table inside the caller's transaction and seeds that row. Each UPDATE
''' method opens its own connection, adds an all-NULL row if the table is empty, then overwrites its
''' own column. Each SELECT method reads its column from the first row returned, so the two columns
''' change independently of each other.
''' </summary>
Public Class oTICKETS

   Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
      Dim text As String = "
      CREATE TABLE TICKETS 
      (
      TICKET_PADRONA5 NVARCHAR(MAX),
      TICKET_WSFEV1 NVARCHAR(MAX)
      )
      "
      Using oCommand As New SqlClient.SqlCommand(text, trs.Connection, trs)

         oCommand.ExecuteNonQuery()

      End Using

      ' Seeds the single row, with TICKET_PADRONA5 set to an empty string and TICKET_WSFEV1 left
      ' NULL, so later UPDATE statements have a row to change.
      Using Command As New SqlClient.SqlCommand("INSERT INTO TICKETS (TICKET_PADRONA5) VALUES ('')", trs.Connection, trs)

         Command.ExecuteNonQuery()

      End Using

   End Sub

   Public Shared Sub UPDATE_TICKET_PADRONA5(ByVal TicketXML As String)

      Using oConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

         oConnection.Open()

         ' Without a row, the UPDATE below would affect nothing and the ticket would not be
         ' stored.
         If Not SELECT_EXISTE_TICKETS() Then

            Using Command As New SqlClient.SqlCommand("INSERT INTO TICKETS (TICKET_PADRONA5, TICKET_WSFEV1) VALUES (NULL, NULL)", oConnection)

               Command.ExecuteScalar()

            End Using

         End If

         ' There is no WHERE clause, so every row receives the new value in this column.
         Using Command As New SqlClient.SqlCommand("UPDATE TICKETS SET TICKET_PADRONA5 = @TICKET_PADRONA5", oConnection)

            Command.Parameters.AddWithValue("@TICKET_PADRONA5", TicketXML)
            Command.ExecuteScalar()

         End Using

      End Using

   End Sub

   Public Shared Function SELECT_TICKET_PADRONA5() As String

      Using oConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

         oConnection.Open()

         Using Command As New SqlClient.SqlCommand("SELECT TICKET_PADRONA5 FROM TICKETS", oConnection)

            Dim read As SqlClient.SqlDataReader = Command.ExecuteReader
            Dim ret As String
            ' Only the first row is read; an empty table gives an empty string.
            If read.Read Then

               ' A NULL column comes back as DBNull, whose ToString is an empty string, so a
               ' ticket that was never set reads as "".
               ret = read(0).ToString

            Else

               ret = ""

            End If
            read.Close()

            Return ret

         End Using

      End Using

   End Function

   ''' <summary>
   ''' Works like UPDATE_TICKET_PADRONA5 but writes TICKET_WSFEV1; a row it inserts starts with both
   ''' columns NULL, unlike the one seeded by CREATE.
   ''' </summary>
   Public Shared Sub UPDATE_TICKET_WSFEV1(ByVal TicketXML As String)

      Using oConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

         oConnection.Open()

         If Not SELECT_EXISTE_TICKETS() Then

            Using Command As New SqlClient.SqlCommand("INSERT INTO TICKETS (TICKET_PADRONA5, TICKET_WSFEV1) VALUES (NULL, NULL)", oConnection)

               Command.ExecuteScalar()

            End Using

         End If

         Using Command As New SqlClient.SqlCommand("UPDATE TICKETS SET TICKET_WSFEV1 = @TICKET_WSFEV1", oConnection)

            Command.Parameters.AddWithValue("@TICKET_WSFEV1", TicketXML)
            Command.ExecuteScalar()

         End Using

      End Using

   End Sub

   Public Shared Function SELECT_TICKET_WSFEV1() As String

      Using oConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

         oConnection.Open()

         Using Command As New SqlClient.SqlCommand("SELECT TICKET_WSFEV1 FROM TICKETS", oConnection)

            Dim read As SqlClient.SqlDataReader = Command.ExecuteReader
            Dim ret As String
            If read.Read Then

               ret = read(0).ToString

            Else

               ret = ""

            End If
            read.Close()

            Return ret

         End Using

      End Using

   End Function

   ''' <summary>
   ''' True when the table holds at least one row; the UPDATE methods use it to decide whether to
   ''' insert the blank row first.
   ''' </summary>
   Public Shared Function SELECT_EXISTE_TICKETS() As Boolean

      Using oConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

         oConnection.Open()

         Using Command As New SqlClient.SqlCommand("SELECT COUNT(*) FROM TICKETS", oConnection)

            Return CInt(Command.ExecuteScalar) > 0

         End Using

      End Using

   End Function

End Class
