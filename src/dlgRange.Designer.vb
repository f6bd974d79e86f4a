<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgRange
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.ckEnable = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbHP = New System.Windows.Forms.ComboBox()
        Me.ckNotch = New System.Windows.Forms.CheckBox()
        Me.cbLP = New System.Windows.Forms.ComboBox()
        Me.cbGain = New System.Windows.Forms.ComboBox()
        Me.cngAll = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cngEnable = New System.Windows.Forms.CheckBox()
        Me.cngHP = New System.Windows.Forms.CheckBox()
        Me.cngNotch = New System.Windows.Forms.CheckBox()
        Me.cngLP = New System.Windows.Forms.CheckBox()
        Me.cngGain = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rbSelected = New System.Windows.Forms.RadioButton()
        Me.rbRange = New System.Windows.Forms.RadioButton()
        Me.nStart = New System.Windows.Forms.NumericUpDown()
        Me.nEnd = New System.Windows.Forms.NumericUpDown()
        Me.lbStart = New System.Windows.Forms.Label()
        Me.lbStop = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.nStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nEnd, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(201, 194)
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
        'ckEnable
        '
        Me.ckEnable.AutoSize = True
        Me.ckEnable.Location = New System.Drawing.Point(69, 59)
        Me.ckEnable.Name = "ckEnable"
        Me.ckEnable.Size = New System.Drawing.Size(15, 14)
        Me.ckEnable.TabIndex = 1
        Me.ckEnable.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(57, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(248, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Enable     HighPass    Notch    LowPass          Gain"
        '
        'cbHP
        '
        Me.cbHP.FormattingEnabled = True
        Me.cbHP.Location = New System.Drawing.Point(100, 56)
        Me.cbHP.Name = "cbHP"
        Me.cbHP.Size = New System.Drawing.Size(59, 21)
        Me.cbHP.TabIndex = 3
        '
        'ckNotch
        '
        Me.ckNotch.AutoSize = True
        Me.ckNotch.Location = New System.Drawing.Point(171, 59)
        Me.ckNotch.Name = "ckNotch"
        Me.ckNotch.Size = New System.Drawing.Size(15, 14)
        Me.ckNotch.TabIndex = 4
        Me.ckNotch.UseVisualStyleBackColor = True
        '
        'cbLP
        '
        Me.cbLP.FormattingEnabled = True
        Me.cbLP.Location = New System.Drawing.Point(199, 56)
        Me.cbLP.Name = "cbLP"
        Me.cbLP.Size = New System.Drawing.Size(59, 21)
        Me.cbLP.TabIndex = 5
        '
        'cbGain
        '
        Me.cbGain.FormattingEnabled = True
        Me.cbGain.Location = New System.Drawing.Point(267, 56)
        Me.cbGain.Name = "cbGain"
        Me.cbGain.Size = New System.Drawing.Size(59, 21)
        Me.cbGain.TabIndex = 6
        '
        'cngAll
        '
        Me.cngAll.AutoSize = True
        Me.cngAll.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cngAll.Location = New System.Drawing.Point(3, 9)
        Me.cngAll.Name = "cngAll"
        Me.cngAll.Size = New System.Drawing.Size(53, 31)
        Me.cngAll.TabIndex = 7
        Me.cngAll.Text = " All Items"
        Me.cngAll.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(116, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Select Items to Change"
        '
        'cngEnable
        '
        Me.cngEnable.AutoSize = True
        Me.cngEnable.Location = New System.Drawing.Point(69, 26)
        Me.cngEnable.Name = "cngEnable"
        Me.cngEnable.Size = New System.Drawing.Size(15, 14)
        Me.cngEnable.TabIndex = 9
        Me.cngEnable.UseVisualStyleBackColor = True
        '
        'cngHP
        '
        Me.cngHP.AutoSize = True
        Me.cngHP.Location = New System.Drawing.Point(119, 26)
        Me.cngHP.Name = "cngHP"
        Me.cngHP.Size = New System.Drawing.Size(15, 14)
        Me.cngHP.TabIndex = 10
        Me.cngHP.UseVisualStyleBackColor = True
        '
        'cngNotch
        '
        Me.cngNotch.AutoSize = True
        Me.cngNotch.Location = New System.Drawing.Point(171, 26)
        Me.cngNotch.Name = "cngNotch"
        Me.cngNotch.Size = New System.Drawing.Size(15, 14)
        Me.cngNotch.TabIndex = 11
        Me.cngNotch.UseVisualStyleBackColor = True
        '
        'cngLP
        '
        Me.cngLP.AutoSize = True
        Me.cngLP.Location = New System.Drawing.Point(218, 26)
        Me.cngLP.Name = "cngLP"
        Me.cngLP.Size = New System.Drawing.Size(15, 14)
        Me.cngLP.TabIndex = 12
        Me.cngLP.UseVisualStyleBackColor = True
        '
        'cngGain
        '
        Me.cngGain.AutoSize = True
        Me.cngGain.Location = New System.Drawing.Point(281, 26)
        Me.cngGain.Name = "cngGain"
        Me.cngGain.Size = New System.Drawing.Size(15, 14)
        Me.cngGain.TabIndex = 13
        Me.cngGain.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cngGain)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cngLP)
        Me.Panel1.Controls.Add(Me.cngNotch)
        Me.Panel1.Controls.Add(Me.cngHP)
        Me.Panel1.Controls.Add(Me.cngEnable)
        Me.Panel1.Controls.Add(Me.cngAll)
        Me.Panel1.Controls.Add(Me.cbGain)
        Me.Panel1.Controls.Add(Me.cbLP)
        Me.Panel1.Controls.Add(Me.ckNotch)
        Me.Panel1.Controls.Add(Me.cbHP)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.ckEnable)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(332, 104)
        Me.Panel1.TabIndex = 14
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rbRange)
        Me.Panel2.Controls.Add(Me.rbSelected)
        Me.Panel2.Location = New System.Drawing.Point(12, 122)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(123, 61)
        Me.Panel2.TabIndex = 15
        '
        'rbSelected
        '
        Me.rbSelected.AutoSize = True
        Me.rbSelected.Location = New System.Drawing.Point(17, 15)
        Me.rbSelected.Name = "rbSelected"
        Me.rbSelected.Size = New System.Drawing.Size(67, 17)
        Me.rbSelected.TabIndex = 0
        Me.rbSelected.TabStop = True
        Me.rbSelected.Text = "Selected"
        Me.rbSelected.UseVisualStyleBackColor = True
        '
        'rbRange
        '
        Me.rbRange.AutoSize = True
        Me.rbRange.Location = New System.Drawing.Point(17, 38)
        Me.rbRange.Name = "rbRange"
        Me.rbRange.Size = New System.Drawing.Size(57, 17)
        Me.rbRange.TabIndex = 1
        Me.rbRange.TabStop = True
        Me.rbRange.Text = "Range"
        Me.rbRange.UseVisualStyleBackColor = True
        '
        'nStart
        '
        Me.nStart.Location = New System.Drawing.Point(224, 134)
        Me.nStart.Maximum = New Decimal(New Integer() {254, 0, 0, 0})
        Me.nStart.Name = "nStart"
        Me.nStart.Size = New System.Drawing.Size(120, 20)
        Me.nStart.TabIndex = 16
        '
        'nEnd
        '
        Me.nEnd.Location = New System.Drawing.Point(224, 163)
        Me.nEnd.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nEnd.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nEnd.Name = "nEnd"
        Me.nEnd.Size = New System.Drawing.Size(120, 20)
        Me.nEnd.TabIndex = 17
        Me.nEnd.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lbStart
        '
        Me.lbStart.AutoSize = True
        Me.lbStart.Location = New System.Drawing.Point(189, 137)
        Me.lbStart.Name = "lbStart"
        Me.lbStart.Size = New System.Drawing.Size(29, 13)
        Me.lbStart.TabIndex = 18
        Me.lbStart.Text = "Start"
        '
        'lbStop
        '
        Me.lbStop.AutoSize = True
        Me.lbStop.Location = New System.Drawing.Point(189, 165)
        Me.lbStop.Name = "lbStop"
        Me.lbStop.Size = New System.Drawing.Size(29, 13)
        Me.lbStop.TabIndex = 19
        Me.lbStop.Text = "Stop"
        '
        'dlgRange
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(359, 235)
        Me.Controls.Add(Me.lbStop)
        Me.Controls.Add(Me.lbStart)
        Me.Controls.Add(Me.nEnd)
        Me.Controls.Add(Me.nStart)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgRange"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Change a Range of Data"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.nStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nEnd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents ckEnable As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbHP As System.Windows.Forms.ComboBox
    Friend WithEvents ckNotch As System.Windows.Forms.CheckBox
    Friend WithEvents cbLP As System.Windows.Forms.ComboBox
    Friend WithEvents cbGain As System.Windows.Forms.ComboBox
    Friend WithEvents cngAll As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cngEnable As System.Windows.Forms.CheckBox
    Friend WithEvents cngHP As System.Windows.Forms.CheckBox
    Friend WithEvents cngNotch As System.Windows.Forms.CheckBox
    Friend WithEvents cngLP As System.Windows.Forms.CheckBox
    Friend WithEvents cngGain As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rbRange As System.Windows.Forms.RadioButton
    Friend WithEvents rbSelected As System.Windows.Forms.RadioButton
    Friend WithEvents nStart As System.Windows.Forms.NumericUpDown
    Friend WithEvents nEnd As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbStart As System.Windows.Forms.Label
    Friend WithEvents lbStop As System.Windows.Forms.Label

End Class
