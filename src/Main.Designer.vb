<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveToFlash = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetupParams = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUSBRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNumBoxes = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.BottomPanel = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ChannelData = New System.Windows.Forms.DataGridView()
        Me.ch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Off = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.HighPass = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.notch = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.lowPass = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.gain = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnToolEnable = New System.Windows.Forms.Button()
        Me.groupLine = New System.Windows.Forms.GroupBox()
        Me.rb60Hz = New System.Windows.Forms.RadioButton()
        Me.rb50Hz = New System.Windows.Forms.RadioButton()
        Me.groupRef = New System.Windows.Forms.GroupBox()
        Me.rbRefHS = New System.Windows.Forms.RadioButton()
        Me.rbRefGND = New System.Windows.Forms.RadioButton()
        Me.groupCalsig = New System.Windows.Forms.GroupBox()
        Me.cbCalSize = New System.Windows.Forms.ComboBox()
        Me.rbCalOFF = New System.Windows.Forms.RadioButton()
        Me.rbCalON = New System.Windows.Forms.RadioButton()
        Me.btnChangeRange = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbInstruments = New System.Windows.Forms.ComboBox()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.BottomPanel.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.ChannelData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.groupLine.SuspendLayout()
        Me.groupRef.SuspendLayout()
        Me.groupCalsig.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(529, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.toolStripSeparator, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.mnuSaveToFlash, Me.toolStripSeparator1, Me.PrintToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.toolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Image = CType(resources.GetObject("NewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.NewToolStripMenuItem.Text = "&New"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.OpenToolStripMenuItem.Text = "&Open"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(148, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Enabled = False
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.SaveToolStripMenuItem.Text = "&Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Enabled = False
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save &As"
        '
        'mnuSaveToFlash
        '
        Me.mnuSaveToFlash.Enabled = False
        Me.mnuSaveToFlash.Name = "mnuSaveToFlash"
        Me.mnuSaveToFlash.Size = New System.Drawing.Size(151, 22)
        Me.mnuSaveToFlash.Text = "Save to &Flash"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(148, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Image = CType(resources.GetObject("PrintToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.PrintToolStripMenuItem.Text = "&Print"
        Me.PrintToolStripMenuItem.Visible = False
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Image = CType(resources.GetObject("PrintPreviewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Pre&view"
        Me.PrintPreviewToolStripMenuItem.Visible = False
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(148, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.toolStripSeparator3, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.toolStripSeparator4, Me.SelectAllToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        Me.EditToolStripMenuItem.Visible = False
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.UndoToolStripMenuItem.Text = "&Undo"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.RedoToolStripMenuItem.Text = "&Redo"
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(147, 6)
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Image = CType(resources.GetObject("CutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CutToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.CutToolStripMenuItem.Text = "Cu&t"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Image = CType(resources.GetObject("CopyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.CopyToolStripMenuItem.Text = "&Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Image = CType(resources.GetObject("PasteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PasteToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.PasteToolStripMenuItem.Text = "&Paste"
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        Me.toolStripSeparator4.Size = New System.Drawing.Size(147, 6)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select &All"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CustomizeToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.mnuSetupParams, Me.mnuUSBRefresh, Me.mnuNumBoxes})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'CustomizeToolStripMenuItem
        '
        Me.CustomizeToolStripMenuItem.Name = "CustomizeToolStripMenuItem"
        Me.CustomizeToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.CustomizeToolStripMenuItem.Text = "&Customize"
        Me.CustomizeToolStripMenuItem.Visible = False
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.OptionsToolStripMenuItem.Text = "&Options"
        Me.OptionsToolStripMenuItem.Visible = False
        '
        'mnuSetupParams
        '
        Me.mnuSetupParams.Enabled = False
        Me.mnuSetupParams.Name = "mnuSetupParams"
        Me.mnuSetupParams.Size = New System.Drawing.Size(204, 22)
        Me.mnuSetupParams.Text = "Setup Params"
        Me.mnuSetupParams.Visible = False
        '
        'mnuUSBRefresh
        '
        Me.mnuUSBRefresh.Name = "mnuUSBRefresh"
        Me.mnuUSBRefresh.Size = New System.Drawing.Size(204, 22)
        Me.mnuUSBRefresh.Text = "USB_Refresh"
        '
        'mnuNumBoxes
        '
        Me.mnuNumBoxes.Name = "mnuNumBoxes"
        Me.mnuNumBoxes.Size = New System.Drawing.Size(204, 22)
        Me.mnuNumBoxes.Text = "&Set Chained Instruments"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.IndexToolStripMenuItem, Me.SearchToolStripMenuItem, Me.toolStripSeparator5, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.ContentsToolStripMenuItem.Text = "&Contents"
        Me.ContentsToolStripMenuItem.Visible = False
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        Me.IndexToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.IndexToolStripMenuItem.Text = "&Index"
        Me.IndexToolStripMenuItem.Visible = False
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.SearchToolStripMenuItem.Text = "&Search"
        Me.SearchToolStripMenuItem.Visible = False
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(126, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.AboutToolStripMenuItem.Text = "&About..."
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ProgressLabel, Me.ProgressBar, Me.ToolStripSplitButton1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 751)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(529, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(482, 17)
        Me.ToolStripStatusLabel1.Spring = True
        '
        'ProgressLabel
        '
        Me.ProgressLabel.Name = "ProgressLabel"
        Me.ProgressLabel.Size = New System.Drawing.Size(18, 17)
        Me.ProgressLabel.Text = "PL"
        Me.ProgressLabel.Visible = False
        '
        'ProgressBar
        '
        Me.ProgressBar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ProgressBar.Maximum = 101
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(200, 16)
        Me.ProgressBar.Visible = False
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton1.Image = CType(resources.GetObject("ToolStripSplitButton1.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(32, 20)
        Me.ToolStripSplitButton1.Text = "ToolStripSplitButton1"
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.BottomPanel)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(529, 727)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(529, 727)
        Me.ToolStripContainer1.TabIndex = 2
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        Me.ToolStripContainer1.TopToolStripPanelVisible = False
        '
        'BottomPanel
        '
        Me.BottomPanel.Controls.Add(Me.Panel2)
        Me.BottomPanel.Controls.Add(Me.Panel1)
        Me.BottomPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BottomPanel.Location = New System.Drawing.Point(0, 0)
        Me.BottomPanel.Name = "BottomPanel"
        Me.BottomPanel.Size = New System.Drawing.Size(529, 727)
        Me.BottomPanel.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ChannelData)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(133, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(396, 727)
        Me.Panel2.TabIndex = 13
        '
        'ChannelData
        '
        Me.ChannelData.AllowUserToAddRows = False
        Me.ChannelData.AllowUserToDeleteRows = False
        Me.ChannelData.AllowUserToOrderColumns = True
        Me.ChannelData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ChannelData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ch, Me.Off, Me.HighPass, Me.notch, Me.lowPass, Me.gain})
        Me.ChannelData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChannelData.Location = New System.Drawing.Point(0, 0)
        Me.ChannelData.Name = "ChannelData"
        Me.ChannelData.Size = New System.Drawing.Size(396, 727)
        Me.ChannelData.TabIndex = 0
        '
        'ch
        '
        Me.ch.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ch.HeaderText = "Chan."
        Me.ch.Name = "ch"
        Me.ch.ReadOnly = True
        Me.ch.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ch.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ch.Width = 41
        '
        'Off
        '
        Me.Off.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Off.HeaderText = "Enable"
        Me.Off.Name = "Off"
        Me.Off.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Off.ToolTipText = "This enables or disables the output of the channel"
        Me.Off.Width = 46
        '
        'HighPass
        '
        Me.HighPass.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.HighPass.HeaderText = "HighPass"
        Me.HighPass.Items.AddRange(New Object() {"0.1 Hz", "1 Hz", "3 Hz", "10 Hz", "30 Hz", "100 Hz", "300 Hz", "500 Hz"})
        Me.HighPass.Name = "HighPass"
        Me.HighPass.Width = 58
        '
        'notch
        '
        Me.notch.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.notch.HeaderText = "Notch"
        Me.notch.Name = "notch"
        Me.notch.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.notch.Width = 42
        '
        'lowPass
        '
        Me.lowPass.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.lowPass.HeaderText = "LowPass"
        Me.lowPass.Items.AddRange(New Object() {"100 Hz", "300 Hz", "500 Hz", "1 kHz", "3 kHz", "5 kHz", "10 kHz", "20 kHz"})
        Me.lowPass.Name = "lowPass"
        Me.lowPass.Width = 56
        '
        'gain
        '
        Me.gain.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gain.HeaderText = "Gain"
        Me.gain.Items.AddRange(New Object() {"1", "2", "5", "10", "20", "50", "100", "200"})
        Me.gain.Name = "gain"
        Me.gain.Width = 35
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnToolEnable)
        Me.Panel1.Controls.Add(Me.groupLine)
        Me.Panel1.Controls.Add(Me.groupRef)
        Me.Panel1.Controls.Add(Me.groupCalsig)
        Me.Panel1.Controls.Add(Me.btnChangeRange)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cbInstruments)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(133, 727)
        Me.Panel1.TabIndex = 12
        '
        'btnToolEnable
        '
        Me.btnToolEnable.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.btnToolEnable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnToolEnable.Location = New System.Drawing.Point(27, 611)
        Me.btnToolEnable.Name = "btnToolEnable"
        Me.btnToolEnable.Size = New System.Drawing.Size(38, 23)
        Me.btnToolEnable.TabIndex = 12
        Me.btnToolEnable.UseVisualStyleBackColor = True
        '
        'groupLine
        '
        Me.groupLine.Controls.Add(Me.rb60Hz)
        Me.groupLine.Controls.Add(Me.rb50Hz)
        Me.groupLine.Location = New System.Drawing.Point(3, 157)
        Me.groupLine.Name = "groupLine"
        Me.groupLine.Size = New System.Drawing.Size(118, 54)
        Me.groupLine.TabIndex = 11
        Me.groupLine.TabStop = False
        Me.groupLine.Text = "Line Frequency"
        Me.groupLine.Visible = False
        '
        'rb60Hz
        '
        Me.rb60Hz.AutoSize = True
        Me.rb60Hz.Location = New System.Drawing.Point(12, 31)
        Me.rb60Hz.Name = "rb60Hz"
        Me.rb60Hz.Size = New System.Drawing.Size(50, 17)
        Me.rb60Hz.TabIndex = 1
        Me.rb60Hz.TabStop = True
        Me.rb60Hz.Text = "60Hz"
        Me.rb60Hz.UseVisualStyleBackColor = True
        '
        'rb50Hz
        '
        Me.rb50Hz.AutoSize = True
        Me.rb50Hz.Location = New System.Drawing.Point(12, 15)
        Me.rb50Hz.Name = "rb50Hz"
        Me.rb50Hz.Size = New System.Drawing.Size(50, 17)
        Me.rb50Hz.TabIndex = 0
        Me.rb50Hz.TabStop = True
        Me.rb50Hz.Text = "50Hz"
        Me.rb50Hz.UseVisualStyleBackColor = True
        '
        'groupRef
        '
        Me.groupRef.Controls.Add(Me.rbRefHS)
        Me.groupRef.Controls.Add(Me.rbRefGND)
        Me.groupRef.Location = New System.Drawing.Point(3, 97)
        Me.groupRef.Name = "groupRef"
        Me.groupRef.Size = New System.Drawing.Size(118, 54)
        Me.groupRef.TabIndex = 11
        Me.groupRef.TabStop = False
        Me.groupRef.Text = "Reference"
        Me.groupRef.Visible = False
        '
        'rbRefHS
        '
        Me.rbRefHS.AutoSize = True
        Me.rbRefHS.Location = New System.Drawing.Point(12, 31)
        Me.rbRefHS.Name = "rbRefHS"
        Me.rbRefHS.Size = New System.Drawing.Size(57, 17)
        Me.rbRefHS.TabIndex = 1
        Me.rbRefHS.TabStop = True
        Me.rbRefHS.Text = "HSRef"
        Me.rbRefHS.UseVisualStyleBackColor = True
        '
        'rbRefGND
        '
        Me.rbRefGND.AutoSize = True
        Me.rbRefGND.Location = New System.Drawing.Point(12, 15)
        Me.rbRefGND.Name = "rbRefGND"
        Me.rbRefGND.Size = New System.Drawing.Size(60, 17)
        Me.rbRefGND.TabIndex = 0
        Me.rbRefGND.TabStop = True
        Me.rbRefGND.Text = "Ground"
        Me.rbRefGND.UseVisualStyleBackColor = True
        '
        'groupCalsig
        '
        Me.groupCalsig.Controls.Add(Me.cbCalSize)
        Me.groupCalsig.Controls.Add(Me.rbCalOFF)
        Me.groupCalsig.Controls.Add(Me.rbCalON)
        Me.groupCalsig.Location = New System.Drawing.Point(3, 217)
        Me.groupCalsig.Name = "groupCalsig"
        Me.groupCalsig.Size = New System.Drawing.Size(118, 77)
        Me.groupCalsig.TabIndex = 11
        Me.groupCalsig.TabStop = False
        Me.groupCalsig.Text = "Calibrate Signal"
        Me.groupCalsig.Visible = False
        '
        'cbCalSize
        '
        Me.cbCalSize.FormattingEnabled = True
        Me.cbCalSize.Items.AddRange(New Object() {"1mV", "10mV", "100mV", "1V", "", ""})
        Me.cbCalSize.Location = New System.Drawing.Point(9, 38)
        Me.cbCalSize.Name = "cbCalSize"
        Me.cbCalSize.Size = New System.Drawing.Size(99, 21)
        Me.cbCalSize.TabIndex = 2
        '
        'rbCalOFF
        '
        Me.rbCalOFF.AutoSize = True
        Me.rbCalOFF.Location = New System.Drawing.Point(56, 15)
        Me.rbCalOFF.Name = "rbCalOFF"
        Me.rbCalOFF.Size = New System.Drawing.Size(39, 17)
        Me.rbCalOFF.TabIndex = 1
        Me.rbCalOFF.TabStop = True
        Me.rbCalOFF.Text = "Off"
        Me.rbCalOFF.UseVisualStyleBackColor = True
        '
        'rbCalON
        '
        Me.rbCalON.AutoSize = True
        Me.rbCalON.Location = New System.Drawing.Point(12, 15)
        Me.rbCalON.Name = "rbCalON"
        Me.rbCalON.Size = New System.Drawing.Size(39, 17)
        Me.rbCalON.TabIndex = 0
        Me.rbCalON.TabStop = True
        Me.rbCalON.Text = "On"
        Me.rbCalON.UseVisualStyleBackColor = True
        '
        'btnChangeRange
        '
        Me.btnChangeRange.Location = New System.Drawing.Point(15, 68)
        Me.btnChangeRange.Name = "btnChangeRange"
        Me.btnChangeRange.Size = New System.Drawing.Size(92, 23)
        Me.btnChangeRange.TabIndex = 5
        Me.btnChangeRange.Text = "ChangeRange"
        Me.btnChangeRange.UseVisualStyleBackColor = True
        Me.btnChangeRange.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Instrument"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Serial Number"
        '
        'cbInstruments
        '
        Me.cbInstruments.FormattingEnabled = True
        Me.cbInstruments.Location = New System.Drawing.Point(3, 32)
        Me.cbInstruments.Name = "cbInstruments"
        Me.cbInstruments.Size = New System.Drawing.Size(99, 21)
        Me.cbInstruments.TabIndex = 0
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(529, 773)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Main"
        Me.Text = "PelraNo Model 4000 Amplifier"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.BottomPanel.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.ChannelData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.groupLine.ResumeLayout(False)
        Me.groupLine.PerformLayout()
        Me.groupRef.ResumeLayout(False)
        Me.groupRef.PerformLayout()
        Me.groupCalsig.ResumeLayout(False)
        Me.groupCalsig.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents BottomPanel As System.Windows.Forms.Panel
    Friend WithEvents cbInstruments As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ProgressLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ChannelData As System.Windows.Forms.DataGridView
    Friend WithEvents btnChangeRange As System.Windows.Forms.Button
    Friend WithEvents groupCalsig As System.Windows.Forms.GroupBox
    Friend WithEvents cbCalSize As System.Windows.Forms.ComboBox
    Friend WithEvents rbCalOFF As System.Windows.Forms.RadioButton
    Friend WithEvents rbCalON As System.Windows.Forms.RadioButton
    Friend WithEvents groupLine As System.Windows.Forms.GroupBox
    Friend WithEvents rb60Hz As System.Windows.Forms.RadioButton
    Friend WithEvents rb50Hz As System.Windows.Forms.RadioButton
    Friend WithEvents groupRef As System.Windows.Forms.GroupBox
    Friend WithEvents rbRefHS As System.Windows.Forms.RadioButton
    Friend WithEvents rbRefGND As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents mnuSetupParams As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUSBRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnToolEnable As System.Windows.Forms.Button
    Friend WithEvents mnuNumBoxes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveToFlash As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ch As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Off As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents HighPass As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents notch As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents lowPass As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents gain As System.Windows.Forms.DataGridViewComboBoxColumn

End Class
