<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FTDISetup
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbRemote = New System.Windows.Forms.Label()
        Me.lbSelf = New System.Windows.Forms.Label()
        Me.lbMaxPow = New System.Windows.Forms.Label()
        Me.lbSerNum = New System.Windows.Forms.Label()
        Me.lbDescr = New System.Windows.Forms.Label()
        Me.lbManufactID = New System.Windows.Forms.Label()
        Me.lbManufact = New System.Windows.Forms.Label()
        Me.lbProd = New System.Windows.Forms.Label()
        Me.lbVendor = New System.Windows.Forms.Label()
        Me.lbDevice = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFsn = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDescr = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtManufact = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtProdID = New System.Windows.Forms.TextBox()
        Me.btnEEProm = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbRemote
        '
        Me.lbRemote.AutoSize = True
        Me.lbRemote.Location = New System.Drawing.Point(29, 304)
        Me.lbRemote.Name = "lbRemote"
        Me.lbRemote.Size = New System.Drawing.Size(88, 13)
        Me.lbRemote.TabIndex = 41
        Me.lbRemote.Text = "Remote Wakeup"
        '
        'lbSelf
        '
        Me.lbSelf.AutoSize = True
        Me.lbSelf.Location = New System.Drawing.Point(29, 275)
        Me.lbSelf.Name = "lbSelf"
        Me.lbSelf.Size = New System.Drawing.Size(70, 13)
        Me.lbSelf.TabIndex = 40
        Me.lbSelf.Text = "Self Powered"
        '
        'lbMaxPow
        '
        Me.lbMaxPow.AutoSize = True
        Me.lbMaxPow.Location = New System.Drawing.Point(29, 246)
        Me.lbMaxPow.Name = "lbMaxPow"
        Me.lbMaxPow.Size = New System.Drawing.Size(60, 13)
        Me.lbMaxPow.TabIndex = 39
        Me.lbMaxPow.Text = "Max Power"
        '
        'lbSerNum
        '
        Me.lbSerNum.AutoSize = True
        Me.lbSerNum.Location = New System.Drawing.Point(29, 217)
        Me.lbSerNum.Name = "lbSerNum"
        Me.lbSerNum.Size = New System.Drawing.Size(48, 13)
        Me.lbSerNum.TabIndex = 38
        Me.lbSerNum.Text = "Ser Num"
        '
        'lbDescr
        '
        Me.lbDescr.AutoSize = True
        Me.lbDescr.Location = New System.Drawing.Point(29, 188)
        Me.lbDescr.Name = "lbDescr"
        Me.lbDescr.Size = New System.Drawing.Size(60, 13)
        Me.lbDescr.TabIndex = 37
        Me.lbDescr.Text = "Description"
        '
        'lbManufactID
        '
        Me.lbManufactID.AutoSize = True
        Me.lbManufactID.Location = New System.Drawing.Point(29, 159)
        Me.lbManufactID.Name = "lbManufactID"
        Me.lbManufactID.Size = New System.Drawing.Size(84, 13)
        Me.lbManufactID.TabIndex = 36
        Me.lbManufactID.Text = "Manufacturer ID"
        '
        'lbManufact
        '
        Me.lbManufact.AutoSize = True
        Me.lbManufact.Location = New System.Drawing.Point(29, 130)
        Me.lbManufact.Name = "lbManufact"
        Me.lbManufact.Size = New System.Drawing.Size(70, 13)
        Me.lbManufact.TabIndex = 35
        Me.lbManufact.Text = "Manufacturer"
        '
        'lbProd
        '
        Me.lbProd.AutoSize = True
        Me.lbProd.Location = New System.Drawing.Point(29, 101)
        Me.lbProd.Name = "lbProd"
        Me.lbProd.Size = New System.Drawing.Size(58, 13)
        Me.lbProd.TabIndex = 34
        Me.lbProd.Text = "Product ID"
        '
        'lbVendor
        '
        Me.lbVendor.AutoSize = True
        Me.lbVendor.Location = New System.Drawing.Point(29, 72)
        Me.lbVendor.Name = "lbVendor"
        Me.lbVendor.Size = New System.Drawing.Size(55, 13)
        Me.lbVendor.TabIndex = 33
        Me.lbVendor.Text = "Vendor ID"
        '
        'lbDevice
        '
        Me.lbDevice.AutoSize = True
        Me.lbDevice.Location = New System.Drawing.Point(29, 43)
        Me.lbDevice.Name = "lbDevice"
        Me.lbDevice.Size = New System.Drawing.Size(41, 13)
        Me.lbDevice.TabIndex = 32
        Me.lbDevice.Text = "Device"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(262, 217)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 13)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Serial Number"
        '
        'txtFsn
        '
        Me.txtFsn.Location = New System.Drawing.Point(427, 214)
        Me.txtFsn.Name = "txtFsn"
        Me.txtFsn.Size = New System.Drawing.Size(103, 20)
        Me.txtFsn.TabIndex = 30
        Me.txtFsn.Text = "123456"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(55, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 13)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "CURRENT SETTINGS"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(258, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "NEW SETTINGS"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(262, 188)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "Description"
        '
        'txtDescr
        '
        Me.txtDescr.Location = New System.Drawing.Point(427, 185)
        Me.txtDescr.Name = "txtDescr"
        Me.txtDescr.Size = New System.Drawing.Size(103, 20)
        Me.txtDescr.TabIndex = 44
        Me.txtDescr.Text = "Model 4000 MultiRecord"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(262, 130)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 47
        Me.Label4.Text = "Manufacturer"
        '
        'txtManufact
        '
        Me.txtManufact.Location = New System.Drawing.Point(427, 127)
        Me.txtManufact.Name = "txtManufact"
        Me.txtManufact.Size = New System.Drawing.Size(103, 20)
        Me.txtManufact.TabIndex = 46
        Me.txtManufact.Text = "PelraNo"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(262, 101)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 13)
        Me.Label6.TabIndex = 49
        Me.Label6.Text = "Product ID (in HEX)"
        '
        'txtProdID
        '
        Me.txtProdID.Location = New System.Drawing.Point(427, 98)
        Me.txtProdID.Name = "txtProdID"
        Me.txtProdID.Size = New System.Drawing.Size(103, 20)
        Me.txtProdID.TabIndex = 48
        Me.txtProdID.Text = "DA6A"
        '
        'btnEEProm
        '
        Me.btnEEProm.Location = New System.Drawing.Point(394, 377)
        Me.btnEEProm.Name = "btnEEProm"
        Me.btnEEProm.Size = New System.Drawing.Size(105, 23)
        Me.btnEEProm.TabIndex = 50
        Me.btnEEProm.Text = "Program EEProm"
        Me.btnEEProm.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(299, 377)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 51
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'FTDISetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(542, 430)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnEEProm)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtProdID)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtManufact)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDescr)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbRemote)
        Me.Controls.Add(Me.lbSelf)
        Me.Controls.Add(Me.lbMaxPow)
        Me.Controls.Add(Me.lbSerNum)
        Me.Controls.Add(Me.lbDescr)
        Me.Controls.Add(Me.lbManufactID)
        Me.Controls.Add(Me.lbManufact)
        Me.Controls.Add(Me.lbProd)
        Me.Controls.Add(Me.lbVendor)
        Me.Controls.Add(Me.lbDevice)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtFsn)
        Me.Name = "FTDISetup"
        Me.Text = "FTDI Setup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbRemote As System.Windows.Forms.Label
    Friend WithEvents lbSelf As System.Windows.Forms.Label
    Friend WithEvents lbMaxPow As System.Windows.Forms.Label
    Friend WithEvents lbSerNum As System.Windows.Forms.Label
    Friend WithEvents lbDescr As System.Windows.Forms.Label
    Friend WithEvents lbManufactID As System.Windows.Forms.Label
    Friend WithEvents lbManufact As System.Windows.Forms.Label
    Friend WithEvents lbProd As System.Windows.Forms.Label
    Friend WithEvents lbVendor As System.Windows.Forms.Label
    Friend WithEvents lbDevice As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFsn As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDescr As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtManufact As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtProdID As System.Windows.Forms.TextBox
    Friend WithEvents btnEEProm As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
