<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTotalBonus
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
        Me.ListBoxPayments = New System.Windows.Forms.ListBox()
        Me.LabelTotal = New System.Windows.Forms.Label()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ListBoxPayments
        '
        Me.ListBoxPayments.FormattingEnabled = True
        Me.ListBoxPayments.Location = New System.Drawing.Point(12, 12)
        Me.ListBoxPayments.Name = "ListBoxPayments"
        Me.ListBoxPayments.Size = New System.Drawing.Size(560, 264)
        Me.ListBoxPayments.TabIndex = 0
        '
        'LabelTotal
        '
        Me.LabelTotal.AutoSize = True
        Me.LabelTotal.Location = New System.Drawing.Point(12, 290)
        Me.LabelTotal.Name = "LabelTotal"
        Me.LabelTotal.Size = New System.Drawing.Size(100, 13)
        Me.LabelTotal.TabIndex = 1
        Me.LabelTotal.Text = "Total paid points: 0"
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(497, 285)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 2
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'FrmTotalBonus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 320)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.LabelTotal)
        Me.Controls.Add(Me.ListBoxPayments)
        Me.Name = "FrmTotalBonus"
        Me.Text = "Total Bonus"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBoxPayments As System.Windows.Forms.ListBox
    Friend WithEvents LabelTotal As System.Windows.Forms.Label
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
End Class
