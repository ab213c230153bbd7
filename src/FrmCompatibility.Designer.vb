<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCompatibility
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
        Me.RadioPircal = New System.Windows.Forms.RadioButton
        Me.RadioElvis = New System.Windows.Forms.RadioButton
        Me.Button1 = New System.Windows.Forms.Button
        Me.FileListBox1 = New System.Windows.Forms.ListBox
        Me.Folder = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Path_Label = New System.Windows.Forms.Label
        Me.ChkElbisNewProtocol = New System.Windows.Forms.CheckBox
        Me.CheckTerminalLock = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CheckCursor = New System.Windows.Forms.CheckBox
        Me.CheckCRC = New System.Windows.Forms.CheckBox
        Me.TextBoxPath = New System.Windows.Forms.TextBox
        Me.ButtonPath = New System.Windows.Forms.Button
        Me.OpenFolder = New System.Windows.Forms.Button
        Me.USB_CheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RadioPircal
        '
        Me.RadioPircal.AutoSize = True
        Me.RadioPircal.Location = New System.Drawing.Point(45, 36)
        Me.RadioPircal.Name = "RadioPircal"
        Me.RadioPircal.Size = New System.Drawing.Size(65, 17)
        Me.RadioPircal.TabIndex = 0
        Me.RadioPircal.TabStop = True
        Me.RadioPircal.Text = "Logicom"
        Me.RadioPircal.UseVisualStyleBackColor = True
        '
        'RadioElvis
        '
        Me.RadioElvis.AutoSize = True
        Me.RadioElvis.Location = New System.Drawing.Point(45, 59)
        Me.RadioElvis.Name = "RadioElvis"
        Me.RadioElvis.Size = New System.Drawing.Size(47, 17)
        Me.RadioElvis.TabIndex = 0
        Me.RadioElvis.TabStop = True
        Me.RadioElvis.Text = "Elbis"
        Me.RadioElvis.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(579, 331)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(92, 24)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'FileListBox1
        '
        Me.FileListBox1.FormattingEnabled = True
        Me.FileListBox1.Location = New System.Drawing.Point(182, 12)
        Me.FileListBox1.Name = "FileListBox1"
        Me.FileListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.FileListBox1.Size = New System.Drawing.Size(489, 160)
        Me.FileListBox1.TabIndex = 2
        '
        'Folder
        '
        Me.Folder.Location = New System.Drawing.Point(20, 118)
        Me.Folder.Name = "Folder"
        Me.Folder.Size = New System.Drawing.Size(102, 23)
        Me.Folder.TabIndex = 3
        Me.Folder.Text = "Folder"
        Me.Folder.UseVisualStyleBackColor = True
        '
        'Path_Label
        '
        Me.Path_Label.AutoSize = True
        Me.Path_Label.Location = New System.Drawing.Point(179, 175)
        Me.Path_Label.Name = "Path_Label"
        Me.Path_Label.Size = New System.Drawing.Size(10, 13)
        Me.Path_Label.TabIndex = 4
        Me.Path_Label.Text = "-"
        '
        'ChkElbisNewProtocol
        '
        Me.ChkElbisNewProtocol.AutoSize = True
        Me.ChkElbisNewProtocol.Location = New System.Drawing.Point(20, 95)
        Me.ChkElbisNewProtocol.Name = "ChkElbisNewProtocol"
        Me.ChkElbisNewProtocol.Size = New System.Drawing.Size(90, 17)
        Me.ChkElbisNewProtocol.TabIndex = 5
        Me.ChkElbisNewProtocol.Text = "New Protocol"
        Me.ChkElbisNewProtocol.UseVisualStyleBackColor = True
        Me.ChkElbisNewProtocol.Visible = False
        '
        'CheckTerminalLock
        '
        Me.CheckTerminalLock.AutoSize = True
        Me.CheckTerminalLock.Location = New System.Drawing.Point(18, 29)
        Me.CheckTerminalLock.Name = "CheckTerminalLock"
        Me.CheckTerminalLock.Size = New System.Drawing.Size(93, 17)
        Me.CheckTerminalLock.TabIndex = 6
        Me.CheckTerminalLock.Text = "Terminal Lock"
        Me.CheckTerminalLock.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.USB_CheckBox)
        Me.GroupBox1.Controls.Add(Me.CheckCursor)
        Me.GroupBox1.Controls.Add(Me.CheckCRC)
        Me.GroupBox1.Controls.Add(Me.CheckTerminalLock)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 167)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(148, 188)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Terminal Settings"
        '
        'CheckCursor
        '
        Me.CheckCursor.AutoSize = True
        Me.CheckCursor.Location = New System.Drawing.Point(17, 98)
        Me.CheckCursor.Name = "CheckCursor"
        Me.CheckCursor.Size = New System.Drawing.Size(92, 17)
        Me.CheckCursor.TabIndex = 9
        Me.CheckCursor.Text = "Cursor Enable"
        Me.CheckCursor.UseVisualStyleBackColor = True
        '
        'CheckCRC
        '
        Me.CheckCRC.AutoSize = True
        Me.CheckCRC.Location = New System.Drawing.Point(17, 75)
        Me.CheckCRC.Name = "CheckCRC"
        Me.CheckCRC.Size = New System.Drawing.Size(84, 17)
        Me.CheckCRC.TabIndex = 8
        Me.CheckCRC.Text = "CRC Enable"
        Me.CheckCRC.UseVisualStyleBackColor = True
        '
        'TextBoxPath
        '
        Me.TextBoxPath.Location = New System.Drawing.Point(182, 224)
        Me.TextBoxPath.Multiline = True
        Me.TextBoxPath.Name = "TextBoxPath"
        Me.TextBoxPath.Size = New System.Drawing.Size(492, 46)
        Me.TextBoxPath.TabIndex = 8
        '
        'ButtonPath
        '
        Me.ButtonPath.Location = New System.Drawing.Point(580, 279)
        Me.ButtonPath.Name = "ButtonPath"
        Me.ButtonPath.Size = New System.Drawing.Size(93, 24)
        Me.ButtonPath.TabIndex = 9
        Me.ButtonPath.Text = "App Directory"
        Me.ButtonPath.UseVisualStyleBackColor = True
        '
        'OpenFolder
        '
        Me.OpenFolder.Location = New System.Drawing.Point(481, 279)
        Me.OpenFolder.Name = "OpenFolder"
        Me.OpenFolder.Size = New System.Drawing.Size(93, 24)
        Me.OpenFolder.TabIndex = 10
        Me.OpenFolder.Text = "Open Directory"
        Me.OpenFolder.UseVisualStyleBackColor = True
        '
        'USB_CheckBox
        '
        Me.USB_CheckBox.AutoSize = True
        Me.USB_CheckBox.Location = New System.Drawing.Point(17, 121)
        Me.USB_CheckBox.Name = "USB_CheckBox"
        Me.USB_CheckBox.Size = New System.Drawing.Size(92, 17)
        Me.USB_CheckBox.TabIndex = 10
        Me.USB_CheckBox.Text = "USB Enable"
        Me.USB_CheckBox.UseVisualStyleBackColor = True
        '
        'FrmCompatibility
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(683, 367)
        Me.Controls.Add(Me.OpenFolder)
        Me.Controls.Add(Me.ButtonPath)
        Me.Controls.Add(Me.TextBoxPath)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ChkElbisNewProtocol)
        Me.Controls.Add(Me.Path_Label)
        Me.Controls.Add(Me.Folder)
        Me.Controls.Add(Me.FileListBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.RadioElvis)
        Me.Controls.Add(Me.RadioPircal)
        Me.Name = "FrmCompatibility"
        Me.Text = "Open Directory"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RadioPircal As System.Windows.Forms.RadioButton
    Friend WithEvents RadioElvis As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Folder As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Public WithEvents FileListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Path_Label As System.Windows.Forms.Label
    Friend WithEvents ChkElbisNewProtocol As System.Windows.Forms.CheckBox
    Friend WithEvents CheckTerminalLock As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckCursor As System.Windows.Forms.CheckBox
    Friend WithEvents CheckCRC As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxPath As System.Windows.Forms.TextBox
    Friend WithEvents ButtonPath As System.Windows.Forms.Button
    Friend WithEvents OpenFolder As System.Windows.Forms.Button
    Friend WithEvents USB_CheckBox As System.Windows.Forms.CheckBox
End Class
