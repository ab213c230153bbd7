<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRegistration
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
        Me.LabelHardwareID = New System.Windows.Forms.Label()
        Me.TextBoxHardwareID = New System.Windows.Forms.TextBox()
        Me.LabelKey = New System.Windows.Forms.Label()
        Me.TextBoxKey = New System.Windows.Forms.TextBox()
        Me.LabelCustomer = New System.Windows.Forms.Label()
        Me.TextBoxCustomer = New System.Windows.Forms.TextBox()
        Me.ButtonRegister = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelHardwareID
        '
        Me.LabelHardwareID.AutoSize = True
        Me.LabelHardwareID.Location = New System.Drawing.Point(12, 15)
        Me.LabelHardwareID.Name = "LabelHardwareID"
        Me.LabelHardwareID.Size = New System.Drawing.Size(120, 13)
        Me.LabelHardwareID.TabIndex = 0
        Me.LabelHardwareID.Text = "Hardware ID:"
        '
        'TextBoxHardwareID
        '
        Me.TextBoxHardwareID.Location = New System.Drawing.Point(140, 12)
        Me.TextBoxHardwareID.Name = "TextBoxHardwareID"
        Me.TextBoxHardwareID.ReadOnly = True
        Me.TextBoxHardwareID.Size = New System.Drawing.Size(280, 20)
        Me.TextBoxHardwareID.TabIndex = 1
        '
        'LabelKey
        '
        Me.LabelKey.AutoSize = True
        Me.LabelKey.Location = New System.Drawing.Point(12, 45)
        Me.LabelKey.Name = "LabelKey"
        Me.LabelKey.Size = New System.Drawing.Size(120, 13)
        Me.LabelKey.TabIndex = 2
        Me.LabelKey.Text = "Registration key:"
        '
        'TextBoxKey
        '
        Me.TextBoxKey.Location = New System.Drawing.Point(140, 42)
        Me.TextBoxKey.Name = "TextBoxKey"
        Me.TextBoxKey.Size = New System.Drawing.Size(280, 20)
        Me.TextBoxKey.TabIndex = 3
        '
        'LabelCustomer
        '
        Me.LabelCustomer.AutoSize = True
        Me.LabelCustomer.Location = New System.Drawing.Point(12, 75)
        Me.LabelCustomer.Name = "LabelCustomer"
        Me.LabelCustomer.Size = New System.Drawing.Size(120, 13)
        Me.LabelCustomer.TabIndex = 4
        Me.LabelCustomer.Text = "Customer:"
        '
        'TextBoxCustomer
        '
        Me.TextBoxCustomer.Location = New System.Drawing.Point(140, 72)
        Me.TextBoxCustomer.Name = "TextBoxCustomer"
        Me.TextBoxCustomer.Size = New System.Drawing.Size(280, 20)
        Me.TextBoxCustomer.TabIndex = 5
        '
        'ButtonRegister
        '
        Me.ButtonRegister.Location = New System.Drawing.Point(264, 105)
        Me.ButtonRegister.Name = "ButtonRegister"
        Me.ButtonRegister.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRegister.TabIndex = 6
        Me.ButtonRegister.Text = "Register"
        Me.ButtonRegister.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(345, 105)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 7
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'FrmRegistration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 140)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonRegister)
        Me.Controls.Add(Me.TextBoxCustomer)
        Me.Controls.Add(Me.LabelCustomer)
        Me.Controls.Add(Me.TextBoxKey)
        Me.Controls.Add(Me.LabelKey)
        Me.Controls.Add(Me.TextBoxHardwareID)
        Me.Controls.Add(Me.LabelHardwareID)
        Me.Name = "FrmRegistration"
        Me.Text = "Registration"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelHardwareID As System.Windows.Forms.Label
    Friend WithEvents TextBoxHardwareID As System.Windows.Forms.TextBox
    Friend WithEvents LabelKey As System.Windows.Forms.Label
    Friend WithEvents TextBoxKey As System.Windows.Forms.TextBox
    Friend WithEvents LabelCustomer As System.Windows.Forms.Label
    Friend WithEvents TextBoxCustomer As System.Windows.Forms.TextBox
    Friend WithEvents ButtonRegister As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
End Class
