Namespace Global.ELVENIAKeyBuy

    'Checks an unlock key against company, serial and customer and returns the feature it was sold for.
    Public Class KeyBuyer
        Inherits ELVENIAKey.Key

        Public Sub New(ByVal parmCompanyKey() As Byte, ByVal parmCompanyIV() As Byte)
            MyBase.New(parmCompanyKey, parmCompanyIV)
        End Sub

        ''' <summary>
        ''' Each failed check throws a plain Exception whose message tells the user what to fix; the
        ''' checks run in this order, and only a key that passes all of them returns its feature.
        ''' </summary>
        Public Function BuyKey(ByVal parmCompanyName As String, ByVal parmSerial As String, ByVal parmCustomerName As String, ByVal parmKey As String) As ProductOrProductFeatureSet
            If parmCustomerName.Trim.Length = 0 Then
                Throw New Exception("Sorry in order to unlock this product..." & vbCrLf & _
                  "You must provide your name (exactly as entered when you purchased this unlock key).")
            End If
            ' 59 is twelve groups of four hex digits with 11 dashes: 32 digits of hash plus 16
            ' digits of one 8-byte TripleDES block.
            If parmKey.Trim.Length <> 59 Then
                Throw New Exception("Sorry in order to unlock this product..." & vbCrLf & _
                  "You must provide an unlock key 59 characters long in the format xxxx-xxxx-xxxx-xxxx-xxxx-xxxx-xxxx-xxxx-xxxx-xxxx-xxxx-xxxx.")
            End If
            For i As Integer = 0 To parmKey.Length - 1
                ' Only upper-case hex passes, so a lower-cased key is refused here even though the
                ' hash comparison below ignores case.
                If ("ABCDEF0123456789-".IndexOf(parmKey.Chars(i))) < 0 Then
                    Throw New Exception("Sorry in order to unlock this product..." & vbCrLf & _
                      "You must provide a valid unlock key only the characters A-F, 0-9, and dashes are allowed.")
                End If
            Next

            'First part of the de-dashed key is the hash, second part the encrypted feature.
            Dim strFlatKey As String = parmKey.Replace("-", "")
            ' GetHash lower-cases the text and strips its spaces before hashing, so " jane  DOE"
            ' matches a key sold to "Jane Doe"; the serial is hashed too, so a key sold for
            ' another serial also fails here.
            If StringComparer.OrdinalIgnoreCase.Compare(GetHash(parmCompanyName, parmSerial, parmCustomerName).Replace("-", ""), strFlatKey.Substring(0, 32)) <> 0 Then
                Throw New Exception("Sorry in order to unlock this product..." & vbCrLf & _
                  "Check that you spelled your name exactly the way you did when you purchased the unlock key.")
            End If
            ' Digits 32 to 47 are the encrypted feature; a block that fails to decrypt gives
            ' Nothing, which IsNumeric rejects along with non-numeric text.
            Dim strFeatures As String = Decrypt(GetByteFromHex(strFlatKey.Substring(32, 16)))
            If Not IsNumeric(strFeatures) Then
                Throw New Exception("Sorry in order to unlock this product..." & vbCrLf & _
                  "You must enter the full key properly (unobtained feature)")
            End If
            ' A number that decrypts but is not in the enum, such as 7, is refused here.
            If Not [Enum].IsDefined(GetType(ProductOrProductFeatureSet), CInt(strFeatures)) Then
                Throw New Exception("Sorry in order to unlock this product..." & vbCrLf & _
                  "You must provide a product key that is still supported (this key is for an older product)")
            End If

            Return CInt(strFeatures)
        End Function
    End Class
End Namespace
