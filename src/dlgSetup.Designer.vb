<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSetup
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtFsn = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtFirm = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtInstrName = New System.Windows.Forms.TextBox
        Me.lbDevice = New System.Windows.Forms.Label
        Me.lbVendor = New System.Windows.Forms.Label
        Me.lbProd = New System.Windows.Forms.Label
        Me.lbManufact = New System.Windows.Forms.Label
        Me.lbManufactID = New System.Windows.Forms.Label
        Me.lbSelf = New System.Windows.Forms.Label
        Me.lbMaxPow = New System.Windows.Forms.Label
        Me.lbSerNum = New System.Windows.Forms.Label
        Me.lbDescr = New System.Windows.Forms.Label
        Me.lbRemote = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(277, 274)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(225, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Flash Serial Num"
        '
        'txtFsn
        '
        Me.txtFsn.Location = New System.Drawing.Point(225, 128)
        Me.txtFsn.Name = "txtFsn"
        Me.txtFsn.Size = New System.Drawing.Size(103, 20)
        Me.txtFsn.TabIndex = 14
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(225, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Firmware Version"
        '
        'txtFirm
        '
        Me.txtFirm.Location = New System.Drawing.Point(225, 79)
        Me.txtFirm.Name = "txtFirm"
        Me.txtFirm.ReadOnly = True
        Me.txtFirm.Size = New System.Drawing.Size(103, 20)
        Me.txtFirm.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(225, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Name"
        '
        'txtInstrName
        '
        Me.txtInstrName.Location = New System.Drawing.Point(225, 30)
        Me.txtInstrName.Name = "txtInstrName"
        Me.txtInstrName.Size = New System.Drawing.Size(103, 20)
        Me.txtInstrName.TabIndex = 11
        '
        'lbDevice
        '
        Me.lbDevice.AutoSize = True
        Me.lbDevice.Location = New System.Drawing.Point(25, 22)
        Me.lbDevice.Name = "lbDevice"
        Me.lbDevice.Size = New System.Drawing.Size(41, 13)
        Me.lbDevice.TabIndex = 16
        Me.lbDevice.Text = "Device"
        '
        'lbVendor
        '
        Me.lbVendor.AutoSize = True
        Me.lbVendor.Location = New System.Drawing.Point(25, 43)
        Me.lbVendor.Name = "lbVendor"
        Me.lbVendor.Size = New System.Drawing.Size(55, 13)
        Me.lbVendor.TabIndex = 17
        Me.lbVendor.Text = "Vendor ID"
        '
        'lbProd
        '
        Me.lbProd.AutoSize = True
        Me.lbProd.Location = New System.Drawing.Point(25, 64)
        Me.lbProd.Name = "lbProd"
        Me.lbProd.Size = New System.Drawing.Size(58, 13)
        Me.lbProd.TabIndex = 18
        Me.lbProd.Text = "Product ID"
        '
        'lbManufact
        '
        Me.lbManufact.AutoSize = True
        Me.lbManufact.Location = New System.Drawing.Point(25, 85)
        Me.lbManufact.Name = "lbManufact"
        Me.lbManufact.Size = New System.Drawing.Size(70, 13)
        Me.lbManufact.TabIndex = 19
        Me.lbManufact.Text = "Manufacturer"
        '
        'lbManufactID
        '
        Me.lbManufactID.AutoSize = True
        Me.lbManufactID.Location = New System.Drawing.Point(25, 106)
        Me.lbManufactID.Name = "lbManufactID"
        Me.lbManufactID.Size = New System.Drawing.Size(84, 13)
        Me.lbManufactID.TabIndex = 20
        Me.lbManufactID.Text = "Manufacturer ID"
        '
        'lbSelf
        '
        Me.lbSelf.AutoSize = True
        Me.lbSelf.Location = New System.Drawing.Point(25, 190)
        Me.lbSelf.Name = "lbSelf"
        Me.lbSelf.Size = New System.Drawing.Size(70, 13)
        Me.lbSelf.TabIndex = 24
        Me.lbSelf.Text = "Self Powered"
        '
        'lbMaxPow
        '
        Me.lbMaxPow.AutoSize = True
        Me.lbMaxPow.Location = New System.Drawing.Point(25, 169)
        Me.lbMaxPow.Name = "lbMaxPow"
        Me.lbMaxPow.Size = New System.Drawing.Size(60, 13)
        Me.lbMaxPow.TabIndex = 23
        Me.lbMaxPow.Text = "Max Power"
        '
        'lbSerNum
        '
        Me.lbSerNum.AutoSize = True
        Me.lbSerNum.Location = New System.Drawing.Point(25, 148)
        Me.lbSerNum.Name = "lbSerNum"
        Me.lbSerNum.Size = New System.Drawing.Size(48, 13)
        Me.lbSerNum.TabIndex = 22
        Me.lbSerNum.Text = "Ser Num"
        '
        'lbDescr
        '
        Me.lbDescr.AutoSize = True
        Me.lbDescr.Location = New System.Drawing.Point(25, 127)
        Me.lbDescr.Name = "lbDescr"
        Me.lbDescr.Size = New System.Drawing.Size(60, 13)
        Me.lbDescr.TabIndex = 21
        Me.lbDescr.Text = "Description"
        '
        'lbRemote
        '
        Me.lbRemote.AutoSize = True
        Me.lbRemote.Location = New System.Drawing.Point(25, 210)
        Me.lbRemote.Name = "lbRemote"
        Me.lbRemote.Size = New System.Drawing.Size(88, 13)
        Me.lbRemote.TabIndex = 25
        Me.lbRemote.Text = "Remote Wakeup"
        '
        'dlgSetup
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(435, 315)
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
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtFirm)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtInstrName)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Setup Parameters"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFsn As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFirm As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtInstrName As System.Windows.Forms.TextBox
    Friend WithEvents lbDevice As System.Windows.Forms.Label
    Friend WithEvents lbVendor As System.Windows.Forms.Label
    Friend WithEvents lbProd As System.Windows.Forms.Label
    Friend WithEvents lbManufact As System.Windows.Forms.Label
    Friend WithEvents lbManufactID As System.Windows.Forms.Label
    Friend WithEvents lbSelf As System.Windows.Forms.Label
    Friend WithEvents lbMaxPow As System.Windows.Forms.Label
    Friend WithEvents lbSerNum As System.Windows.Forms.Label
    Friend WithEvents lbDescr As System.Windows.Forms.Label
    Friend WithEvents lbRemote As System.Windows.Forms.Label

End Class
