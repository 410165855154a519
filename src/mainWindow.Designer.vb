<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class mainWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Controls exist only after InitializeComponent returns, so any code added to this constructor
    ''' must come after the call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form releases its handle even if disposing the component
        ' container throws.
        Try
            ' When disposing is False, this call comes from the finalizer, and other managed
            ' objects must not be touched. The components container stays Nothing when no
            ' component was registered with it.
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
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.RestoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearLastSettingFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteCalibrationFileToRestoreItToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FirmwareUpgradeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlashCalibrationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.usbimg = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Acpsin = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Acpsout = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Aplive = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel8 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Account = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.Assat = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.USBICON = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Arate_knob = New KnobControl.KnobControl()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Arate_val = New System.Windows.Forms.NumericUpDown()
        Me.Arate_rep = New System.Windows.Forms.RadioButton()
        Me.Arate_pos = New System.Windows.Forms.RadioButton()
        Me.Arate_ext = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Aamp_knob = New KnobControl.KnobControl()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Aamp_val = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Volt1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.slKevInd = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Aamp_sl = New System.Windows.Forms.RadioButton()
        Me.Aamp_sp = New System.Windows.Forms.RadioButton()
        Me.ASelSpect = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Ashape_rise_knob = New KnobControl.KnobControl()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Ashape_rise_val = New System.Windows.Forms.NumericUpDown()
        Me.Ashape_tau_knob = New KnobControl.KnobControl()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Ashape_tau_val = New System.Windows.Forms.NumericUpDown()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Anoise_knob = New KnobControl.KnobControl()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Anoise_val = New System.Windows.Forms.NumericUpDown()
        Me.Anoise2_knob = New KnobControl.KnobControl()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Anoise2_val = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.anoise_valv = New System.Windows.Forms.TextBox()
        Me.anoise2_valv = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CHDGAIN = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CHDOFFSET = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.offsetVind = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.CHINV = New System.Windows.Forms.CheckBox()
        Me.OutputFilter = New System.Windows.Forms.CheckBox()
        Me.Aoutput = New System.Windows.Forms.CheckBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TrigOut = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.DOLen = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TrgDelay = New System.Windows.Forms.NumericUpDown()
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.Arate_val, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Aamp_val, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ashape_rise_val, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ashape_tau_val, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Anoise_val, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Anoise2_val, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CHDGAIN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CHDOFFSET, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DOLen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrgDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.ViewMenu, Me.ToolsMenu, Me.WindowsMenu, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(770, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.ToolStripSeparator3, Me.SaveToolStripMenuItem, Me.ToolStripSeparator4, Me.RestoreToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Text = "&File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Text = "&New"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Text = "&Open"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Text = "&Save"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'RestoreToolStripMenuItem
        '
        Me.RestoreToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClearLastSettingFileToolStripMenuItem, Me.DeleteCalibrationFileToRestoreItToolStripMenuItem})
        Me.RestoreToolStripMenuItem.Name = "RestoreToolStripMenuItem"
        Me.RestoreToolStripMenuItem.Text = "&Restore"
        '
        'ClearLastSettingFileToolStripMenuItem
        '
        Me.ClearLastSettingFileToolStripMenuItem.Name = "ClearLastSettingFileToolStripMenuItem"
        Me.ClearLastSettingFileToolStripMenuItem.Text = "Clear last setting file"
        '
        'DeleteCalibrationFileToRestoreItToolStripMenuItem
        '
        Me.DeleteCalibrationFileToRestoreItToolStripMenuItem.Name = "DeleteCalibrationFileToRestoreItToolStripMenuItem"
        Me.DeleteCalibrationFileToRestoreItToolStripMenuItem.Text = "Delete calibration file to restore it"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolBarToolStripMenuItem, Me.StatusBarToolStripMenuItem})
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Text = "&View"
        '
        'ToolBarToolStripMenuItem
        '
        Me.ToolBarToolStripMenuItem.Name = "ToolBarToolStripMenuItem"
        Me.ToolBarToolStripMenuItem.Text = "&Toolbar"
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        Me.StatusBarToolStripMenuItem.Text = "&Status Bar"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.FirmwareUpgradeToolStripMenuItem, Me.FlashCalibrationToolStripMenuItem})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Text = "&Tools"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Periodic table"
        '
        'FirmwareUpgradeToolStripMenuItem
        '
        Me.FirmwareUpgradeToolStripMenuItem.Name = "FirmwareUpgradeToolStripMenuItem"
        Me.FirmwareUpgradeToolStripMenuItem.Text = "Firmware upgrade"
        '
        'FlashCalibrationToolStripMenuItem
        '
        Me.FlashCalibrationToolStripMenuItem.Name = "FlashCalibrationToolStripMenuItem"
        Me.FlashCalibrationToolStripMenuItem.Text = "Flash calibration"
        '
        'WindowsMenu
        '
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewWindowToolStripMenuItem, Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.CloseAllToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem})
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Text = "&Windows"
        '
        'NewWindowToolStripMenuItem
        '
        Me.NewWindowToolStripMenuItem.Name = "NewWindowToolStripMenuItem"
        Me.NewWindowToolStripMenuItem.Text = "&New Window"
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Text = "&Cascade"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Text = "Tile &Vertical"
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Text = "Tile &Horizontal"
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Text = "C&lose All"
        '
        'ArrangeIconsToolStripMenuItem
        '
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        Me.ArrangeIconsToolStripMenuItem.Text = "&Arrange Icons"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IndexToolStripMenuItem, Me.SearchToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Text = "&Help"
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        Me.IndexToolStripMenuItem.Text = "About"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Text = "Isotope search"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.ToolStripSeparator1})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(770, 25)
        Me.ToolStrip.TabIndex = 6
        Me.ToolStrip.Text = "ToolStrip"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Text = "New"
        Me.NewToolStripButton.ToolTipText = "New"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Text = "Open"
        Me.OpenToolStripButton.ToolTipText = "Open"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Text = "Save"
        Me.SaveToolStripButton.ToolTipText = "Save"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.usbimg, Me.ToolStripStatusLabel, Me.Acpsin, Me.ToolStripStatusLabel2, Me.Acpsout, Me.ToolStripStatusLabel4, Me.Aplive, Me.ToolStripStatusLabel8, Me.Account, Me.ToolStripSplitButton1, Me.Assat})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 520)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(770, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'usbimg
        '
        Me.usbimg.Image = Global.mireRo.My.Resources.Resources.usb_disconnected
        Me.usbimg.Name = "usbimg"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Text = "ICR:"
        '
        'Acpsin
        '
        Me.Acpsin.Name = "Acpsin"
        Me.Acpsin.Text = "0"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Text = "OCR:"
        '
        'Acpsout
        '
        Me.Acpsout.Name = "Acpsout"
        Me.Acpsout.Text = "0"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Text = "Live %:"
        '
        'Aplive
        '
        Me.Aplive.Name = "Aplive"
        Me.Aplive.Text = "0"
        '
        'ToolStripStatusLabel8
        '
        Me.ToolStripStatusLabel8.Name = "ToolStripStatusLabel8"
        Me.ToolStripStatusLabel8.Text = "Counts:"
        '
        'Account
        '
        Me.Account.Name = "Account"
        Me.Account.Text = "0"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        '
        'Assat
        '
        Me.Assat.Name = "Assat"
        Me.Assat.Text = ""
        '
        'USBICON
        '
        Me.USBICON.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.USBICON.ImageSize = New System.Drawing.Size(16, 16)
        Me.USBICON.Images.Add(Global.mireRo.My.Resources.Resources.usb_connected)
        Me.USBICON.Images.Add(Global.mireRo.My.Resources.Resources.usb_disconnected)
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Arate_knob)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Arate_val)
        Me.Panel1.Controls.Add(Me.Arate_rep)
        Me.Panel1.Controls.Add(Me.Arate_pos)
        Me.Panel1.Controls.Add(Me.Arate_ext)
        Me.Panel1.Location = New System.Drawing.Point(12, 60)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(370, 140)
        Me.Panel1.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Rate"
        '
        'Arate_knob
        '
        Me.Arate_knob.Location = New System.Drawing.Point(8, 26)
        Me.Arate_knob.Maximum = 26
        Me.Arate_knob.Name = "Arate_knob"
        Me.Arate_knob.Size = New System.Drawing.Size(64, 64)
        Me.Arate_knob.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(90, 30)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Rate (kcps)"
        '
        'Arate_val
        '
        Me.Arate_val.DecimalPlaces = 2
        Me.Arate_val.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.Arate_val.Location = New System.Drawing.Point(90, 48)
        Me.Arate_val.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.Arate_val.Minimum = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.Arate_val.Name = "Arate_val"
        Me.Arate_val.Size = New System.Drawing.Size(90, 20)
        Me.Arate_val.TabIndex = 3
        '
        'Arate_rep
        '
        Me.Arate_rep.AutoSize = True
        Me.Arate_rep.Location = New System.Drawing.Point(250, 24)
        Me.Arate_rep.Name = "Arate_rep"
        Me.Arate_rep.TabIndex = 4
        Me.Arate_rep.Text = "Periodic"
        Me.Arate_rep.UseVisualStyleBackColor = True
        '
        'Arate_pos
        '
        Me.Arate_pos.AutoSize = True
        Me.Arate_pos.Location = New System.Drawing.Point(250, 48)
        Me.Arate_pos.Name = "Arate_pos"
        Me.Arate_pos.TabIndex = 5
        Me.Arate_pos.Text = "Poisson"
        Me.Arate_pos.UseVisualStyleBackColor = True
        '
        'Arate_ext
        '
        Me.Arate_ext.AutoSize = True
        Me.Arate_ext.Location = New System.Drawing.Point(250, 72)
        Me.Arate_ext.Name = "Arate_ext"
        Me.Arate_ext.TabIndex = 6
        Me.Arate_ext.Text = "External"
        Me.Arate_ext.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Aamp_knob)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Aamp_val)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Volt1)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.slKevInd)
        Me.Panel2.Controls.Add(Me.Button5)
        Me.Panel2.Controls.Add(Me.Aamp_sl)
        Me.Panel2.Controls.Add(Me.Aamp_sp)
        Me.Panel2.Controls.Add(Me.ASelSpect)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Location = New System.Drawing.Point(12, 206)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(370, 190)
        Me.Panel2.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Amplitude"
        '
        'Aamp_knob
        '
        Me.Aamp_knob.Location = New System.Drawing.Point(8, 26)
        Me.Aamp_knob.Maximum = 32
        Me.Aamp_knob.Name = "Aamp_knob"
        Me.Aamp_knob.Size = New System.Drawing.Size(64, 64)
        Me.Aamp_knob.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(90, 30)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Amplitude (LSB)"
        '
        'Aamp_val
        '
        Me.Aamp_val.Location = New System.Drawing.Point(90, 48)
        Me.Aamp_val.Maximum = New Decimal(New Integer() {16000, 0, 0, 0})
        Me.Aamp_val.Name = "Aamp_val"
        Me.Aamp_val.Size = New System.Drawing.Size(90, 20)
        Me.Aamp_val.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(90, 76)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Amplitude (V)"
        '
        'Volt1
        '
        Me.Volt1.Location = New System.Drawing.Point(90, 94)
        Me.Volt1.Name = "Volt1"
        Me.Volt1.Size = New System.Drawing.Size(90, 20)
        Me.Volt1.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(90, 122)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Energy (keV)"
        '
        'slKevInd
        '
        Me.slKevInd.Location = New System.Drawing.Point(90, 140)
        Me.slKevInd.Name = "slKevInd"
        Me.slKevInd.Size = New System.Drawing.Size(90, 20)
        Me.slKevInd.TabIndex = 7
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(190, 138)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 8
        Me.Button5.Text = "Calibrate"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Aamp_sl
        '
        Me.Aamp_sl.AutoSize = True
        Me.Aamp_sl.Location = New System.Drawing.Point(250, 24)
        Me.Aamp_sl.Name = "Aamp_sl"
        Me.Aamp_sl.TabIndex = 9
        Me.Aamp_sl.Text = "Single line"
        Me.Aamp_sl.UseVisualStyleBackColor = True
        '
        'Aamp_sp
        '
        Me.Aamp_sp.AutoSize = True
        Me.Aamp_sp.Location = New System.Drawing.Point(250, 48)
        Me.Aamp_sp.Name = "Aamp_sp"
        Me.Aamp_sp.TabIndex = 10
        Me.Aamp_sp.Text = "Spectrum"
        Me.Aamp_sp.UseVisualStyleBackColor = True
        '
        'ASelSpect
        '
        Me.ASelSpect.Location = New System.Drawing.Point(250, 76)
        Me.ASelSpect.Name = "ASelSpect"
        Me.ASelSpect.Size = New System.Drawing.Size(110, 23)
        Me.ASelSpect.TabIndex = 11
        Me.ASelSpect.Text = "Load spectrum"
        Me.ASelSpect.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(250, 104)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(110, 23)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "Spectrum Editor"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(275, 138)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(85, 23)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "Plot"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Ashape_rise_knob)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Ashape_rise_val)
        Me.Panel3.Controls.Add(Me.Ashape_tau_knob)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Ashape_tau_val)
        Me.Panel3.Location = New System.Drawing.Point(12, 402)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(370, 110)
        Me.Panel3.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Shape"
        '
        'Ashape_rise_knob
        '
        Me.Ashape_rise_knob.Location = New System.Drawing.Point(8, 26)
        Me.Ashape_rise_knob.Maximum = 13
        Me.Ashape_rise_knob.Name = "Ashape_rise_knob"
        Me.Ashape_rise_knob.Size = New System.Drawing.Size(64, 64)
        Me.Ashape_rise_knob.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(80, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Rise time (us)"
        '
        'Ashape_rise_val
        '
        Me.Ashape_rise_val.DecimalPlaces = 2
        Me.Ashape_rise_val.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Ashape_rise_val.Location = New System.Drawing.Point(80, 48)
        Me.Ashape_rise_val.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.Ashape_rise_val.Name = "Ashape_rise_val"
        Me.Ashape_rise_val.Size = New System.Drawing.Size(80, 20)
        Me.Ashape_rise_val.TabIndex = 3
        '
        'Ashape_tau_knob
        '
        Me.Ashape_tau_knob.Location = New System.Drawing.Point(190, 26)
        Me.Ashape_tau_knob.Maximum = 31
        Me.Ashape_tau_knob.Name = "Ashape_tau_knob"
        Me.Ashape_tau_knob.Size = New System.Drawing.Size(64, 64)
        Me.Ashape_tau_knob.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(262, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Decay time (us)"
        '
        'Ashape_tau_val
        '
        Me.Ashape_tau_val.DecimalPlaces = 2
        Me.Ashape_tau_val.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Ashape_tau_val.Location = New System.Drawing.Point(262, 48)
        Me.Ashape_tau_val.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.Ashape_tau_val.Minimum = New Decimal(New Integer() {2, 0, 0, 131072})
        Me.Ashape_tau_val.Name = "Ashape_tau_val"
        Me.Ashape_tau_val.Size = New System.Drawing.Size(80, 20)
        Me.Ashape_tau_val.TabIndex = 6
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Controls.Add(Me.Anoise_knob)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.Anoise_val)
        Me.Panel4.Controls.Add(Me.Anoise2_knob)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.Anoise2_val)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.anoise_valv)
        Me.Panel4.Controls.Add(Me.anoise2_valv)
        Me.Panel4.Location = New System.Drawing.Point(388, 60)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(370, 140)
        Me.Panel4.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Noise"
        '
        'Anoise_knob
        '
        Me.Anoise_knob.Location = New System.Drawing.Point(8, 26)
        Me.Anoise_knob.Maximum = 16
        Me.Anoise_knob.Name = "Anoise_knob"
        Me.Anoise_knob.Size = New System.Drawing.Size(64, 64)
        Me.Anoise_knob.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(80, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Noise 1 (LSB)"
        '
        'Anoise_val
        '
        Me.Anoise_val.Location = New System.Drawing.Point(80, 48)
        Me.Anoise_val.Maximum = New Decimal(New Integer() {32000, 0, 0, 0})
        Me.Anoise_val.Name = "Anoise_val"
        Me.Anoise_val.Size = New System.Drawing.Size(80, 20)
        Me.Anoise_val.TabIndex = 3
        '
        'Anoise2_knob
        '
        Me.Anoise2_knob.Location = New System.Drawing.Point(190, 26)
        Me.Anoise2_knob.Maximum = 16
        Me.Anoise2_knob.Name = "Anoise2_knob"
        Me.Anoise2_knob.Size = New System.Drawing.Size(64, 64)
        Me.Anoise2_knob.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(262, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Noise 2 (LSB)"
        '
        'Anoise2_val
        '
        Me.Anoise2_val.Location = New System.Drawing.Point(262, 48)
        Me.Anoise2_val.Maximum = New Decimal(New Integer() {32000, 0, 0, 0})
        Me.Anoise2_val.Name = "Anoise2_val"
        Me.Anoise2_val.Size = New System.Drawing.Size(80, 20)
        Me.Anoise2_val.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 102)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Noise (V)"
        '
        'anoise_valv
        '
        Me.anoise_valv.Location = New System.Drawing.Point(80, 100)
        Me.anoise_valv.Name = "anoise_valv"
        Me.anoise_valv.Size = New System.Drawing.Size(80, 20)
        Me.anoise_valv.TabIndex = 8
        '
        'anoise2_valv
        '
        Me.anoise2_valv.Location = New System.Drawing.Point(262, 100)
        Me.anoise2_valv.Name = "anoise2_valv"
        Me.anoise2_valv.Size = New System.Drawing.Size(80, 20)
        Me.anoise2_valv.TabIndex = 9
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label17)
        Me.Panel5.Controls.Add(Me.Label10)
        Me.Panel5.Controls.Add(Me.CHDGAIN)
        Me.Panel5.Controls.Add(Me.Label11)
        Me.Panel5.Controls.Add(Me.CHDOFFSET)
        Me.Panel5.Controls.Add(Me.Label21)
        Me.Panel5.Controls.Add(Me.offsetVind)
        Me.Panel5.Controls.Add(Me.Label12)
        Me.Panel5.Controls.Add(Me.ComboBox1)
        Me.Panel5.Controls.Add(Me.CHINV)
        Me.Panel5.Controls.Add(Me.OutputFilter)
        Me.Panel5.Controls.Add(Me.Aoutput)
        Me.Panel5.Location = New System.Drawing.Point(388, 206)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(370, 190)
        Me.Panel5.TabIndex = 12
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(6, 6)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Output stage"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 32)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Gain"
        '
        'CHDGAIN
        '
        Me.CHDGAIN.Location = New System.Drawing.Point(110, 30)
        Me.CHDGAIN.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.CHDGAIN.Name = "CHDGAIN"
        Me.CHDGAIN.Size = New System.Drawing.Size(90, 20)
        Me.CHDGAIN.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 60)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Offset (LSB)"
        '
        'CHDOFFSET
        '
        Me.CHDOFFSET.Location = New System.Drawing.Point(110, 58)
        Me.CHDOFFSET.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.CHDOFFSET.Minimum = New Decimal(New Integer() {32768, 0, 0, -2147483648})
        Me.CHDOFFSET.Name = "CHDOFFSET"
        Me.CHDOFFSET.Size = New System.Drawing.Size(90, 20)
        Me.CHDOFFSET.TabIndex = 4
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 88)
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 5
        Me.Label21.Text = "Offset (V)"
        '
        'offsetVind
        '
        Me.offsetVind.Location = New System.Drawing.Point(110, 86)
        Me.offsetVind.Name = "offsetVind"
        Me.offsetVind.Size = New System.Drawing.Size(90, 20)
        Me.offsetVind.TabIndex = 6
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 116)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Channel"
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(110, 114)
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(90, 21)
        Me.ComboBox1.TabIndex = 8
        '
        'CHINV
        '
        Me.CHINV.AutoSize = True
        Me.CHINV.Location = New System.Drawing.Point(230, 30)
        Me.CHINV.Name = "CHINV"
        Me.CHINV.TabIndex = 9
        Me.CHINV.Text = "Invert"
        Me.CHINV.UseVisualStyleBackColor = True
        '
        'OutputFilter
        '
        Me.OutputFilter.AutoSize = True
        Me.OutputFilter.Location = New System.Drawing.Point(230, 56)
        Me.OutputFilter.Name = "OutputFilter"
        Me.OutputFilter.TabIndex = 10
        Me.OutputFilter.Text = "Output filter"
        Me.OutputFilter.UseVisualStyleBackColor = True
        '
        'Aoutput
        '
        Me.Aoutput.AutoSize = True
        Me.Aoutput.Location = New System.Drawing.Point(230, 82)
        Me.Aoutput.Name = "Aoutput"
        Me.Aoutput.TabIndex = 11
        Me.Aoutput.Text = "Output enable"
        Me.Aoutput.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Label18)
        Me.Panel6.Controls.Add(Me.TrigOut)
        Me.Panel6.Controls.Add(Me.Label19)
        Me.Panel6.Controls.Add(Me.DOLen)
        Me.Panel6.Controls.Add(Me.Label20)
        Me.Panel6.Controls.Add(Me.TrgDelay)
        Me.Panel6.Location = New System.Drawing.Point(388, 402)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(370, 110)
        Me.Panel6.TabIndex = 13
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(6, 6)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Trigger output"
        '
        'TrigOut
        '
        Me.TrigOut.AutoSize = True
        Me.TrigOut.Location = New System.Drawing.Point(10, 28)
        Me.TrigOut.Name = "TrigOut"
        Me.TrigOut.TabIndex = 1
        Me.TrigOut.Text = "Trigger out"
        Me.TrigOut.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 58)
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Length (ns)"
        '
        'DOLen
        '
        Me.DOLen.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.DOLen.Location = New System.Drawing.Point(110, 56)
        Me.DOLen.Maximum = New Decimal(New Integer() {2560, 0, 0, 0})
        Me.DOLen.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.DOLen.Name = "DOLen"
        Me.DOLen.Size = New System.Drawing.Size(90, 20)
        Me.DOLen.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(10, 86)
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "Delay (ns)"
        '
        'TrgDelay
        '
        Me.TrgDelay.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.TrgDelay.Location = New System.Drawing.Point(110, 84)
        Me.TrgDelay.Maximum = New Decimal(New Integer() {1650, 0, 0, 0})
        Me.TrgDelay.Name = "TrgDelay"
        Me.TrgDelay.Size = New System.Drawing.Size(90, 20)
        Me.TrgDelay.TabIndex = 5
        '
        'mainWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(770, 542)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip
        Me.MaximizeBox = False
        Me.Name = "mainWindow"
        Me.Text = "RENVOLOR DT4800 Digital Detector Emulator"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.Arate_val, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Aamp_val, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ashape_rise_val, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ashape_tau_val, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Anoise_val, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Anoise2_val, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CHDGAIN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CHDOFFSET, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DOLen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrgDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    ''' <summary>
    ''' WithEvents lets event handlers bind through Handles clauses. Assigning a new object to one
    ''' of these fields moves those handlers onto the new object.
    ''' </summary>
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RestoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearLastSettingFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteCalibrationFileToRestoreItToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileVerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileHorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArrangeIconsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents usbimg As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Acpsin As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Acpsout As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Aplive As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel8 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Account As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents Assat As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents USBICON As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Knob controls come from the KnobControl library, not Windows Forms.
    ''' </summary>
    Friend WithEvents Arate_knob As KnobControl.KnobControl
    Friend WithEvents Arate_val As System.Windows.Forms.NumericUpDown
    Friend WithEvents Arate_pos As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Arate_ext As System.Windows.Forms.RadioButton
    Friend WithEvents Arate_rep As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Volt1 As System.Windows.Forms.TextBox
    Friend WithEvents Aamp_val As System.Windows.Forms.NumericUpDown
    Friend WithEvents Aamp_knob As KnobControl.KnobControl
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Aamp_sp As System.Windows.Forms.RadioButton
    Friend WithEvents Aamp_sl As System.Windows.Forms.RadioButton
    Friend WithEvents ASelSpect As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Ashape_rise_knob As KnobControl.KnobControl
    Friend WithEvents Ashape_tau_val As System.Windows.Forms.NumericUpDown
    Friend WithEvents Ashape_tau_knob As KnobControl.KnobControl
    Friend WithEvents Ashape_rise_val As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents anoise_valv As System.Windows.Forms.TextBox
    Friend WithEvents Anoise_val As System.Windows.Forms.NumericUpDown
    Friend WithEvents Anoise_knob As KnobControl.KnobControl
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents anoise2_valv As System.Windows.Forms.TextBox
    Friend WithEvents Anoise2_val As System.Windows.Forms.NumericUpDown
    Friend WithEvents Anoise2_knob As KnobControl.KnobControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents OutputFilter As System.Windows.Forms.CheckBox
    Friend WithEvents CHINV As System.Windows.Forms.CheckBox
    Friend WithEvents CHDGAIN As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents offsetVind As System.Windows.Forms.TextBox
    Friend WithEvents CHDOFFSET As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TrigOut As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler can touch controls
    ''' directly but blocks the form while it runs.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents slKevInd As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Aoutput As System.Windows.Forms.CheckBox
    Friend WithEvents DOLen As System.Windows.Forms.NumericUpDown
    Friend WithEvents FirmwareUpgradeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlashCalibrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TrgDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label

    ''' <summary>
    ''' This is Nothing until assigned, so check for Nothing before using it as a path.
    ''' </summary>
    Public defaultNIFolder As String
    ''' <summary>
    ''' This is Nothing until assigned.
    ''' </summary>
    Public newSpectrumElement As SpectraElement

    ''' <summary>
    ''' There are 27 values, strictly ascending from 0.05 to 2000 with no duplicates. Code that
    ''' selects a value by its position here gets a different value if entries are inserted or
    ''' removed.
    ''' </summary>
    Private valori_rate = New Double() {0.05, 0.1, 0.2, 0.5, 0.8, 1, 2, 3, 4, 5, 8, 10, 15, 20, 30, 40, 50, 60, 70, 80, 90, 100, 200, 500, 800, 1000, 2000}
    ''' <summary>
    ''' There are 14 values, strictly ascending. Index 0 holds 0, the only zero in any of these
    ''' tables.
    ''' </summary>
    Private valori_trise = New Double() {0, 0.01, 0.02, 0.05, 0.1, 0.2, 0.4, 0.5, 0.8, 1, 2, 5, 10, 20}
    ''' <summary>
    ''' There are 32 values, strictly ascending from 0.02 to 1000.
    ''' </summary>
    Private valori_tau = New Double() {0.02, 0.05, 0.08, 0.1, 0.2, 0.4, 0.5, 0.8, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 20, 30, 40, 50, 60, 70, 80, 90, 100, 200, 300, 400, 500, 1000}
    ''' <summary>
    ''' Unlike the other tables this one holds Integer values: 17 of them, strictly ascending from 0
    ''' to 32000.
    ''' </summary>
    Private valori_noise = New Integer() {0, 10, 20, 30, 40, 50, 60, 70, 80, 100, 200, 500, 1000, 5000, 8000, 16000, 32000}
    ''' <summary>
    ''' This is False until set.
    ''' </summary>
    Public inibKnob As Boolean
    ''' <summary>
    ''' At class level Dim declares a Private field. It starts at 0.0.
    ''' </summary>
    Dim valore As Double
End Class
