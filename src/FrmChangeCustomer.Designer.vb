<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmChangeCustomer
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
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_Email = New System.Windows.Forms.TextBox()
        Me.TextBox_Address = New System.Windows.Forms.TextBox()
        Me.TextBox_Phone = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_Surname = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_FirstName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_RFID = New System.Windows.Forms.TextBox()
        Me.TextBoxBonus = New System.Windows.Forms.TextBox()
        Me.TextBoxLiters = New System.Windows.Forms.TextBox()
        Me.TextBoxAmount = New System.Windows.Forms.TextBox()
        Me.TextBoxNotes = New System.Windows.Forms.TextBox()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonChange = New System.Windows.Forms.Button()
        Me.LabelAA = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1Time = New System.Windows.Forms.Label()
        Me.CheckOutput1 = New System.Windows.Forms.CheckBox()
        Me.CheckOutput2 = New System.Windows.Forms.CheckBox()
        Me.CheckOutput3 = New System.Windows.Forms.CheckBox()
        Me.CheckOutput4 = New System.Windows.Forms.CheckBox()
        Me.CheckOutput5 = New System.Windows.Forms.CheckBox()
        Me.CheckOutput6 = New System.Windows.Forms.CheckBox()
        Me.CheckOutput7 = New System.Windows.Forms.CheckBox()
        Me.CheckOutput8 = New System.Windows.Forms.CheckBox()
        Me.CheckReader1 = New System.Windows.Forms.CheckBox()
        Me.CheckReader2 = New System.Windows.Forms.CheckBox()
        Me.CheckReader3 = New System.Windows.Forms.CheckBox()
        Me.CheckReader4 = New System.Windows.Forms.CheckBox()
        Me.CheckReader5 = New System.Windows.Forms.CheckBox()
        Me.CheckReader6 = New System.Windows.Forms.CheckBox()
        Me.CheckReader7 = New System.Windows.Forms.CheckBox()
        Me.CheckReader8 = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(34, 189)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 13)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Email"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(21, 164)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Address"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(28, 138)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Phone"
        '
        'TextBox_Email
        '
        Me.TextBox_Email.Location = New System.Drawing.Point(72, 186)
        Me.TextBox_Email.Name = "TextBox_Email"
        Me.TextBox_Email.Size = New System.Drawing.Size(203, 20)
        Me.TextBox_Email.TabIndex = 21
        '
        'TextBox_Address
        '
        Me.TextBox_Address.Location = New System.Drawing.Point(72, 161)
        Me.TextBox_Address.Name = "TextBox_Address"
        Me.TextBox_Address.Size = New System.Drawing.Size(203, 20)
        Me.TextBox_Address.TabIndex = 20
        '
        'TextBox_Phone
        '
        Me.TextBox_Phone.Location = New System.Drawing.Point(72, 135)
        Me.TextBox_Phone.Name = "TextBox_Phone"
        Me.TextBox_Phone.Size = New System.Drawing.Size(203, 20)
        Me.TextBox_Phone.TabIndex = 19
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Surname"
        '
        'TextBox_Surname
        '
        Me.TextBox_Surname.Location = New System.Drawing.Point(72, 109)
        Me.TextBox_Surname.Name = "TextBox_Surname"
        Me.TextBox_Surname.Size = New System.Drawing.Size(203, 20)
        Me.TextBox_Surname.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "First Name"
        '
        'TextBox_FirstName
        '
        Me.TextBox_FirstName.Location = New System.Drawing.Point(72, 83)
        Me.TextBox_FirstName.Name = "TextBox_FirstName"
        Me.TextBox_FirstName.Size = New System.Drawing.Size(203, 20)
        Me.TextBox_FirstName.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "RF ID"
        '
        'TextBox_RFID
        '
        Me.TextBox_RFID.Location = New System.Drawing.Point(72, 57)
        Me.TextBox_RFID.Name = "TextBox_RFID"
        Me.TextBox_RFID.Size = New System.Drawing.Size(203, 20)
        Me.TextBox_RFID.TabIndex = 13
        '
        'TextBoxBonus
        '
        Me.TextBoxBonus.Location = New System.Drawing.Point(72, 212)
        Me.TextBoxBonus.Name = "TextBoxBonus"
        Me.TextBoxBonus.Size = New System.Drawing.Size(203, 20)
        Me.TextBoxBonus.TabIndex = 25
        '
        'TextBoxLiters
        '
        Me.TextBoxLiters.Location = New System.Drawing.Point(72, 238)
        Me.TextBoxLiters.Name = "TextBoxLiters"
        Me.TextBoxLiters.Size = New System.Drawing.Size(203, 20)
        Me.TextBoxLiters.TabIndex = 26
        '
        'TextBoxAmount
        '
        Me.TextBoxAmount.Location = New System.Drawing.Point(72, 264)
        Me.TextBoxAmount.Name = "TextBoxAmount"
        Me.TextBoxAmount.Size = New System.Drawing.Size(203, 20)
        Me.TextBoxAmount.TabIndex = 27
        '
        'TextBoxNotes
        '
        Me.TextBoxNotes.Location = New System.Drawing.Point(72, 290)
        Me.TextBoxNotes.Multiline = True
        Me.TextBoxNotes.Name = "TextBoxNotes"
        Me.TextBoxNotes.Size = New System.Drawing.Size(203, 37)
        Me.TextBoxNotes.TabIndex = 28
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ButtonCancel.Location = New System.Drawing.Point(425, 346)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(96, 23)
        Me.ButtonCancel.TabIndex = 29
        Me.ButtonCancel.Text = "Camcel"
        Me.ButtonCancel.UseVisualStyleBackColor = False
        '
        'ButtonChange
        '
        Me.ButtonChange.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ButtonChange.Location = New System.Drawing.Point(321, 346)
        Me.ButtonChange.Name = "ButtonChange"
        Me.ButtonChange.Size = New System.Drawing.Size(93, 23)
        Me.ButtonChange.TabIndex = 30
        Me.ButtonChange.Text = "Change"
        Me.ButtonChange.UseVisualStyleBackColor = False
        '
        'LabelAA
        '
        Me.LabelAA.AutoSize = True
        Me.LabelAA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LabelAA.Location = New System.Drawing.Point(69, 9)
        Me.LabelAA.Name = "LabelAA"
        Me.LabelAA.Size = New System.Drawing.Size(32, 16)
        Me.LabelAA.TabIndex = 31
        Me.LabelAA.Text = "AA:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(31, 290)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "Notes"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(23, 267)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 13)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "Amount"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(34, 241)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 13)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "Liters"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(28, 215)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 13)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "Bonus"
        '
        'Label1Time
        '
        Me.Label1Time.AutoSize = True
        Me.Label1Time.Location = New System.Drawing.Point(69, 35)
        Me.Label1Time.Name = "Label1Time"
        Me.Label1Time.Size = New System.Drawing.Size(33, 13)
        Me.Label1Time.TabIndex = 36
        Me.Label1Time.Text = "Time:"
        '
        'CheckOutput1
        '
        Me.CheckOutput1.AutoSize = True
        Me.CheckOutput1.Location = New System.Drawing.Point(454, 60)
        Me.CheckOutput1.Name = "CheckOutput1"
        Me.CheckOutput1.Size = New System.Drawing.Size(67, 17)
        Me.CheckOutput1.TabIndex = 37
        Me.CheckOutput1.Text = "Output 1"
        Me.CheckOutput1.UseVisualStyleBackColor = True
        '
        'CheckOutput2
        '
        Me.CheckOutput2.AutoSize = True
        Me.CheckOutput2.Location = New System.Drawing.Point(454, 86)
        Me.CheckOutput2.Name = "CheckOutput2"
        Me.CheckOutput2.Size = New System.Drawing.Size(67, 17)
        Me.CheckOutput2.TabIndex = 38
        Me.CheckOutput2.Text = "Output 2"
        Me.CheckOutput2.UseVisualStyleBackColor = True
        '
        'CheckOutput3
        '
        Me.CheckOutput3.AutoSize = True
        Me.CheckOutput3.Location = New System.Drawing.Point(454, 112)
        Me.CheckOutput3.Name = "CheckOutput3"
        Me.CheckOutput3.Size = New System.Drawing.Size(67, 17)
        Me.CheckOutput3.TabIndex = 39
        Me.CheckOutput3.Text = "Output 3"
        Me.CheckOutput3.UseVisualStyleBackColor = True
        '
        'CheckOutput4
        '
        Me.CheckOutput4.AutoSize = True
        Me.CheckOutput4.Location = New System.Drawing.Point(454, 138)
        Me.CheckOutput4.Name = "CheckOutput4"
        Me.CheckOutput4.Size = New System.Drawing.Size(67, 17)
        Me.CheckOutput4.TabIndex = 40
        Me.CheckOutput4.Text = "Output 4"
        Me.CheckOutput4.UseVisualStyleBackColor = True
        '
        'CheckOutput5
        '
        Me.CheckOutput5.AutoSize = True
        Me.CheckOutput5.Location = New System.Drawing.Point(454, 164)
        Me.CheckOutput5.Name = "CheckOutput5"
        Me.CheckOutput5.Size = New System.Drawing.Size(67, 17)
        Me.CheckOutput5.TabIndex = 41
        Me.CheckOutput5.Text = "Output 5"
        Me.CheckOutput5.UseVisualStyleBackColor = True
        '
        'CheckOutput6
        '
        Me.CheckOutput6.AutoSize = True
        Me.CheckOutput6.Location = New System.Drawing.Point(454, 189)
        Me.CheckOutput6.Name = "CheckOutput6"
        Me.CheckOutput6.Size = New System.Drawing.Size(67, 17)
        Me.CheckOutput6.TabIndex = 42
        Me.CheckOutput6.Text = "Output 6"
        Me.CheckOutput6.UseVisualStyleBackColor = True
        '
        'CheckOutput7
        '
        Me.CheckOutput7.AutoSize = True
        Me.CheckOutput7.Location = New System.Drawing.Point(454, 215)
        Me.CheckOutput7.Name = "CheckOutput7"
        Me.CheckOutput7.Size = New System.Drawing.Size(67, 17)
        Me.CheckOutput7.TabIndex = 43
        Me.CheckOutput7.Text = "Output 7"
        Me.CheckOutput7.UseVisualStyleBackColor = True
        '
        'CheckOutput8
        '
        Me.CheckOutput8.AutoSize = True
        Me.CheckOutput8.Location = New System.Drawing.Point(454, 241)
        Me.CheckOutput8.Name = "CheckOutput8"
        Me.CheckOutput8.Size = New System.Drawing.Size(67, 17)
        Me.CheckOutput8.TabIndex = 44
        Me.CheckOutput8.Text = "Output 8"
        Me.CheckOutput8.UseVisualStyleBackColor = True
        '
        'CheckReader1
        '
        Me.CheckReader1.AutoSize = True
        Me.CheckReader1.Location = New System.Drawing.Point(321, 59)
        Me.CheckReader1.Name = "CheckReader1"
        Me.CheckReader1.Size = New System.Drawing.Size(98, 17)
        Me.CheckReader1.TabIndex = 45
        Me.CheckReader1.Text = "RFID Reader 1"
        Me.CheckReader1.UseVisualStyleBackColor = True
        '
        'CheckReader2
        '
        Me.CheckReader2.AutoSize = True
        Me.CheckReader2.Location = New System.Drawing.Point(321, 86)
        Me.CheckReader2.Name = "CheckReader2"
        Me.CheckReader2.Size = New System.Drawing.Size(98, 17)
        Me.CheckReader2.TabIndex = 46
        Me.CheckReader2.Text = "RFID Reader 2"
        Me.CheckReader2.UseVisualStyleBackColor = True
        '
        'CheckReader3
        '
        Me.CheckReader3.AutoSize = True
        Me.CheckReader3.Location = New System.Drawing.Point(321, 112)
        Me.CheckReader3.Name = "CheckReader3"
        Me.CheckReader3.Size = New System.Drawing.Size(98, 17)
        Me.CheckReader3.TabIndex = 47
        Me.CheckReader3.Text = "RFID Reader 3"
        Me.CheckReader3.UseVisualStyleBackColor = True
        '
        'CheckReader4
        '
        Me.CheckReader4.AutoSize = True
        Me.CheckReader4.Location = New System.Drawing.Point(321, 138)
        Me.CheckReader4.Name = "CheckReader4"
        Me.CheckReader4.Size = New System.Drawing.Size(98, 17)
        Me.CheckReader4.TabIndex = 48
        Me.CheckReader4.Text = "RFID Reader 4"
        Me.CheckReader4.UseVisualStyleBackColor = True
        '
        'CheckReader5
        '
        Me.CheckReader5.AutoSize = True
        Me.CheckReader5.Location = New System.Drawing.Point(321, 164)
        Me.CheckReader5.Name = "CheckReader5"
        Me.CheckReader5.Size = New System.Drawing.Size(98, 17)
        Me.CheckReader5.TabIndex = 49
        Me.CheckReader5.Text = "RFID Reader 5"
        Me.CheckReader5.UseVisualStyleBackColor = True
        '
        'CheckReader6
        '
        Me.CheckReader6.AutoSize = True
        Me.CheckReader6.Location = New System.Drawing.Point(321, 189)
        Me.CheckReader6.Name = "CheckReader6"
        Me.CheckReader6.Size = New System.Drawing.Size(98, 17)
        Me.CheckReader6.TabIndex = 50
        Me.CheckReader6.Text = "RFID Reader 6"
        Me.CheckReader6.UseVisualStyleBackColor = True
        '
        'CheckReader7
        '
        Me.CheckReader7.AutoSize = True
        Me.CheckReader7.Location = New System.Drawing.Point(321, 215)
        Me.CheckReader7.Name = "CheckReader7"
        Me.CheckReader7.Size = New System.Drawing.Size(98, 17)
        Me.CheckReader7.TabIndex = 51
        Me.CheckReader7.Text = "RFID Reader 7"
        Me.CheckReader7.UseVisualStyleBackColor = True
        '
        'CheckReader8
        '
        Me.CheckReader8.AutoSize = True
        Me.CheckReader8.Location = New System.Drawing.Point(321, 241)
        Me.CheckReader8.Name = "CheckReader8"
        Me.CheckReader8.Size = New System.Drawing.Size(98, 17)
        Me.CheckReader8.TabIndex = 52
        Me.CheckReader8.Text = "RFID Reader 8"
        Me.CheckReader8.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label11.Location = New System.Drawing.Point(318, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(68, 16)
        Me.Label11.TabIndex = 53
        Me.Label11.Text = "Readers"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label12.Location = New System.Drawing.Point(451, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 16)
        Me.Label12.TabIndex = 54
        Me.Label12.Text = "Outputs"
        '
        'FrmChangeCustomer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(533, 381)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.CheckReader8)
        Me.Controls.Add(Me.CheckReader7)
        Me.Controls.Add(Me.CheckReader6)
        Me.Controls.Add(Me.CheckReader5)
        Me.Controls.Add(Me.CheckReader4)
        Me.Controls.Add(Me.CheckReader3)
        Me.Controls.Add(Me.CheckReader2)
        Me.Controls.Add(Me.CheckReader1)
        Me.Controls.Add(Me.CheckOutput8)
        Me.Controls.Add(Me.CheckOutput7)
        Me.Controls.Add(Me.CheckOutput6)
        Me.Controls.Add(Me.CheckOutput5)
        Me.Controls.Add(Me.CheckOutput4)
        Me.Controls.Add(Me.CheckOutput3)
        Me.Controls.Add(Me.CheckOutput2)
        Me.Controls.Add(Me.CheckOutput1)
        Me.Controls.Add(Me.Label1Time)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.LabelAA)
        Me.Controls.Add(Me.ButtonChange)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.TextBoxNotes)
        Me.Controls.Add(Me.TextBoxAmount)
        Me.Controls.Add(Me.TextBoxLiters)
        Me.Controls.Add(Me.TextBoxBonus)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox_Email)
        Me.Controls.Add(Me.TextBox_Address)
        Me.Controls.Add(Me.TextBox_Phone)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox_Surname)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_FirstName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox_RFID)
        Me.Name = "FrmChangeCustomer"
        Me.Text = "Change Customer Data"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Email As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Address As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Phone As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Surname As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_FirstName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_RFID As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxBonus As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLiters As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxAmount As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxNotes As System.Windows.Forms.TextBox
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonChange As System.Windows.Forms.Button
    Friend WithEvents LabelAA As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label1Time As System.Windows.Forms.Label
    Friend WithEvents CheckOutput1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckOutput2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckOutput3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckOutput4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckOutput5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckOutput6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckOutput7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckOutput8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckReader1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckReader2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckReader3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckReader4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckReader5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckReader6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckReader7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckReader8 As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
