' Builds a machine fingerprint from hardware data read through WMI and the network interfaces.
' GetUniqueID calls the shared readers, joins their strings in a fixed order and hashes the result
' with HMAC-SHA1. The adapter-address string is used twice: once as part of the hashed text and
' once as the key. No state is kept between calls.
Imports System.Net.NetworkInformation
Imports System.Security.Cryptography
Imports System.Text
Imports System.Management


Public Class oHARDWARE
    Private model_Renamed As String = Nothing
    Private type_Renamed As String = Nothing
    Private serialNo_Renamed As String = Nothing

    Public Sub Init()

        Dim mc As New ManagementClass("Win32_BaseBoard")
    End Sub
    ''' <summary>
    ''' Returns the ProcessorId of the first processor instance whose value is not empty. Once
    ''' cpuInfo is set, later instances are skipped. If there are no instances, it returns an empty
    ''' string.
    ''' </summary>
    Public Shared Function GetCPUId() As String
        Dim cpuInfo As String = String.Empty
        Dim temp As String = String.Empty
        Dim mc As New ManagementClass("Win32_Processor")
        Dim moc As ManagementObjectCollection = mc.GetInstances()
        For Each mo As ManagementObject In moc
            If cpuInfo = String.Empty Then
                '取第一片CPU序列号
                cpuInfo = mo.Properties("ProcessorId").Value.ToString()
            End If
        Next
        Return cpuInfo
    End Function

    ''' <summary>
    ''' Reads the SerialNumber property of the first Win32_BaseBoard instance by moving the
    ''' enumerator forward once.
    ''' </summary>
    Public Shared Function GetMacAddress() As String
        Dim mc As New ManagementClass("Win32_BaseBoard")
        Dim moc As ManagementObjectCollection = mc.GetInstances()
        Dim moe As ManagementObjectCollection.ManagementObjectEnumerator
        moe = moc.GetEnumerator()
        moe.MoveNext()
        Dim SerialNumber As String = moe.Current.Properties("SerialNumber").Value.ToString
        Return SerialNumber
    End Function


    ''' <summary>
    ''' Joins the physical addresses of all network interfaces in the order the system lists them,
    ''' each written as PhysicalAddress.ToString gives it, as hex digits with no separators.
    ''' </summary>
    Public Shared Function GetMotherBoardID() As String
        Dim strMotherBoardID As String = ""
        Dim nics As Net.NetworkInformation.NetworkInterface() = Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
        For Each adapter As Net.NetworkInformation.NetworkInterface In nics
            Dim mac As System.Net.NetworkInformation.PhysicalAddress = adapter.GetPhysicalAddress()
            strMotherBoardID = strMotherBoardID & mac.ToString
        Next

        Return strMotherBoardID
    End Function

    ''' <summary>
    ''' Scans Win32_PhysicalMedia for the first instance whose MediaType converts to 29 and whose
    ''' trimmed SerialNumber is not blank. An exception on one instance is swallowed and scanning
    ''' goes on. If nothing matches, it returns an empty string.
    ''' </summary>
    Public Shared Function GetVolumeSerial() As String
        Dim strVolumeSerial As String = ""
        Dim mc As New ManagementClass("Win32_PhysicalMedia")
        Dim moc As ManagementObjectCollection = mc.GetInstances()
        For Each mo As ManagementObject In moc
            Try
                If Convert.ToUInt16(mo("MediaType")) = 29 Then
                    Dim tmp As String = mo("SerialNumber").ToString().Trim()
                    If Not String.IsNullOrEmpty(tmp) Then
                        strVolumeSerial = tmp
                        Exit For
                    End If
                End If
            Catch ex As Exception
            End Try
        Next
        Return strVolumeSerial
    End Function

    Public Shared Function GetUniqueID() As String
        ' The parts are joined in this fixed order, so reordering them or changing any reader
        ' changes every ID produced from now on.
        Dim id As String = GetCPUId() & GetMotherBoardID() & GetMacAddress() & GetVolumeSerial()
        Dim hash As New HMACSHA1
        ' The key is the ASCII bytes of the same adapter-address string that also forms part of
        ' the message.
        hash.Key = Encoding.ASCII.GetBytes(GetMotherBoardID)
        hash.ComputeHash(Encoding.ASCII.GetBytes(id))
        Dim sb As New StringBuilder
        ' The 20-byte digest becomes 40 uppercase hex characters, two per byte; for example, byte
        ' 10 gives "0A".
        For Each b As Byte In hash.Hash
            sb.Append(b.ToString("X2"))
        Next
        Return sb.ToString
    End Function

End Class
