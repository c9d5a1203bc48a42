Imports System.Text
Imports System.IO
Imports System.Security.Cryptography

'What KeySeller and KeyBuyer share: the features a key is sold for, the company's TripleDES key and IV,
'and the hashing, hex and TripleDES code of the key format.
Public Class Key

    Public Enum ProductOrProductFeatureSet
        None
        FraudReports
    End Enum

    Private _Key() As Byte
    Private _IV() As Byte

    Public Sub New(ByVal parmCompanyKey() As Byte, ByVal parmCompanyIV() As Byte)
        _Key = parmCompanyKey
        _IV = parmCompanyIV
    End Sub

    'MD5 hash of company-serial-customer (lower-cased, trimmed, spaces removed) as dashed hex.
    Protected Function GetHash(ByVal parmCompanyName As String, ByVal parmSerial As String, ByVal parmCustomerName As String) As String
        Dim hashString As String = parmCompanyName & "-" & parmSerial & "-" & parmCustomerName
        hashString = hashString.ToLower().Trim().Replace(" ", "")
        Return GetHexFromByte(New MD5CryptoServiceProvider().ComputeHash(Encoding.Default.GetBytes(hashString)))
    End Function

    Protected Function GetHexFromByte(ByVal parmData() As Byte) As String
        Dim myHexString As New StringBuilder
        For i As Integer = 0 To parmData.Length - 1
            If i > 0 AndAlso i Mod 2 = 0 Then
                myHexString.Append("-")
            End If
            myHexString.Append(parmData(i).ToString("X2"))
        Next

        Return myHexString.ToString
    End Function

    Protected Function GetByteFromHex(ByVal parmHexString As String) As Byte()
        Dim myBytes(parmHexString.Length \ 2 - 1) As Byte
        For i As Integer = 0 To myBytes.Length - 1
            myBytes(i) = Byte.Parse(parmHexString.Substring(i * 2, 2), Globalization.NumberStyles.HexNumber)
        Next

        Return myBytes
    End Function

    Protected Function Encrypt(ByVal Data As String) As Byte()
        Using mStream As New MemoryStream(), cStream As New CryptoStream(mStream, New TripleDESCryptoServiceProvider().CreateEncryptor(_Key, _IV), CryptoStreamMode.Write)
            Dim toEncrypt() As Byte = New ASCIIEncoding().GetBytes(Data)
            cStream.Write(toEncrypt, 0, toEncrypt.Length)
            cStream.FlushFinalBlock()
            Return mStream.ToArray()
        End Using
    End Function

    'Returns Nothing when the data does not decrypt under the company's key and IV.
    Protected Function Decrypt(ByVal Data() As Byte) As String
        Try
            Using csDecrypt As New CryptoStream(New MemoryStream(Data), New TripleDESCryptoServiceProvider().CreateDecryptor(_Key, _IV), CryptoStreamMode.Read)
                Dim fromEncrypt(Data.Length - 1) As Byte
                Return New ASCIIEncoding().GetString(fromEncrypt, 0, csDecrypt.Read(fromEncrypt, 0, fromEncrypt.Length))
            End Using
        Catch cryptoEx As CryptographicException
            Return Nothing
        End Try
    End Function
End Class
