<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBonus_point
    Inherits System.Windows.Forms.Form

    'Για να καθαρίσει από σκουπίδια τη μνήμη
    'Η Dispose αντικαθιστά την αρχική μέθοδο απόρριψης στην κλάση βάσης.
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

    'Απαιτείται από το Σχεδιαστή Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTE: Η παρακάτω διαδικασία απαιτείται από το Σχεδιαστή Windows Forms
    'Μπορεί να τροποποιηθεί με τη χρήση του Σχεδιαστή Windows Form.  
    'Μη χρησιμοποιείτε τον επεξεργαστή κώδικα για να το τροποποιήσετε.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBonus_point))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PointOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustromersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewRegistrationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindCustomerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TotalBonusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompatibilityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistrationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Devices = New System.Windows.Forms.GroupBox()
        Me.Gas_Pic = New System.Windows.Forms.PictureBox()
        Me.GasUsb_Pic = New System.Windows.Forms.PictureBox()
        Me.RFID_Pic = New System.Windows.Forms.PictureBox()
        Me.Terminal_Pic2 = New System.Windows.Forms.PictureBox()
        Me.Terminal_Pic1 = New System.Windows.Forms.PictureBox()
        Me.USB_Pic = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Terminal1_indicator = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnClearList = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Com_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.Timer_Get_RFID = New System.Windows.Forms.Timer(Me.components)
        Me.User_Off_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.FileSystemWatcher1 = New System.IO.FileSystemWatcher()
        Me.TimerCheckFiles = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorkerFile = New System.ComponentModel.BackgroundWorker()
        Me.TimerFTDI = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorkerFTDI = New System.ComponentModel.BackgroundWorker()
        Me.StatusLED_Pic = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ButTerminalTestPrint = New System.Windows.Forms.Button()
        Me.lbClients = New System.Windows.Forms.ListBox()
        Me.EthernetClientPic = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Devices.SuspendLayout()
        CType(Me.Gas_Pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GasUsb_Pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RFID_Pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Terminal_Pic2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Terminal_Pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.USB_Pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusLED_Pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EthernetClientPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 540)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(120, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.CustromersToolStripMenuItem, Me.CompatibilityToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 25)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.PrintToolStripMenuItem, Me.CloseToolStripMenuItem})
        Me.FileToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(39, 21)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.PrintToolStripMenuItem.Text = "Printer"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PointOptionsToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(66, 21)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'PointOptionsToolStripMenuItem
        '
        Me.PointOptionsToolStripMenuItem.Name = "PointOptionsToolStripMenuItem"
        Me.PointOptionsToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.PointOptionsToolStripMenuItem.Text = "Point Options"
        '
        'CustromersToolStripMenuItem
        '
        Me.CustromersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewRegistrationToolStripMenuItem, Me.FindCustomerToolStripMenuItem, Me.TotalBonusToolStripMenuItem})
        Me.CustromersToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.CustromersToolStripMenuItem.Name = "CustromersToolStripMenuItem"
        Me.CustromersToolStripMenuItem.Size = New System.Drawing.Size(87, 21)
        Me.CustromersToolStripMenuItem.Text = "Custromers"
        '
        'NewRegistrationToolStripMenuItem
        '
        Me.NewRegistrationToolStripMenuItem.Name = "NewRegistrationToolStripMenuItem"
        Me.NewRegistrationToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.NewRegistrationToolStripMenuItem.Text = "New Registration"
        '
        'FindCustomerToolStripMenuItem
        '
        Me.FindCustomerToolStripMenuItem.Name = "FindCustomerToolStripMenuItem"
        Me.FindCustomerToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.FindCustomerToolStripMenuItem.Text = "Find customer"
        '
        'TotalBonusToolStripMenuItem
        '
        Me.TotalBonusToolStripMenuItem.Name = "TotalBonusToolStripMenuItem"
        Me.TotalBonusToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.TotalBonusToolStripMenuItem.Text = "Total Bonus"
        '
        'CompatibilityToolStripMenuItem
        '
        Me.CompatibilityToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.CompatibilityToolStripMenuItem.Name = "CompatibilityToolStripMenuItem"
        Me.CompatibilityToolStripMenuItem.Size = New System.Drawing.Size(69, 21)
        Me.CompatibilityToolStripMenuItem.Text = "Terminal"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RegistrationToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 21)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'RegistrationToolStripMenuItem
        '
        Me.RegistrationToolStripMenuItem.Name = "RegistrationToolStripMenuItem"
        Me.RegistrationToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.RegistrationToolStripMenuItem.Text = "Registration"
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.HorizontalScrollbar = True
        Me.ListBox1.ItemHeight = 15
        Me.ListBox1.Location = New System.Drawing.Point(12, 64)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(565, 469)
        Me.ListBox1.TabIndex = 2
        '
        'Devices
        '
        Me.Devices.Controls.Add(Me.EthernetClientPic)
        Me.Devices.Controls.Add(Me.Label5)
        Me.Devices.Controls.Add(Me.Gas_Pic)
        Me.Devices.Controls.Add(Me.GasUsb_Pic)
        Me.Devices.Controls.Add(Me.RFID_Pic)
        Me.Devices.Controls.Add(Me.Terminal_Pic2)
        Me.Devices.Controls.Add(Me.Terminal_Pic1)
        Me.Devices.Controls.Add(Me.USB_Pic)
        Me.Devices.Controls.Add(Me.Label6)
        Me.Devices.Controls.Add(Me.Label2)
        Me.Devices.Controls.Add(Me.Label4)
        Me.Devices.Controls.Add(Me.Label3)
        Me.Devices.Controls.Add(Me.Terminal1_indicator)
        Me.Devices.Controls.Add(Me.Label1)
        Me.Devices.Location = New System.Drawing.Point(581, 280)
        Me.Devices.Name = "Devices"
        Me.Devices.Size = New System.Drawing.Size(195, 225)
        Me.Devices.TabIndex = 3
        Me.Devices.TabStop = False
        Me.Devices.Text = "Devices"
        '
        'Gas_Pic
        '
        Me.Gas_Pic.Image = My.Resources.Resources.ledCornerGray
        Me.Gas_Pic.Location = New System.Drawing.Point(43, 201)
        Me.Gas_Pic.Name = "Gas_Pic"
        Me.Gas_Pic.Size = New System.Drawing.Size(22, 14)
        Me.Gas_Pic.TabIndex = 10
        Me.Gas_Pic.TabStop = False
        '
        'GasUsb_Pic
        '
        Me.GasUsb_Pic.Image = My.Resources.Resources.ledCornerGray
        Me.GasUsb_Pic.Location = New System.Drawing.Point(8, 174)
        Me.GasUsb_Pic.Name = "GasUsb_Pic"
        Me.GasUsb_Pic.Size = New System.Drawing.Size(22, 14)
        Me.GasUsb_Pic.TabIndex = 9
        Me.GasUsb_Pic.TabStop = False
        '
        'RFID_Pic
        '
        Me.RFID_Pic.Image = My.Resources.Resources.ledCornerGray
        Me.RFID_Pic.Location = New System.Drawing.Point(8, 146)
        Me.RFID_Pic.Name = "RFID_Pic"
        Me.RFID_Pic.Size = New System.Drawing.Size(22, 14)
        Me.RFID_Pic.TabIndex = 8
        Me.RFID_Pic.TabStop = False
        '
        'Terminal_Pic2
        '
        Me.Terminal_Pic2.Image = My.Resources.Resources.ledCornerGray
        Me.Terminal_Pic2.Location = New System.Drawing.Point(43, 115)
        Me.Terminal_Pic2.Name = "Terminal_Pic2"
        Me.Terminal_Pic2.Size = New System.Drawing.Size(22, 14)
        Me.Terminal_Pic2.TabIndex = 7
        Me.Terminal_Pic2.TabStop = False
        '
        'Terminal_Pic1
        '
        Me.Terminal_Pic1.AccessibleDescription = "Gray"
        Me.Terminal_Pic1.AccessibleName = "State"
        Me.Terminal_Pic1.Image = My.Resources.Resources.ledCornerGray
        Me.Terminal_Pic1.Location = New System.Drawing.Point(43, 87)
        Me.Terminal_Pic1.Name = "Terminal_Pic1"
        Me.Terminal_Pic1.Size = New System.Drawing.Size(22, 14)
        Me.Terminal_Pic1.TabIndex = 6
        Me.Terminal_Pic1.TabStop = False
        '
        'USB_Pic
        '
        Me.USB_Pic.AccessibleName = "Gray"
        Me.USB_Pic.Image = My.Resources.Resources.ledCornerGray
        Me.USB_Pic.Location = New System.Drawing.Point(8, 57)
        Me.USB_Pic.Name = "USB_Pic"
        Me.USB_Pic.Size = New System.Drawing.Size(22, 14)
        Me.USB_Pic.TabIndex = 5
        Me.USB_Pic.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(74, 201)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Gas Dispenser"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(43, 175)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "USB Gas"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(75, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Card Terminal 2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(43, 147)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Card Checker"
        '
        'Terminal1_indicator
        '
        Me.Terminal1_indicator.AutoSize = True
        Me.Terminal1_indicator.Location = New System.Drawing.Point(75, 87)
        Me.Terminal1_indicator.Name = "Terminal1_indicator"
        Me.Terminal1_indicator.Size = New System.Drawing.Size(81, 13)
        Me.Terminal1_indicator.TabIndex = 2
        Me.Terminal1_indicator.Text = "Card Terminal 1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(40, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "USB Adapter"
        '
        'BtnClearList
        '
        Me.BtnClearList.Location = New System.Drawing.Point(581, 511)
        Me.BtnClearList.Name = "BtnClearList"
        Me.BtnClearList.Size = New System.Drawing.Size(70, 22)
        Me.BtnClearList.TabIndex = 4
        Me.BtnClearList.Text = "Clear List"
        Me.BtnClearList.UseVisualStyleBackColor = True
        '
        'Com_Timer
        '
        Me.Com_Timer.Enabled = True
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.StatusLabel.Location = New System.Drawing.Point(704, 35)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(47, 15)
        Me.StatusLabel.TabIndex = 5
        Me.StatusLabel.Text = "Status"
        '
        'User_Off_Timer
        '
        Me.User_Off_Timer.Interval = 30000
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'FileSystemWatcher1
        '
        Me.FileSystemWatcher1.EnableRaisingEvents = True
        Me.FileSystemWatcher1.Filter = "*.xml*"
        Me.FileSystemWatcher1.SynchronizingObject = Me
        '
        'TimerCheckFiles
        '
        Me.TimerCheckFiles.Interval = 1000
        '
        'TimerFTDI
        '
        Me.TimerFTDI.Enabled = True
        Me.TimerFTDI.Interval = 250
        '
        'StatusLED_Pic
        '
        Me.StatusLED_Pic.Image = My.Resources.Resources.yellow_light
        Me.StatusLED_Pic.Location = New System.Drawing.Point(750, 35)
        Me.StatusLED_Pic.Name = "StatusLED_Pic"
        Me.StatusLED_Pic.Size = New System.Drawing.Size(16, 16)
        Me.StatusLED_Pic.TabIndex = 9
        Me.StatusLED_Pic.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.VB_logo
        Me.PictureBox2.Location = New System.Drawing.Point(691, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(82, 18)
        Me.PictureBox2.TabIndex = 8
        Me.PictureBox2.TabStop = False
        '
        'ButTerminalTestPrint
        '
        Me.ButTerminalTestPrint.Location = New System.Drawing.Point(657, 511)
        Me.ButTerminalTestPrint.Name = "ButTerminalTestPrint"
        Me.ButTerminalTestPrint.Size = New System.Drawing.Size(121, 22)
        Me.ButTerminalTestPrint.TabIndex = 12
        Me.ButTerminalTestPrint.Text = "Testing Terminal Print"
        Me.ButTerminalTestPrint.UseVisualStyleBackColor = True
        '
        'lbClients
        '
        Me.lbClients.FormattingEnabled = True
        Me.lbClients.Location = New System.Drawing.Point(581, 62)
        Me.lbClients.Name = "lbClients"
        Me.lbClients.Size = New System.Drawing.Size(195, 212)
        Me.lbClients.TabIndex = 20
        '
        'EthernetClientPic
        '
        Me.EthernetClientPic.AccessibleName = "Gray"
        Me.EthernetClientPic.Image = My.Resources.Resources.ledCornerGray
        Me.EthernetClientPic.Location = New System.Drawing.Point(8, 27)
        Me.EthernetClientPic.Name = "EthernetClientPic"
        Me.EthernetClientPic.Size = New System.Drawing.Size(22, 14)
        Me.EthernetClientPic.TabIndex = 12
        Me.EthernetClientPic.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(40, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Ethernet Terminal"
        '
        'FrmBonus_point
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.lbClients)
        Me.Controls.Add(Me.ButTerminalTestPrint)
        Me.Controls.Add(Me.StatusLED_Pic)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.BtnClearList)
        Me.Controls.Add(Me.Devices)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FrmBonus_point"
        Me.Text = "Bonus Point"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Devices.ResumeLayout(False)
        Me.Devices.PerformLayout()
        CType(Me.Gas_Pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GasUsb_Pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RFID_Pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Terminal_Pic2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Terminal_Pic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.USB_Pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusLED_Pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EthernetClientPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Devices As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BtnClearList As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Terminal1_indicator As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Com_Timer As System.Windows.Forms.Timer
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents CustromersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewRegistrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindCustomerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents PointOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer_Get_RFID As System.Windows.Forms.Timer
    Friend WithEvents User_Off_Timer As System.Windows.Forms.Timer
    Friend WithEvents TotalBonusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents RegistrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents CompatibilityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileSystemWatcher1 As System.IO.FileSystemWatcher
    Friend WithEvents TimerCheckFiles As Timer
    Friend WithEvents BackgroundWorkerFile As System.ComponentModel.BackgroundWorker
    Friend WithEvents TimerFTDI As Timer
    Friend WithEvents BackgroundWorkerFTDI As System.ComponentModel.BackgroundWorker
    Friend WithEvents USB_Pic As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Gas_Pic As PictureBox
    Friend WithEvents GasUsb_Pic As PictureBox
    Friend WithEvents RFID_Pic As PictureBox
    Friend WithEvents Terminal_Pic2 As PictureBox
    Friend WithEvents Terminal_Pic1 As PictureBox
    Friend WithEvents StatusLED_Pic As PictureBox
    Friend WithEvents ButTerminalTestPrint As Button
    Friend WithEvents lbClients As ListBox
    Friend WithEvents EthernetClientPic As PictureBox
    Friend WithEvents Label5 As Label
End Class
