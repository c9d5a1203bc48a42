Imports ELVENIAKey
Imports ELVENIAKeySell
Imports ELVENIAKeyBuy
Public Class frmDemoSellerBuyer
    'NOTE: Two things to take care of when making your own version from this demo are the following lines.
    'When making your own code you could put more intelligence around this to assign different keys based on what pricing plan was purchased from you
    'There are several ways to do this.
    'You can examine the formal portions of a key without revealing the key (so you can indentify if it was issued as a lifetime plus updates, 14 day trial, etc)
    'You may want to store the key in the windows registry instead of the file system.  It is an overwrite protected area with Windows.
    '*********************************************************************************************
    '************************************* TAKE CARE *********************************************
    'Note: Make up 24 different random bytes to key your triple DES encryption in your main email interface.  You only do this once jsut before you start coding your interface.
    Public _MyCompanyKey() As Byte = New Byte() {17, 203, 86, 142, 9, 251, 64, 118, 230, 45, 171, 92, 3, 199, 127, 58, 240, 76, 164, 21, 109, 213, 37, 150}
    'Note: Make 8 different random bytes to key your triple DES encryption in your main email interface.  You only do this once jsut before you start coding your interface.
    Public _MyCompanyIV() As Byte = New Byte(7) {} 'Placeholder: fill in your own 8 bytes
    '*********************************************************************************************
    '*********************************************************************************************
    '*********************************************************************************************


    Private Sub btnSell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSell.Click
        Try
            Dim ksell As New KeySeller(_MyCompanyKey, _MyCompanyIV) 'Create a key seller object with our secret company key we developed
            txtSellKey.Text = ksell.SellKey(txtSellCompanyName.Text, txtSellSerial.Text, txtSellCustomerName.Text, CType(btnSell.Tag, Key.ProductOrProductFeatureSet))
            My.Computer.Clipboard.SetText(txtSellKey.Text, TextDataFormat.Text)
            lblSellStatus.Text = "Thank you for purchasing our software, your unlock key has been placed in your computer clipboard, paste it below to activate your copy of the software." & vbCrLf & vbCrLf & "(In real use the key would be emailed)"
            lblSellFeature.Text = "You just bought a key to unlock this feature or product: " & CType(btnSell.Tag, Key.ProductOrProductFeatureSet).ToString

            lblBuyStatus.Text = ""
            lblBuyFeature.Text = ""
            txtBuyCustomerName.Text = ""
            txtBuyKey.Text = ""
        Catch ex As Exception
            lblSellStatus.Text = ex.Message
            lblSellFeature.Text = ""
            txtSellKey.Text = ""
            txtSellCustomerName.Text = ""
        End Try
    End Sub

    Private Sub btnBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuy.Click
        Try
            Dim lic As Key.ProductOrProductFeatureSet
            Dim kb As New KeyBuyer(_MyCompanyKey, _MyCompanyIV)
            '*********************************************************************************************************************************
            '*********************************************************************************************************************************
            'This is where the actual unlocking code goes when the user replaces the key buyer code in their software to their final approach
            'You could have this code inside your software as opposed to a web site.
            lic = kb.BuyKey(txtBuyCompanyName.Text, txtBuySerial.Text, txtBuyCustomerName.Text, txtBuyKey.Text)
            '*********************************************************************************************************************************
            '*********************************************************************************************************************************
            lblBuyStatus.Text = "Thank you for purchasing our software, your specific copy of the software is now unlocked"
            lblBuyFeature.Text = "You unlocked this feature or product: " & lic.ToString

            lblSellStatus.Text = ""
            lblSellFeature.Text = ""
            txtSellCustomerName.Text = ""
            txtSellKey.Text = ""
        Catch ex As Exception
            lblBuyStatus.Text = ex.Message
            lblBuyFeature.Text = ""
            txtBuyKey.Text = ""
            txtBuyCustomerName.Text = ""
        End Try
    End Sub

    Private Sub frmDemoSellerBuyer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnSell.Tag = Key.ProductOrProductFeatureSet.FraudReports
        btnSell.Text = "Buy a key for: " & CType(btnSell.Tag, Key.ProductOrProductFeatureSet).ToString
    End Sub
End Class
