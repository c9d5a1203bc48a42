Namespace Global.ELVENIAKeySell

    'Makes the unlock key a customer buys: the hash of company, serial and customer, then the feature encrypted.
    Public Class KeySeller
        Inherits ELVENIAKey.Key

        Public Sub New(ByVal parmCompanyKey() As Byte, ByVal parmCompanyIV() As Byte)
            MyBase.New(parmCompanyKey, parmCompanyIV)
        End Sub

        Public Function SellKey(ByVal parmCompanyName As String, ByVal parmSerial As String, ByVal parmCustomerName As String, ByVal parmFeatures As ProductOrProductFeatureSet) As String
            ' This check runs before the name check, so an undefined feature is reported even when
            ' the name is also blank.
            If Not [Enum].IsDefined(GetType(ProductOrProductFeatureSet), CInt(parmFeatures)) Then
                Throw New Exception("Sorry this feature is not for purchase, or is obsolete.")
            End If
            If parmCustomerName.Trim.Length = 0 Then
                Throw New Exception("Sorry you must provide your name in order to purchase this product.")
            End If

            ' FraudReports becomes "1", which pads to one 8-byte block of 19 dashed hex
            ' characters; with the hash's 39 and a joining dash, that makes 59.
            Return GetHash(parmCompanyName, parmSerial, parmCustomerName) & "-" & GetHexFromByte(Encrypt(CInt(parmFeatures)))
        End Function
    End Class
End Namespace
