' Stand-in for the vendor library Melrilia_Encripta_Lib (DES string encryption), which cannot be had.
' Written from its callers: KeyDES is the fixed eight-byte key, also passed as IV; EncriptaDES gives
' Base64 text of the DES (CBC, PKCS7) encryption of the UTF-8 text, DesencriptaDES undoes it.
Imports System.Security.Cryptography
Imports System.Text

Namespace Melrilia_Encripta_Lib

    Public Module Module1

        Public ReadOnly KeyDES As String = "CLAVEDES"

        Public Function EncriptaDES(ByVal texto As String, ByVal key As String, ByVal iv As String) As String
            Using des As New DESCryptoServiceProvider()
                Using enc As ICryptoTransform = des.CreateEncryptor(Encoding.ASCII.GetBytes(key), Encoding.ASCII.GetBytes(iv))
                    Dim datos() As Byte = Encoding.UTF8.GetBytes(If(texto, ""))
                    Return Convert.ToBase64String(enc.TransformFinalBlock(datos, 0, datos.Length))
                End Using
            End Using
        End Function

        Public Function DesencriptaDES(ByVal texto As String, ByVal key As String, ByVal iv As String) As String
            Using des As New DESCryptoServiceProvider()
                Using dec As ICryptoTransform = des.CreateDecryptor(Encoding.ASCII.GetBytes(key), Encoding.ASCII.GetBytes(iv))
                    Dim datos() As Byte = Convert.FromBase64String(texto)
                    Return Encoding.UTF8.GetString(dec.TransformFinalBlock(datos, 0, datos.Length))
                End Using
            End Using
        End Function

    End Module

    Public Class oEncripta

        Public Shared ReadOnly Property KeyDES As String
            Get
                Return Module1.KeyDES
            End Get
        End Property

        Public Shared Function EncriptaDES(ByVal texto As String, ByVal key As String, ByVal iv As String) As String
            Return Module1.EncriptaDES(texto, key, iv)
        End Function

        Public Shared Function DesencriptaDES(ByVal texto As String, ByVal key As String, ByVal iv As String) As String
            Return Module1.DesencriptaDES(texto, key, iv)
        End Function

    End Class

End Namespace
