Imports System.Threading
Imports System.Windows.Forms
Imports BrateLin
Imports ELVENIAKey
Imports ELVENIAKeySell
Imports Xunit

Public Class DemoSellerBuyerTests

    ''' <summary>
    ''' Runs the demo through its entry point on an STA thread, checks the main form and the sell
    ''' button's caption, then closes the form and waits for the thread to end.
    ''' </summary>
    <Fact>
    Public Sub StartOpensTheDemoOfferingFraudReports()
        Dim runner As Thread = Nothing
        Dim main As Form = Program.Start(GetType(frmDemoSellerBuyer).Assembly, runner)
        Assert.IsType(Of frmDemoSellerBuyer)(main)
        Assert.Equal("Key Seller / Key Buyer Demo Program", main.Text)
        Assert.Equal("Buy a key for: FraudReports", Program.Find(main, "btnSell").Text)
        Program.Finish(main, runner)
    End Sub

    'Sells a key in the upper half with the given customer name and serial, and returns the key box.
    Private Function Sell(ByVal form As Form, ByVal customer As String, Optional ByVal serial As String = "1234567891234567") As String
        Program.Find(form, "txtSellSerial").Text = serial
        Program.Find(form, "txtSellCustomerName").Text = customer
        Program.Click(form, "btnSell")
        Return Program.Find(form, "txtSellKey").Text
    End Function

    'Unlocks in the lower half with the given name and key, and returns the status label.
    Private Function Unlock(ByVal form As Form, ByVal customer As String, ByVal key As String) As String
        Program.Find(form, "txtBuyCustomerName").Text = customer
        Program.Find(form, "txtBuyKey").Text = key
        Program.Click(form, "btnBuy")
        Return Program.Find(form, "lblBuyStatus").Text
    End Function

    <Fact>
    Public Sub SoldKeyGoesToTheClipboardAndUnlocksFraudReports()
        Using form As New frmDemoSellerBuyer
            form.Show()
            ' This box is filled before selling so that a check further down can show that a sale
            ' clears the unlock side's name box.
            Program.Find(form, "txtBuyCustomerName").Text = "left over"
            Dim key As String = Sell(form, "Jane Doe")
            ' 59 characters: 39 of dashed hash, one dash, and 19 of the encrypted feature.
            Assert.Equal(59, key.Length)
            Assert.Equal(key, Clipboard.GetText())
            Assert.Contains("Thank you", Program.Find(form, "lblSellStatus").Text)
            Assert.EndsWith("FraudReports", Program.Find(form, "lblSellFeature").Text)
            Assert.Equal("", Program.Find(form, "txtBuyCustomerName").Text)

            ' The odd spacing and case still unlock, because the name is lower-cased and stripped
            ' of spaces before hashing.
            Assert.Contains("now unlocked", Unlock(form, " jane  DOE", Clipboard.GetText()))
            Assert.EndsWith("FraudReports", Program.Find(form, "lblBuyFeature").Text)
            ' An unlock in turn clears the sell side's key and name boxes.
            Assert.Equal("", Program.Find(form, "txtSellKey").Text)
            Assert.Equal("", Program.Find(form, "txtSellCustomerName").Text)
        End Using
    End Sub

    <Fact>
    Public Sub SellingWithoutANameAsksForIt()
        Using form As New frmDemoSellerBuyer
            form.Show()
            Assert.Equal("", Sell(form, "  "))
            Assert.Contains("must provide your name in order to purchase", Program.Find(form, "lblSellStatus").Text)
            Assert.Equal("", Program.Find(form, "lblSellFeature").Text)
        End Using
    End Sub

    <Fact>
    Public Sub UnlockRefusesWhatWasNotSoldForThisCompanySerialAndName()
        Using form As New frmDemoSellerBuyer
            form.Show()
            Dim key As String = Sell(form, "Jane Doe")
            ' A refused unlock clears the key, the name and the feature label.
            Assert.Contains("spelled your name exactly", Unlock(form, "John Doe", key))
            Assert.Equal("", Program.Find(form, "txtBuyKey").Text)
            Assert.Equal("", Program.Find(form, "txtBuyCustomerName").Text)
            Assert.Equal("", Program.Find(form, "lblBuyFeature").Text)
            ' The name is checked before anything in the key.
            Assert.Contains("You must provide your name", Unlock(form, "", key))
            ' Dropping the first character leaves 58, which fails the length check.
            Assert.Contains("59 characters long", Unlock(form, "Jane Doe", key.Substring(1)))
            ' Lower-case hex fails the character check, although the hash comparison ignores case.
            Assert.Contains("only the characters A-F", Unlock(form, "Jane Doe", key.ToLower))
            ' Replacing the last group, characters 55 to 58, with 0000 (or 1111 if the key already
            ' ends that way) leaves the hash intact and spoils only the encrypted block.
            Assert.Contains("full key properly", Unlock(form, "Jane Doe", key.Substring(0, 55) & If(key.EndsWith("0000"), "1111", "0000")))
            ' The serial is hashed together with the names, so a key sold under another serial
            ' fails the same check as a wrong name.
            Assert.Contains("spelled your name exactly", Unlock(form, "Jane Doe", Sell(form, "Jane Doe", "7654321987654321")))
        End Using
    End Sub

    <Fact>
    Public Sub SellKeyRefusesAnUndefinedFeature()
        Using form As New frmDemoSellerBuyer
            Dim seller As New KeySeller(form._MyCompanyKey, form._MyCompanyIV)
            ' 7 is not a member of the enum; the form is never shown and serves only for its
            ' company key and IV.
            Dim ex As Exception = Assert.Throws(Of Exception)(Function() seller.SellKey("Company", "1", "Jane", CType(7, Key.ProductOrProductFeatureSet)))
            Assert.Contains("not for purchase", ex.Message)
        End Using
    End Sub
End Class
