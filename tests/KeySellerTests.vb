Imports System.Security.Cryptography
Imports System.Threading
Imports System.Windows.Forms
Imports ELVENIAKeyGen
Imports Xunit

Public Class KeySellerTests

    Private Const Company As String = "My company name"
    Private Const Customer As String = "My customers' name"

    <Fact>
    Public Sub StartOpensForm1WithButton1()
        Dim runner As Thread = Nothing
        ' Starts the key generator through its entry point and checks the default captions of its
        ' main form and button.
        Dim main As Form = Program.Start(GetType(frmKeySeller).Assembly, runner)
        Assert.IsType(Of frmKeySeller)(main)
        Assert.Equal("Form1", main.Text)
        Assert.Equal("Button1", Program.Find(main, "Button1").Text)
        Program.Finish(main, runner)
    End Sub

    <Fact>
    Public Sub Button1SellsAndChecksAKeyWhateverTheCaseAndSpaces()
        Using form As New frmKeySeller
            form.Show()
            ' The click must finish without an exception; the sale and the check that follow call
            ' the form's methods directly.
            Program.Click(form, "Button1")
            Dim key As String = form.SellKey(Company, Customer, frmKeySeller.ELVENIAFeatures.PaidFullVersion)
            ' These names differ only in case and spacing, and both are lower-cased and stripped
            ' of spaces before hashing, so they give the same hash.
            Assert.Equal(frmKeySeller.ELVENIAFeatures.PaidFullVersion, form.BuyKey(" MY Company NAME", "mycustomers'  NAME", key))
        End Using
    End Sub

    <Fact>
    Public Sub SellKeyMakesTwelveHexGroupsStartingWithTheNamesHash()
        Using form As New frmKeySeller
            Dim key As String = form.SellKey(Company, Customer, frmKeySeller.ELVENIAFeatures.PaidLiteVersion)
            ' Twelve groups of four upper-case hex digits joined by dashes, 59 characters in all.
            Assert.Matches("^[0-9A-F]{4}(-[0-9A-F]{4}){11}$", key)
            ' The key must start with the MD5 of company and customer joined by one dash,
            ' lower-cased, spaces removed, taken over Encoding.Default bytes; BitConverter puts a
            ' dash between bytes, so both sides are compared without dashes.
            Dim hash() As Byte = New MD5CryptoServiceProvider().ComputeHash(System.Text.Encoding.Default.GetBytes("mycompanyname-mycustomers'name"))
            Assert.StartsWith(BitConverter.ToString(hash).Replace("-", ""), key.Replace("-", ""))
            Assert.Equal(frmKeySeller.ELVENIAFeatures.PaidLiteVersion, form.BuyKey(Company, Customer, key))
        End Using
    End Sub

    <Fact>
    Public Sub SellKeyRefusesAnUndefinedFeatureAndAnEmptyBuyer()
        Using form As New frmKeySeller
            Dim ex As Exception = Assert.Throws(Of Exception)(Function() form.SellKey(Company, Customer, CType(99, frmKeySeller.ELVENIAFeatures)))
            Assert.Contains("not for purchase", ex.Message)
            ' The customer is the second argument, and a blank one is refused.
            ex = Assert.Throws(Of Exception)(Function() form.SellKey(Company, "  ", frmKeySeller.ELVENIAFeatures.PaidFullVersion))
            Assert.Contains("must provide your name in order to purchase", ex.Message)
        End Using
    End Sub

    <Fact>
    Public Sub BuyKeyRefusesEachFaultWithItsOwnMessage()
        Using form As New frmKeySeller
            Dim key As String = form.SellKey(Company, Customer, frmKeySeller.ELVENIAFeatures.PaidFullVersion)
            ' Assert.Throws(Of Exception) passes only for exactly Exception, not a derived type,
            ' and returns the thrown exception so its message can be matched.
            Dim refusal = Function(buyer As String, k As String) Assert.Throws(Of Exception)(Function() form.BuyKey(Company, buyer, k)).Message
            Assert.Contains("You must provide your name", refusal(" ", key))
            Assert.Contains("59 characters long", refusal(Customer, key.Substring(1)))
            Assert.Contains("only the characters A-F", refusal(Customer, key.ToLower))
            Assert.Contains("spelled your name exactly", refusal("Someone else", key))
            ' Changing only the last group keeps the hash valid, so the refusal comes from the
            ' feature block.
            Assert.Contains("full key properly", refusal(Customer, key.Substring(0, 55) & If(key.EndsWith("0000"), "1111", "0000")))
        End Using
    End Sub
End Class
