<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDemoSellerBuyer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the WindowsForm Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnSell = New System.Windows.Forms.Button
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblSellFeature = New System.Windows.Forms.Label
        Me.txtSellSerial = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblSellStatus = New System.Windows.Forms.Label
        Me.txtSellKey = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSellCustomerName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtSellCompanyName = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblBuyFeature = New System.Windows.Forms.Label
        Me.txtBuySerial = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblBuyStatus = New System.Windows.Forms.Label
        Me.txtBuyKey = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtBuyCustomerName = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtBuyCompanyName = New System.Windows.Forms.TextBox
        Me.btnBuy = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSell
        '
        Me.btnSell.Location = New System.Drawing.Point(288, 242)
        Me.btnSell.Name = "btnSell"
        Me.btnSell.Size = New System.Drawing.Size(285, 23)
        Me.btnSell.TabIndex = 0
        Me.btnSell.Text = "Buy a key for some software (copies same to clipboard)"
        Me.btnSell.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(585, 575)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblSellFeature)
        Me.GroupBox1.Controls.Add(Me.txtSellSerial)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.lblSellStatus)
        Me.GroupBox1.Controls.Add(Me.txtSellKey)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtSellCustomerName)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtSellCompanyName)
        Me.GroupBox1.Controls.Add(Me.btnSell)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(579, 271)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Key seller (the company selling an unlock key for their software places this inte" & _
            "rface on their web site)"
        '
        'lblSellFeature
        '
        Me.lblSellFeature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSellFeature.Location = New System.Drawing.Point(288, 128)
        Me.lblSellFeature.Name = "lblSellFeature"
        Me.lblSellFeature.Size = New System.Drawing.Size(285, 111)
        Me.lblSellFeature.TabIndex = 10
        '
        'txtSellSerial
        '
        Me.txtSellSerial.Location = New System.Drawing.Point(231, 45)
        Me.txtSellSerial.Name = "txtSellSerial"
        Me.txtSellSerial.ReadOnly = True
        Me.txtSellSerial.Size = New System.Drawing.Size(342, 20)
        Me.txtSellSerial.TabIndex = 9
        Me.txtSellSerial.Text = "1234567891234567"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(215, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Serial no imbedded in downloaded software:"
        '
        'lblSellStatus
        '
        Me.lblSellStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSellStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSellStatus.ForeColor = System.Drawing.Color.Red
        Me.lblSellStatus.Location = New System.Drawing.Point(13, 128)
        Me.lblSellStatus.Name = "lblSellStatus"
        Me.lblSellStatus.Size = New System.Drawing.Size(269, 137)
        Me.lblSellStatus.TabIndex = 7
        '
        'txtSellKey
        '
        Me.txtSellKey.Location = New System.Drawing.Point(211, 97)
        Me.txtSellKey.Name = "txtSellKey"
        Me.txtSellKey.ReadOnly = True
        Me.txtSellKey.Size = New System.Drawing.Size(362, 20)
        Me.txtSellKey.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(195, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "The key that is emailed to the customer:"
        '
        'txtSellCustomerName
        '
        Me.txtSellCustomerName.Location = New System.Drawing.Point(211, 71)
        Me.txtSellCustomerName.Name = "txtSellCustomerName"
        Me.txtSellCustomerName.Size = New System.Drawing.Size(362, 20)
        Me.txtSellCustomerName.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(168, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Customer name (enter your name):"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Company name:"
        '
        'txtSellCompanyName
        '
        Me.txtSellCompanyName.Location = New System.Drawing.Point(99, 19)
        Me.txtSellCompanyName.Name = "txtSellCompanyName"
        Me.txtSellCompanyName.ReadOnly = True
        Me.txtSellCompanyName.Size = New System.Drawing.Size(474, 20)
        Me.txtSellCompanyName.TabIndex = 1
        Me.txtSellCompanyName.Text = "The Great Hello World Software Company"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblBuyFeature)
        Me.GroupBox2.Controls.Add(Me.txtBuySerial)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.lblBuyStatus)
        Me.GroupBox2.Controls.Add(Me.txtBuyKey)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtBuyCustomerName)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtBuyCompanyName)
        Me.GroupBox2.Controls.Add(Me.btnBuy)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(3, 300)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(579, 272)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Key buyer (the key buyer sees this interface in the purchased software)"
        '
        'lblBuyFeature
        '
        Me.lblBuyFeature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBuyFeature.Location = New System.Drawing.Point(289, 125)
        Me.lblBuyFeature.Name = "lblBuyFeature"
        Me.lblBuyFeature.Size = New System.Drawing.Size(284, 112)
        Me.lblBuyFeature.TabIndex = 16
        '
        'txtBuySerial
        '
        Me.txtBuySerial.Location = New System.Drawing.Point(231, 44)
        Me.txtBuySerial.Name = "txtBuySerial"
        Me.txtBuySerial.ReadOnly = True
        Me.txtBuySerial.Size = New System.Drawing.Size(342, 20)
        Me.txtBuySerial.TabIndex = 15
        Me.txtBuySerial.Text = "1234567891234567"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(215, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Serial no imbedded in downloaded software:"
        '
        'lblBuyStatus
        '
        Me.lblBuyStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBuyStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBuyStatus.ForeColor = System.Drawing.Color.Red
        Me.lblBuyStatus.Location = New System.Drawing.Point(13, 125)
        Me.lblBuyStatus.Name = "lblBuyStatus"
        Me.lblBuyStatus.Size = New System.Drawing.Size(269, 138)
        Me.lblBuyStatus.TabIndex = 13
        '
        'txtBuyKey
        '
        Me.txtBuyKey.Location = New System.Drawing.Point(211, 96)
        Me.txtBuyKey.Name = "txtBuyKey"
        Me.txtBuyKey.Size = New System.Drawing.Size(362, 20)
        Me.txtBuyKey.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(188, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Paste the key you bought above here:"
        '
        'txtBuyCustomerName
        '
        Me.txtBuyCustomerName.Location = New System.Drawing.Point(211, 70)
        Me.txtBuyCustomerName.Name = "txtBuyCustomerName"
        Me.txtBuyCustomerName.Size = New System.Drawing.Size(362, 20)
        Me.txtBuyCustomerName.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 73)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(168, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Customer name (enter your name):"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Company name:"
        '
        'txtBuyCompanyName
        '
        Me.txtBuyCompanyName.Location = New System.Drawing.Point(99, 18)
        Me.txtBuyCompanyName.Name = "txtBuyCompanyName"
        Me.txtBuyCompanyName.ReadOnly = True
        Me.txtBuyCompanyName.Size = New System.Drawing.Size(474, 20)
        Me.txtBuyCompanyName.TabIndex = 7
        Me.txtBuyCompanyName.Text = "The Great Hello World Software Company"
        '
        'btnBuy
        '
        Me.btnBuy.Location = New System.Drawing.Point(288, 240)
        Me.btnBuy.Name = "btnBuy"
        Me.btnBuy.Size = New System.Drawing.Size(285, 23)
        Me.btnBuy.TabIndex = 1
        Me.btnBuy.Text = "Unlock the software"
        Me.btnBuy.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Black
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(3, 277)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(579, 20)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Your e-commerce web interface is above.  Your deployed product unlock form interf" & _
            "ace is below."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmDemoSellerBuyer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(585, 575)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "frmDemoSellerBuyer"
        Me.Text = "Key Seller / Key Buyer Demo Program"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSell As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSellCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents btnBuy As System.Windows.Forms.Button
    Friend WithEvents txtSellCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSellKey As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBuyKey As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtBuyCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtBuyCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents lblSellStatus As System.Windows.Forms.Label
    Friend WithEvents lblBuyStatus As System.Windows.Forms.Label
    Friend WithEvents txtSellSerial As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtBuySerial As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblSellFeature As System.Windows.Forms.Label
    Friend WithEvents lblBuyFeature As System.Windows.Forms.Label
End Class
