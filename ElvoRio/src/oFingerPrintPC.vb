Imports System.Text
Imports System.Security.Cryptography
Imports System.Management

Public Class oFingerPrintPC

    ''' <summary>
    ''' Returns 64 uppercase hex characters, or "Error" on any failure.
    ''' </summary>
    Public Shared Function GetUniqueSystemFingerprint() As String
        Try
            ' Combine multiple identifiers for stronger uniqueness
            Dim combinedInfo As New StringBuilder()
            Dim mo As ManagementObject
            Dim searcher As ManagementObjectSearcher


            'Processor ID
            searcher = New ManagementObjectSearcher("SELECT * FROM Win32_Processor")
            ' Appended in this order with no separator, so reordering or adding a source changes
            ' every fingerprint. Each processor adds its ID.
            For Each mo In searcher.Get()
                ' A missing property makes ToString throw, so the call returns "Error".
                combinedInfo.Append(mo("ProcessorId").ToString())
            Next
            'Motherboard Serial Number
            searcher = New ManagementObjectSearcher("SELECT * FROM Win32_BaseBoard")
            For Each mo In searcher.Get()
                combinedInfo.Append(mo("SerialNumber").ToString())
            Next
            'BIOS Serial Number
            searcher = New ManagementObjectSearcher("SELECT * FROM Win32_BIOS")
            For Each mo In searcher.Get()
                combinedInfo.Append(mo("SerialNumber").ToString())
            Next

            ' Use SHA256 to compute a hash of the combined string
            Dim hash As Byte()
            Using sha As New SHA256Managed()
                hash = sha.ComputeHash(Encoding.UTF8.GetBytes(combinedInfo.ToString()))
            End Using

            ' Convert hash to a hex string for a unique fingerprint
            Dim sb As New StringBuilder()
            For Each b As Byte In hash
                ' X2 pads to two digits: byte 10 gives "0A".
                sb.Append(b.ToString("X2")) ' Hexadecimal representation
            Next

            Return sb.ToString()
        Catch ex As Exception
            Return "Error"
        End Try
    End Function

End Class
