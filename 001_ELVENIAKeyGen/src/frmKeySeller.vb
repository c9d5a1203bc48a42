Imports System.Text
Imports System.IO
Imports System.Security.Cryptography
Public Class frmKeySeller

    Public Enum ELVENIAFeatures
        None
        PaidFullVersion
        PaidLiteVersion
        Free30DayTrialFullVersion
        Free30DayTrialLiteVersion
    End Enum

    Private _Key() As Byte = Encoding.ASCII.GetBytes("REPLACE_WITH_24_BYTE_KEY")
    Private _IV() As Byte = Encoding.ASCII.GetBytes("IVHOLDER")

    Private Sub frmKeySeller_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim mykey As String = SellKey("My company name", "My customers' name", ELVENIAFeatures.PaidFullVersion)

        'Now we know the customer has bought a full unlock key; just check it:
        Dim features As ELVENIAFeatures
        features = BuyKey("My company name", "My customers' name", mykey)
    End Sub

    Public Function SellKey(ByVal parmSellersName As String, ByVal parmBuyersName As String, ByVal parmFeatures As ELVENIAFeatures) As String
        If Not [Enum].IsDefined(GetType(ELVENIAFeatures), CInt(parmFeatures)) Then
            Throw New Exception("Sorry this feature is not for purchase, or is obsolete.")
        End If
        If parmBuyersName.Trim.Length = 0 Then
            Throw New Exception("Sorry you must provide your name in order to purchase this product.")
        End If

        Dim hashString As String

        Dim md5ed As New System.Security.Cryptography.MD5CryptoServiceProvider
        hashString = parmSellersName & "-" & parmBuyersName
        hashString = hashString.ToLower().Trim().Replace(" ", "")
        Dim bytKeyMD5() As Byte = (md5ed.ComputeHash(System.Text.Encoding.Default.GetBytes(hashString)))

        Dim bytEncryptedID() As Byte = Encrypt(CInt(parmFeatures), Me._Key, Me._IV)

        'Save the Hash and the Encrypted registration key in the same string:
        Dim KeyString As String
        KeyString = Me.GetHexFromByte(bytKeyMD5) & "-" & Me.GetHexFromByte(bytEncryptedID)

        Return KeyString
    End Function

    Public Function BuyKey(ByVal parmSellersName As String, ByVal parmBuyersName As String, ByVal Key As String) As ELVENIAFeatures
        If parmBuyersName.Trim.Length = 0 Then
            Throw New Exception("Sorry in order to unlock this product..." & vbCrLf & _
              "You must provide your name (exactly as entered when you purchased this unlock key).")
        End If
        If Key.Trim.Length <> 59 Then
            Throw New Exception("Sorry in order to unlock this product..." & vbCrLf & _
              "You must provide an unlock key 59 characters long in the format xxxx-xxxx-xxxx-xxxx-xxxx-xxxx-xxxx-xxxx-xxxx-xxxx-xxxx-xxxx.")
        End If
        For i As Integer = 0 To Key.Length - 1
            If ("ABCDEF0123456789-".IndexOf(Key.Chars(i))) < 0 Then
                Throw New Exception("Sorry in order to unlock this product..." & vbCrLf & _
                  "You must provide a valid unlock key only the characters A-F, 0-9, and dashes are allowed.")
            End If
        Next

        'Sav Parts from incoming Key into two pieces:
        Dim strFlatKey, strHash As String
        Dim bytEncryptedFeatures() As Byte
        strFlatKey = Key.Replace("-", "")           'de-dash the key into one long string
        strHash = strFlatKey.Substring(0, 32)       'first part is a string
        bytEncryptedFeatures = GetByteFromHex(strFlatKey.Substring(32, 16))    'second part is a Byte array

        'Calculate a MD5 hash from the name entered for registration
        Dim hashString As String
        Dim strMyHash As String         'Our hash calculated on the fly from the Buyer/Seller data.
        Dim md5ed As New System.Security.Cryptography.MD5CryptoServiceProvider
        hashString = parmSellersName & "-" & parmBuyersName
        hashString = hashString.ToLower().Trim().Replace(" ", "")
        Dim bytKeyMD5() As Byte = (md5ed.ComputeHash(System.Text.Encoding.Default.GetBytes(hashString)))
        strMyHash = GetHexFromByte(bytKeyMD5).Replace("-", "")

        'Compare incoming Hash part of key with Hash from Buyer and Seller.
        If StringComparer.OrdinalIgnoreCase.Compare(strMyHash, strHash) = 0 Then
            'Hash is same as SELLERsName+"-"+BUYERsName, so lookup bought featureset.
            Dim strFeatures As String = Decrypt(bytEncryptedFeatures, Me._Key, Me._IV)
            If IsNumeric(strFeatures) Then
                If [Enum].IsDefined(GetType(ELVENIAFeatures), CInt(strFeatures)) Then
                    Return CInt(strFeatures)
                Else
                    Throw New Exception("Sorry in order to unlock this product..." & vbCrLf & _
                     "You must provide a product key that is still supported (this key is for an older product)")
                End If
            Else
                Throw New Exception("Sorry in order to unlock this product..." & vbCrLf & _
                  "You must enter the full key properly (unobtained feature)")
            End If
        Else
            Throw New Exception("Sorry in order to unlock this product..." & vbCrLf & _
              "Check that you spelled your name exactly the way you did when you purchased the unlock key.")
        End If
    End Function

    Public Function GetHexFromByte(ByVal parmData() As Byte) As String
        Dim myHexString As New StringBuilder
        For i As Integer = 0 To parmData.Length - 1
            If i > 0 AndAlso i Mod 2 = 0 Then
                myHexString.Append("-")
            End If
            myHexString.Append(parmData(i).ToString("x2").ToUpper)
        Next

        Return myHexString.ToString
    End Function

    Public Function GetByteFromHex(ByVal parmHexString As String) As Byte()
        Dim myBytes(parmHexString.Length / 2 - 1) As Byte
        Dim intOut As Integer = 0
        For i As Integer = 0 To parmHexString.Length - 2 Step 2
            myBytes(intOut) = System.Byte.Parse(parmHexString.Substring(i, 2), System.Globalization.NumberStyles.HexNumber)
            intOut += 1
        Next

        Return myBytes
    End Function

    Public Function Encrypt(ByVal Data As String, _
                            ByVal Key() As Byte, ByVal IV() As Byte) As Byte()
        Try
            ' Create a MemoryStream.
            Dim mStream As New MemoryStream()

            ' Create a CryptoStream using the MemoryStream 
            ' and the passed key and initialization vector (IV).
            Dim cStream As New CryptoStream(mStream, _
                New TripleDESCryptoServiceProvider().CreateEncryptor(Key, IV), _
                CryptoStreamMode.Write)

            ' Convert the passed string to a byte array.
            Dim toEncrypt() As Byte = New ASCIIEncoding().GetBytes(Data)

            ' Write the byte array to the crypto stream and flush it.
            cStream.Write(toEncrypt, 0, toEncrypt.Length)
            cStream.FlushFinalBlock()

            ' Get an array of bytes from the 
            ' MemoryStream that holds the 
            ' encrypted data.
            Dim ret() As Byte = mStream.ToArray()

            ' Close the streams.
            cStream.Close()
            mStream.Close()

            ' Return the encrypted buffer.
            Return ret

        Catch cryptoEx As CryptographicException

            Console.WriteLine( _
              "A Cryptographic error occurred: {0}", cryptoEx.Message)
            Return Nothing
        End Try
    End Function

    Public Function Decrypt(ByVal Data() As Byte, _
                                ByVal Key() As Byte, _
                                ByVal IV() As Byte) As String
        Try
            ' Create a new MemoryStream using the passed 
            ' array of encrypted data.
            Dim msDecrypt As New MemoryStream(Data)

            ' Create a CryptoStream using the MemoryStream 
            ' and the passed key and initialization vector (IV).
            Dim csDecrypt As New CryptoStream(msDecrypt, _
                New TripleDESCryptoServiceProvider().CreateDecryptor(Key, IV), _
                CryptoStreamMode.Read)

            ' Create buffer to hold the decrypted data.
            Dim fromEncrypt(Data.Length) As Byte

            ' Read the decrypted data out of the crypto stream
            ' and place it into the temporary buffer.
            csDecrypt.Read(fromEncrypt, 0, fromEncrypt.Length)

            'Convert the buffer into a string and return it.
            Return New ASCIIEncoding().GetString(fromEncrypt)

        Catch cryptoEx As CryptographicException
            Console.WriteLine( _
              "A Cryptographic error occurred: {0}", cryptoEx.Message)
            Return Nothing
        End Try
    End Function
End Class
