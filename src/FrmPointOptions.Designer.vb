<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPointOptions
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
        Me.TabProducts = New System.Windows.Forms.TabPage()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Price_lit10 = New System.Windows.Forms.TextBox()
        Me.Price_lit9 = New System.Windows.Forms.TextBox()
        Me.Price_lit8 = New System.Windows.Forms.TextBox()
        Me.Price_lit7 = New System.Windows.Forms.TextBox()
        Me.Price_lit6 = New System.Windows.Forms.TextBox()
        Me.Price_lit5 = New System.Windows.Forms.TextBox()
        Me.Price_lit4 = New System.Windows.Forms.TextBox()
        Me.Price_lit3 = New System.Windows.Forms.TextBox()
        Me.Price_lit2 = New System.Windows.Forms.TextBox()
        Me.Price_lit1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Points5 = New System.Windows.Forms.TextBox()
        Me.Points6 = New System.Windows.Forms.TextBox()
        Me.Points7 = New System.Windows.Forms.TextBox()
        Me.Points10 = New System.Windows.Forms.TextBox()
        Me.Points9 = New System.Windows.Forms.TextBox()
        Me.Points8 = New System.Windows.Forms.TextBox()
        Me.Points4 = New System.Windows.Forms.TextBox()
        Me.Points3 = New System.Windows.Forms.TextBox()
        Me.Points2 = New System.Windows.Forms.TextBox()
        Me.Points1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelProduct1 = New System.Windows.Forms.Label()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.Tabs = New System.Windows.Forms.TabControl()
        Me.TabBonus = New System.Windows.Forms.TabPage()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox_percent = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Text_Prize5 = New System.Windows.Forms.TextBox()
        Me.Text_Prize4 = New System.Windows.Forms.TextBox()
        Me.Text_Prize3 = New System.Windows.Forms.TextBox()
        Me.Text_Prize2 = New System.Windows.Forms.TextBox()
        Me.Text_Prize1 = New System.Windows.Forms.TextBox()
        Me.TextBox_Bonus = New System.Windows.Forms.TextBox()
        Me.TabUsers = New System.Windows.Forms.TabPage()
        Me.UserName5 = New System.Windows.Forms.TextBox()
        Me.UserName4 = New System.Windows.Forms.TextBox()
        Me.UserName3 = New System.Windows.Forms.TextBox()
        Me.UserName2 = New System.Windows.Forms.TextBox()
        Me.UserName1 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBox_User5 = New System.Windows.Forms.TextBox()
        Me.TextBox_User4 = New System.Windows.Forms.TextBox()
        Me.TextBox_User3 = New System.Windows.Forms.TextBox()
        Me.TextBox_User2 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox_User1 = New System.Windows.Forms.TextBox()
        Me.TabPrinter = New System.Windows.Forms.TabPage()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBoxCompany = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ComboEncoding = New System.Windows.Forms.ComboBox()
        Me.CheckPrintAlways = New System.Windows.Forms.CheckBox()
        Me.TabOutputs = New System.Windows.Forms.TabPage()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextTimeOut7 = New System.Windows.Forms.TextBox()
        Me.TextTimeOut6 = New System.Windows.Forms.TextBox()
        Me.TextTimeOut5 = New System.Windows.Forms.TextBox()
        Me.TextTimeOut4 = New System.Windows.Forms.TextBox()
        Me.TextTimeOut3 = New System.Windows.Forms.TextBox()
        Me.TextTimeOut2 = New System.Windows.Forms.TextBox()
        Me.TextTimeOut1 = New System.Windows.Forms.TextBox()
        Me.TextTimeOut0 = New System.Windows.Forms.TextBox()
        Me.ImportUsers = New System.Windows.Forms.TabPage()
        Me.ProgressBarRecord = New System.Windows.Forms.ProgressBar()
        Me.ListBoxImport = New System.Windows.Forms.ListBox()
        Me.ImportButton = New System.Windows.Forms.Button()
        Me.ImportFileTextBox = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TabProducts.SuspendLayout()
        Me.Tabs.SuspendLayout()
        Me.TabBonus.SuspendLayout()
        Me.TabUsers.SuspendLayout()
        Me.TabPrinter.SuspendLayout()
        Me.TabOutputs.SuspendLayout()
        Me.ImportUsers.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabProducts
        '
        Me.TabProducts.Controls.Add(Me.Label18)
        Me.TabProducts.Controls.Add(Me.Price_lit10)
        Me.TabProducts.Controls.Add(Me.Price_lit9)
        Me.TabProducts.Controls.Add(Me.Price_lit8)
        Me.TabProducts.Controls.Add(Me.Price_lit7)
        Me.TabProducts.Controls.Add(Me.Price_lit6)
        Me.TabProducts.Controls.Add(Me.Price_lit5)
        Me.TabProducts.Controls.Add(Me.Price_lit4)
        Me.TabProducts.Controls.Add(Me.Price_lit3)
        Me.TabProducts.Controls.Add(Me.Price_lit2)
        Me.TabProducts.Controls.Add(Me.Price_lit1)
        Me.TabProducts.Controls.Add(Me.Label11)
        Me.TabProducts.Controls.Add(Me.Label8)
        Me.TabProducts.Controls.Add(Me.Points5)
        Me.TabProducts.Controls.Add(Me.Points6)
        Me.TabProducts.Controls.Add(Me.Points7)
        Me.TabProducts.Controls.Add(Me.Points10)
        Me.TabProducts.Controls.Add(Me.Points9)
        Me.TabProducts.Controls.Add(Me.Points8)
        Me.TabProducts.Controls.Add(Me.Points4)
        Me.TabProducts.Controls.Add(Me.Points3)
        Me.TabProducts.Controls.Add(Me.Points2)
        Me.TabProducts.Controls.Add(Me.Points1)
        Me.TabProducts.Controls.Add(Me.Label10)
        Me.TabProducts.Controls.Add(Me.Label9)
        Me.TabProducts.Controls.Add(Me.Label7)
        Me.TabProducts.Controls.Add(Me.Label6)
        Me.TabProducts.Controls.Add(Me.Label5)
        Me.TabProducts.Controls.Add(Me.Label4)
        Me.TabProducts.Controls.Add(Me.Label3)
        Me.TabProducts.Controls.Add(Me.Label2)
        Me.TabProducts.Controls.Add(Me.Label1)
        Me.TabProducts.Controls.Add(Me.LabelProduct1)
        Me.TabProducts.Controls.Add(Me.TextBox10)
        Me.TabProducts.Controls.Add(Me.TextBox9)
        Me.TabProducts.Controls.Add(Me.TextBox8)
        Me.TabProducts.Controls.Add(Me.TextBox7)
        Me.TabProducts.Controls.Add(Me.TextBox6)
        Me.TabProducts.Controls.Add(Me.TextBox5)
        Me.TabProducts.Controls.Add(Me.TextBox4)
        Me.TabProducts.Controls.Add(Me.TextBox3)
        Me.TabProducts.Controls.Add(Me.TextBox2)
        Me.TabProducts.Controls.Add(Me.TextBox1)
        Me.TabProducts.Location = New System.Drawing.Point(4, 22)
        Me.TabProducts.Name = "TabProducts"
        Me.TabProducts.Padding = New System.Windows.Forms.Padding(3)
        Me.TabProducts.Size = New System.Drawing.Size(496, 300)
        Me.TabProducts.TabIndex = 0
        Me.TabProducts.Text = "Προϊόντα"
        Me.TabProducts.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label18.Location = New System.Drawing.Point(404, 17)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(79, 16)
        Me.Label18.TabIndex = 36
        Me.Label18.Text = "Price/Liter"
        '
        'Price_lit10
        '
        Me.Price_lit10.BackColor = System.Drawing.SystemColors.Info
        Me.Price_lit10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_lit10.Location = New System.Drawing.Point(407, 270)
        Me.Price_lit10.Name = "Price_lit10"
        Me.Price_lit10.Size = New System.Drawing.Size(71, 20)
        Me.Price_lit10.TabIndex = 35
        Me.Price_lit10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Price_lit9
        '
        Me.Price_lit9.BackColor = System.Drawing.SystemColors.Info
        Me.Price_lit9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_lit9.Location = New System.Drawing.Point(407, 244)
        Me.Price_lit9.Name = "Price_lit9"
        Me.Price_lit9.Size = New System.Drawing.Size(71, 20)
        Me.Price_lit9.TabIndex = 34
        Me.Price_lit9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Price_lit8
        '
        Me.Price_lit8.BackColor = System.Drawing.SystemColors.Info
        Me.Price_lit8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_lit8.Location = New System.Drawing.Point(407, 218)
        Me.Price_lit8.Name = "Price_lit8"
        Me.Price_lit8.Size = New System.Drawing.Size(71, 20)
        Me.Price_lit8.TabIndex = 33
        Me.Price_lit8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Price_lit7
        '
        Me.Price_lit7.BackColor = System.Drawing.SystemColors.Info
        Me.Price_lit7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_lit7.Location = New System.Drawing.Point(407, 192)
        Me.Price_lit7.Name = "Price_lit7"
        Me.Price_lit7.Size = New System.Drawing.Size(71, 20)
        Me.Price_lit7.TabIndex = 32
        Me.Price_lit7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Price_lit6
        '
        Me.Price_lit6.BackColor = System.Drawing.SystemColors.Info
        Me.Price_lit6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_lit6.Location = New System.Drawing.Point(407, 166)
        Me.Price_lit6.Name = "Price_lit6"
        Me.Price_lit6.Size = New System.Drawing.Size(71, 20)
        Me.Price_lit6.TabIndex = 31
        Me.Price_lit6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Price_lit5
        '
        Me.Price_lit5.BackColor = System.Drawing.SystemColors.Info
        Me.Price_lit5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_lit5.Location = New System.Drawing.Point(407, 140)
        Me.Price_lit5.Name = "Price_lit5"
        Me.Price_lit5.Size = New System.Drawing.Size(71, 20)
        Me.Price_lit5.TabIndex = 30
        Me.Price_lit5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Price_lit4
        '
        Me.Price_lit4.BackColor = System.Drawing.SystemColors.Info
        Me.Price_lit4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_lit4.Location = New System.Drawing.Point(407, 114)
        Me.Price_lit4.Name = "Price_lit4"
        Me.Price_lit4.Size = New System.Drawing.Size(71, 20)
        Me.Price_lit4.TabIndex = 29
        Me.Price_lit4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Price_lit3
        '
        Me.Price_lit3.BackColor = System.Drawing.SystemColors.Info
        Me.Price_lit3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_lit3.Location = New System.Drawing.Point(407, 88)
        Me.Price_lit3.Name = "Price_lit3"
        Me.Price_lit3.Size = New System.Drawing.Size(71, 20)
        Me.Price_lit3.TabIndex = 28
        Me.Price_lit3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Price_lit2
        '
        Me.Price_lit2.BackColor = System.Drawing.SystemColors.Info
        Me.Price_lit2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_lit2.Location = New System.Drawing.Point(407, 62)
        Me.Price_lit2.Name = "Price_lit2"
        Me.Price_lit2.Size = New System.Drawing.Size(71, 20)
        Me.Price_lit2.TabIndex = 27
        Me.Price_lit2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Price_lit1
        '
        Me.Price_lit1.BackColor = System.Drawing.SystemColors.Info
        Me.Price_lit1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_lit1.Location = New System.Drawing.Point(407, 36)
        Me.Price_lit1.Name = "Price_lit1"
        Me.Price_lit1.Size = New System.Drawing.Size(71, 20)
        Me.Price_lit1.TabIndex = 26
        Me.Price_lit1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label11.Location = New System.Drawing.Point(327, 17)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 16)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Points"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label8.Location = New System.Drawing.Point(80, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(111, 16)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Kind of product"
        '
        'Points5
        '
        Me.Points5.BackColor = System.Drawing.SystemColors.Info
        Me.Points5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Points5.Location = New System.Drawing.Point(330, 140)
        Me.Points5.Name = "Points5"
        Me.Points5.Size = New System.Drawing.Size(71, 20)
        Me.Points5.TabIndex = 24
        Me.Points5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Points6
        '
        Me.Points6.BackColor = System.Drawing.SystemColors.Info
        Me.Points6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Points6.Location = New System.Drawing.Point(330, 166)
        Me.Points6.Name = "Points6"
        Me.Points6.Size = New System.Drawing.Size(71, 20)
        Me.Points6.TabIndex = 24
        Me.Points6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Points7
        '
        Me.Points7.BackColor = System.Drawing.SystemColors.Info
        Me.Points7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Points7.Location = New System.Drawing.Point(330, 192)
        Me.Points7.Name = "Points7"
        Me.Points7.Size = New System.Drawing.Size(71, 20)
        Me.Points7.TabIndex = 24
        Me.Points7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Points10
        '
        Me.Points10.BackColor = System.Drawing.SystemColors.Info
        Me.Points10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Points10.Location = New System.Drawing.Point(330, 270)
        Me.Points10.Name = "Points10"
        Me.Points10.Size = New System.Drawing.Size(71, 20)
        Me.Points10.TabIndex = 24
        Me.Points10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Points9
        '
        Me.Points9.BackColor = System.Drawing.SystemColors.Info
        Me.Points9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Points9.Location = New System.Drawing.Point(330, 244)
        Me.Points9.Name = "Points9"
        Me.Points9.Size = New System.Drawing.Size(71, 20)
        Me.Points9.TabIndex = 24
        Me.Points9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Points8
        '
        Me.Points8.BackColor = System.Drawing.SystemColors.Info
        Me.Points8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Points8.Location = New System.Drawing.Point(330, 218)
        Me.Points8.Name = "Points8"
        Me.Points8.Size = New System.Drawing.Size(71, 20)
        Me.Points8.TabIndex = 24
        Me.Points8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Points4
        '
        Me.Points4.BackColor = System.Drawing.SystemColors.Info
        Me.Points4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Points4.Location = New System.Drawing.Point(330, 114)
        Me.Points4.Name = "Points4"
        Me.Points4.Size = New System.Drawing.Size(71, 20)
        Me.Points4.TabIndex = 23
        Me.Points4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Points3
        '
        Me.Points3.BackColor = System.Drawing.SystemColors.Info
        Me.Points3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Points3.Location = New System.Drawing.Point(330, 88)
        Me.Points3.Name = "Points3"
        Me.Points3.Size = New System.Drawing.Size(71, 20)
        Me.Points3.TabIndex = 22
        Me.Points3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Points2
        '
        Me.Points2.BackColor = System.Drawing.SystemColors.Info
        Me.Points2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Points2.Location = New System.Drawing.Point(330, 62)
        Me.Points2.Name = "Points2"
        Me.Points2.Size = New System.Drawing.Size(71, 20)
        Me.Points2.TabIndex = 21
        Me.Points2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Points1
        '
        Me.Points1.BackColor = System.Drawing.SystemColors.Info
        Me.Points1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Points1.Location = New System.Drawing.Point(330, 36)
        Me.Points1.Name = "Points1"
        Me.Points1.Size = New System.Drawing.Size(71, 20)
        Me.Points1.TabIndex = 20
        Me.Points1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 272)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Product 10"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(24, 244)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Product 9"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 220)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Product 8"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 194)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Product 7"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 168)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Product 6"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 142)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Product 5"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Product 4"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Product 3"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Product 2"
        '
        'LabelProduct1
        '
        Me.LabelProduct1.AutoSize = True
        Me.LabelProduct1.Location = New System.Drawing.Point(24, 38)
        Me.LabelProduct1.Name = "LabelProduct1"
        Me.LabelProduct1.Size = New System.Drawing.Size(53, 13)
        Me.LabelProduct1.TabIndex = 10
        Me.LabelProduct1.Text = "Product 1"
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox10.Location = New System.Drawing.Point(83, 270)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(241, 20)
        Me.TextBox10.TabIndex = 9
        Me.TextBox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox9.Location = New System.Drawing.Point(83, 244)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(241, 20)
        Me.TextBox9.TabIndex = 8
        Me.TextBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox8.Location = New System.Drawing.Point(83, 218)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(241, 20)
        Me.TextBox8.TabIndex = 7
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox7.Location = New System.Drawing.Point(83, 192)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(241, 20)
        Me.TextBox7.TabIndex = 6
        Me.TextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox6.Location = New System.Drawing.Point(83, 166)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(241, 20)
        Me.TextBox6.TabIndex = 5
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox5.Location = New System.Drawing.Point(83, 140)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(241, 20)
        Me.TextBox5.TabIndex = 4
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox4.Location = New System.Drawing.Point(83, 114)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(241, 20)
        Me.TextBox4.TabIndex = 3
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox3.Location = New System.Drawing.Point(83, 88)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(241, 20)
        Me.TextBox3.TabIndex = 2
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Location = New System.Drawing.Point(83, 62)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(241, 20)
        Me.TextBox2.TabIndex = 1
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Location = New System.Drawing.Point(83, 36)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(241, 20)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(415, 347)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(98, 28)
        Me.ButtonCancel.TabIndex = 0
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(12, 344)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(116, 28)
        Me.ButtonSave.TabIndex = 1
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'Tabs
        '
        Me.Tabs.Controls.Add(Me.TabProducts)
        Me.Tabs.Controls.Add(Me.TabBonus)
        Me.Tabs.Controls.Add(Me.TabUsers)
        Me.Tabs.Controls.Add(Me.TabPrinter)
        Me.Tabs.Controls.Add(Me.TabOutputs)
        Me.Tabs.Controls.Add(Me.ImportUsers)
        Me.Tabs.Location = New System.Drawing.Point(12, 12)
        Me.Tabs.Name = "Tabs"
        Me.Tabs.SelectedIndex = 0
        Me.Tabs.Size = New System.Drawing.Size(504, 326)
        Me.Tabs.TabIndex = 2
        '
        'TabBonus
        '
        Me.TabBonus.Controls.Add(Me.Label19)
        Me.TabBonus.Controls.Add(Me.TextBox_percent)
        Me.TabBonus.Controls.Add(Me.Label17)
        Me.TabBonus.Controls.Add(Me.Label16)
        Me.TabBonus.Controls.Add(Me.Label15)
        Me.TabBonus.Controls.Add(Me.Label14)
        Me.TabBonus.Controls.Add(Me.Label13)
        Me.TabBonus.Controls.Add(Me.Label12)
        Me.TabBonus.Controls.Add(Me.Text_Prize5)
        Me.TabBonus.Controls.Add(Me.Text_Prize4)
        Me.TabBonus.Controls.Add(Me.Text_Prize3)
        Me.TabBonus.Controls.Add(Me.Text_Prize2)
        Me.TabBonus.Controls.Add(Me.Text_Prize1)
        Me.TabBonus.Controls.Add(Me.TextBox_Bonus)
        Me.TabBonus.Location = New System.Drawing.Point(4, 22)
        Me.TabBonus.Name = "TabBonus"
        Me.TabBonus.Padding = New System.Windows.Forms.Padding(3)
        Me.TabBonus.Size = New System.Drawing.Size(496, 300)
        Me.TabBonus.TabIndex = 1
        Me.TabBonus.Text = "Δώρα"
        Me.TabBonus.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(17, 60)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(82, 13)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "Πσοστό Δώρου"
        '
        'TextBox_percent
        '
        Me.TextBox_percent.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox_percent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_percent.Location = New System.Drawing.Point(99, 58)
        Me.TextBox_percent.Name = "TextBox_percent"
        Me.TextBox_percent.Size = New System.Drawing.Size(65, 20)
        Me.TextBox_percent.TabIndex = 3
        Me.TextBox_percent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(53, 265)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 13)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Δώρο5"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(53, 239)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 13)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Δώρο4"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(53, 213)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Δώρο3"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(53, 187)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Δώρο2"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(53, 161)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Δώρο1"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(23, 34)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(76, 13)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Όριο Κέρδους"
        '
        'Text_Prize5
        '
        Me.Text_Prize5.BackColor = System.Drawing.SystemColors.Info
        Me.Text_Prize5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text_Prize5.Location = New System.Drawing.Point(99, 263)
        Me.Text_Prize5.Name = "Text_Prize5"
        Me.Text_Prize5.Size = New System.Drawing.Size(173, 20)
        Me.Text_Prize5.TabIndex = 0
        Me.Text_Prize5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Prize4
        '
        Me.Text_Prize4.BackColor = System.Drawing.SystemColors.Info
        Me.Text_Prize4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text_Prize4.Location = New System.Drawing.Point(99, 237)
        Me.Text_Prize4.Name = "Text_Prize4"
        Me.Text_Prize4.Size = New System.Drawing.Size(173, 20)
        Me.Text_Prize4.TabIndex = 0
        Me.Text_Prize4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Prize3
        '
        Me.Text_Prize3.BackColor = System.Drawing.SystemColors.Info
        Me.Text_Prize3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text_Prize3.Location = New System.Drawing.Point(99, 211)
        Me.Text_Prize3.Name = "Text_Prize3"
        Me.Text_Prize3.Size = New System.Drawing.Size(173, 20)
        Me.Text_Prize3.TabIndex = 0
        Me.Text_Prize3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Prize2
        '
        Me.Text_Prize2.BackColor = System.Drawing.SystemColors.Info
        Me.Text_Prize2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text_Prize2.Location = New System.Drawing.Point(99, 185)
        Me.Text_Prize2.Name = "Text_Prize2"
        Me.Text_Prize2.Size = New System.Drawing.Size(173, 20)
        Me.Text_Prize2.TabIndex = 0
        Me.Text_Prize2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Prize1
        '
        Me.Text_Prize1.BackColor = System.Drawing.SystemColors.Info
        Me.Text_Prize1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text_Prize1.Location = New System.Drawing.Point(99, 159)
        Me.Text_Prize1.Name = "Text_Prize1"
        Me.Text_Prize1.Size = New System.Drawing.Size(173, 20)
        Me.Text_Prize1.TabIndex = 0
        Me.Text_Prize1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox_Bonus
        '
        Me.TextBox_Bonus.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox_Bonus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Bonus.Location = New System.Drawing.Point(99, 32)
        Me.TextBox_Bonus.Name = "TextBox_Bonus"
        Me.TextBox_Bonus.Size = New System.Drawing.Size(65, 20)
        Me.TextBox_Bonus.TabIndex = 0
        Me.TextBox_Bonus.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabUsers
        '
        Me.TabUsers.Controls.Add(Me.UserName5)
        Me.TabUsers.Controls.Add(Me.UserName4)
        Me.TabUsers.Controls.Add(Me.UserName3)
        Me.TabUsers.Controls.Add(Me.UserName2)
        Me.TabUsers.Controls.Add(Me.UserName1)
        Me.TabUsers.Controls.Add(Me.Label24)
        Me.TabUsers.Controls.Add(Me.Label23)
        Me.TabUsers.Controls.Add(Me.Label22)
        Me.TabUsers.Controls.Add(Me.Label21)
        Me.TabUsers.Controls.Add(Me.TextBox_User5)
        Me.TabUsers.Controls.Add(Me.TextBox_User4)
        Me.TabUsers.Controls.Add(Me.TextBox_User3)
        Me.TabUsers.Controls.Add(Me.TextBox_User2)
        Me.TabUsers.Controls.Add(Me.Label20)
        Me.TabUsers.Controls.Add(Me.TextBox_User1)
        Me.TabUsers.Location = New System.Drawing.Point(4, 22)
        Me.TabUsers.Name = "TabUsers"
        Me.TabUsers.Padding = New System.Windows.Forms.Padding(3)
        Me.TabUsers.Size = New System.Drawing.Size(496, 300)
        Me.TabUsers.TabIndex = 2
        Me.TabUsers.Text = "Users"
        Me.TabUsers.UseVisualStyleBackColor = True
        '
        'UserName5
        '
        Me.UserName5.BackColor = System.Drawing.SystemColors.Info
        Me.UserName5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UserName5.Location = New System.Drawing.Point(207, 137)
        Me.UserName5.Name = "UserName5"
        Me.UserName5.Size = New System.Drawing.Size(265, 20)
        Me.UserName5.TabIndex = 16
        Me.UserName5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'UserName4
        '
        Me.UserName4.BackColor = System.Drawing.SystemColors.Info
        Me.UserName4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UserName4.Location = New System.Drawing.Point(207, 111)
        Me.UserName4.Name = "UserName4"
        Me.UserName4.Size = New System.Drawing.Size(265, 20)
        Me.UserName4.TabIndex = 15
        Me.UserName4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'UserName3
        '
        Me.UserName3.BackColor = System.Drawing.SystemColors.Info
        Me.UserName3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UserName3.Location = New System.Drawing.Point(207, 85)
        Me.UserName3.Name = "UserName3"
        Me.UserName3.Size = New System.Drawing.Size(265, 20)
        Me.UserName3.TabIndex = 14
        Me.UserName3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'UserName2
        '
        Me.UserName2.BackColor = System.Drawing.SystemColors.Info
        Me.UserName2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UserName2.Location = New System.Drawing.Point(207, 59)
        Me.UserName2.Name = "UserName2"
        Me.UserName2.Size = New System.Drawing.Size(265, 20)
        Me.UserName2.TabIndex = 13
        Me.UserName2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'UserName1
        '
        Me.UserName1.BackColor = System.Drawing.SystemColors.Info
        Me.UserName1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UserName1.Location = New System.Drawing.Point(207, 33)
        Me.UserName1.Name = "UserName1"
        Me.UserName1.Size = New System.Drawing.Size(265, 20)
        Me.UserName1.TabIndex = 12
        Me.UserName1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(26, 139)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(88, 13)
        Me.Label24.TabIndex = 11
        Me.Label24.Text = "RFID Χειριστή 5"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(26, 113)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(88, 13)
        Me.Label23.TabIndex = 10
        Me.Label23.Text = "RFID Χειριστή 4"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(26, 87)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(88, 13)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = "RFID Χειριστή 3"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(26, 61)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(88, 13)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "RFID Χειριστή 2"
        '
        'TextBox_User5
        '
        Me.TextBox_User5.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox_User5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_User5.Location = New System.Drawing.Point(120, 137)
        Me.TextBox_User5.Name = "TextBox_User5"
        Me.TextBox_User5.Size = New System.Drawing.Size(81, 20)
        Me.TextBox_User5.TabIndex = 7
        Me.TextBox_User5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox_User4
        '
        Me.TextBox_User4.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox_User4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_User4.Location = New System.Drawing.Point(120, 111)
        Me.TextBox_User4.Name = "TextBox_User4"
        Me.TextBox_User4.Size = New System.Drawing.Size(81, 20)
        Me.TextBox_User4.TabIndex = 6
        Me.TextBox_User4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox_User3
        '
        Me.TextBox_User3.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox_User3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_User3.Location = New System.Drawing.Point(120, 85)
        Me.TextBox_User3.Name = "TextBox_User3"
        Me.TextBox_User3.Size = New System.Drawing.Size(81, 20)
        Me.TextBox_User3.TabIndex = 5
        Me.TextBox_User3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox_User2
        '
        Me.TextBox_User2.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox_User2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_User2.Location = New System.Drawing.Point(120, 59)
        Me.TextBox_User2.Name = "TextBox_User2"
        Me.TextBox_User2.Size = New System.Drawing.Size(81, 20)
        Me.TextBox_User2.TabIndex = 4
        Me.TextBox_User2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(26, 35)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(88, 13)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "RFID Χειριστή 1"
        '
        'TextBox_User1
        '
        Me.TextBox_User1.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox_User1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_User1.Location = New System.Drawing.Point(120, 33)
        Me.TextBox_User1.Name = "TextBox_User1"
        Me.TextBox_User1.Size = New System.Drawing.Size(81, 20)
        Me.TextBox_User1.TabIndex = 1
        Me.TextBox_User1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPrinter
        '
        Me.TabPrinter.Controls.Add(Me.Label26)
        Me.TabPrinter.Controls.Add(Me.TextBoxCompany)
        Me.TabPrinter.Controls.Add(Me.Label25)
        Me.TabPrinter.Controls.Add(Me.ComboEncoding)
        Me.TabPrinter.Controls.Add(Me.CheckPrintAlways)
        Me.TabPrinter.Location = New System.Drawing.Point(4, 22)
        Me.TabPrinter.Name = "TabPrinter"
        Me.TabPrinter.Size = New System.Drawing.Size(496, 300)
        Me.TabPrinter.TabIndex = 3
        Me.TabPrinter.Text = "Ticket Printer"
        Me.TabPrinter.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(16, 103)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(124, 13)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "Header Company Details"
        '
        'TextBoxCompany
        '
        Me.TextBoxCompany.Location = New System.Drawing.Point(19, 119)
        Me.TextBoxCompany.Name = "TextBoxCompany"
        Me.TextBoxCompany.Size = New System.Drawing.Size(198, 20)
        Me.TextBoxCompany.TabIndex = 3
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(165, 66)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(52, 13)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "Encoding"
        '
        'ComboEncoding
        '
        Me.ComboEncoding.FormattingEnabled = True
        Me.ComboEncoding.Items.AddRange(New Object() {"Normal English", "Greek Windows 1253", "Greek Dos 737"})
        Me.ComboEncoding.Location = New System.Drawing.Point(19, 63)
        Me.ComboEncoding.Name = "ComboEncoding"
        Me.ComboEncoding.Size = New System.Drawing.Size(140, 21)
        Me.ComboEncoding.TabIndex = 1
        '
        'CheckPrintAlways
        '
        Me.CheckPrintAlways.AutoSize = True
        Me.CheckPrintAlways.Location = New System.Drawing.Point(19, 27)
        Me.CheckPrintAlways.Name = "CheckPrintAlways"
        Me.CheckPrintAlways.Size = New System.Drawing.Size(136, 17)
        Me.CheckPrintAlways.TabIndex = 0
        Me.CheckPrintAlways.Text = "Print Every Transaction"
        Me.CheckPrintAlways.UseVisualStyleBackColor = True
        '
        'TabOutputs
        '
        Me.TabOutputs.Controls.Add(Me.Label43)
        Me.TabOutputs.Controls.Add(Me.Label42)
        Me.TabOutputs.Controls.Add(Me.Label41)
        Me.TabOutputs.Controls.Add(Me.Label40)
        Me.TabOutputs.Controls.Add(Me.Label39)
        Me.TabOutputs.Controls.Add(Me.Label38)
        Me.TabOutputs.Controls.Add(Me.Label37)
        Me.TabOutputs.Controls.Add(Me.Label36)
        Me.TabOutputs.Controls.Add(Me.Label35)
        Me.TabOutputs.Controls.Add(Me.Label34)
        Me.TabOutputs.Controls.Add(Me.Label33)
        Me.TabOutputs.Controls.Add(Me.Label32)
        Me.TabOutputs.Controls.Add(Me.Label31)
        Me.TabOutputs.Controls.Add(Me.Label30)
        Me.TabOutputs.Controls.Add(Me.Label29)
        Me.TabOutputs.Controls.Add(Me.Label28)
        Me.TabOutputs.Controls.Add(Me.Label27)
        Me.TabOutputs.Controls.Add(Me.TextTimeOut7)
        Me.TabOutputs.Controls.Add(Me.TextTimeOut6)
        Me.TabOutputs.Controls.Add(Me.TextTimeOut5)
        Me.TabOutputs.Controls.Add(Me.TextTimeOut4)
        Me.TabOutputs.Controls.Add(Me.TextTimeOut3)
        Me.TabOutputs.Controls.Add(Me.TextTimeOut2)
        Me.TabOutputs.Controls.Add(Me.TextTimeOut1)
        Me.TabOutputs.Controls.Add(Me.TextTimeOut0)
        Me.TabOutputs.Location = New System.Drawing.Point(4, 22)
        Me.TabOutputs.Name = "TabOutputs"
        Me.TabOutputs.Size = New System.Drawing.Size(496, 300)
        Me.TabOutputs.TabIndex = 4
        Me.TabOutputs.Text = "Tab Outputs"
        Me.TabOutputs.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(279, 231)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(48, 13)
        Me.Label43.TabIndex = 45
        Me.Label43.Text = "Outupt 8"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(279, 205)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(48, 13)
        Me.Label42.TabIndex = 44
        Me.Label42.Text = "Outupt 7"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(279, 179)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(48, 13)
        Me.Label41.TabIndex = 43
        Me.Label41.Text = "Outupt 6"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(279, 153)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(48, 13)
        Me.Label40.TabIndex = 42
        Me.Label40.Text = "Outupt 5"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(279, 127)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(48, 13)
        Me.Label39.TabIndex = 41
        Me.Label39.Text = "Outupt 4"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(279, 101)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(48, 13)
        Me.Label38.TabIndex = 40
        Me.Label38.Text = "Outupt 3"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(279, 75)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(48, 13)
        Me.Label37.TabIndex = 39
        Me.Label37.Tag = "0"
        Me.Label37.Text = "Outupt 2"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(279, 49)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(48, 13)
        Me.Label36.TabIndex = 38
        Me.Label36.Text = "Outupt 1"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label35.Location = New System.Drawing.Point(314, 16)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(116, 16)
        Me.Label35.TabIndex = 37
        Me.Label35.Text = "Time of Outouts"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(411, 231)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(49, 13)
        Me.Label34.TabIndex = 36
        Me.Label34.Text = "Seconds"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(411, 205)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(49, 13)
        Me.Label33.TabIndex = 35
        Me.Label33.Text = "Seconds"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(411, 179)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(49, 13)
        Me.Label32.TabIndex = 34
        Me.Label32.Text = "Seconds"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(411, 153)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(49, 13)
        Me.Label31.TabIndex = 33
        Me.Label31.Text = "Seconds"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(411, 127)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(49, 13)
        Me.Label30.TabIndex = 32
        Me.Label30.Text = "Seconds"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(411, 101)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(49, 13)
        Me.Label29.TabIndex = 31
        Me.Label29.Text = "Seconds"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(411, 75)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(49, 13)
        Me.Label28.TabIndex = 30
        Me.Label28.Text = "Seconds"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(411, 49)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(49, 13)
        Me.Label27.TabIndex = 29
        Me.Label27.Text = "Seconds"
        '
        'TextTimeOut7
        '
        Me.TextTimeOut7.BackColor = System.Drawing.SystemColors.Info
        Me.TextTimeOut7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextTimeOut7.Location = New System.Drawing.Point(334, 229)
        Me.TextTimeOut7.Name = "TextTimeOut7"
        Me.TextTimeOut7.Size = New System.Drawing.Size(71, 20)
        Me.TextTimeOut7.TabIndex = 28
        Me.TextTimeOut7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextTimeOut6
        '
        Me.TextTimeOut6.BackColor = System.Drawing.SystemColors.Info
        Me.TextTimeOut6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextTimeOut6.Location = New System.Drawing.Point(334, 203)
        Me.TextTimeOut6.Name = "TextTimeOut6"
        Me.TextTimeOut6.Size = New System.Drawing.Size(71, 20)
        Me.TextTimeOut6.TabIndex = 27
        Me.TextTimeOut6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextTimeOut5
        '
        Me.TextTimeOut5.BackColor = System.Drawing.SystemColors.Info
        Me.TextTimeOut5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextTimeOut5.Location = New System.Drawing.Point(334, 177)
        Me.TextTimeOut5.Name = "TextTimeOut5"
        Me.TextTimeOut5.Size = New System.Drawing.Size(71, 20)
        Me.TextTimeOut5.TabIndex = 26
        Me.TextTimeOut5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextTimeOut4
        '
        Me.TextTimeOut4.BackColor = System.Drawing.SystemColors.Info
        Me.TextTimeOut4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextTimeOut4.Location = New System.Drawing.Point(334, 151)
        Me.TextTimeOut4.Name = "TextTimeOut4"
        Me.TextTimeOut4.Size = New System.Drawing.Size(71, 20)
        Me.TextTimeOut4.TabIndex = 25
        Me.TextTimeOut4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextTimeOut3
        '
        Me.TextTimeOut3.BackColor = System.Drawing.SystemColors.Info
        Me.TextTimeOut3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextTimeOut3.Location = New System.Drawing.Point(334, 125)
        Me.TextTimeOut3.Name = "TextTimeOut3"
        Me.TextTimeOut3.Size = New System.Drawing.Size(71, 20)
        Me.TextTimeOut3.TabIndex = 24
        Me.TextTimeOut3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextTimeOut2
        '
        Me.TextTimeOut2.BackColor = System.Drawing.SystemColors.Info
        Me.TextTimeOut2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextTimeOut2.Location = New System.Drawing.Point(334, 99)
        Me.TextTimeOut2.Name = "TextTimeOut2"
        Me.TextTimeOut2.Size = New System.Drawing.Size(71, 20)
        Me.TextTimeOut2.TabIndex = 23
        Me.TextTimeOut2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextTimeOut1
        '
        Me.TextTimeOut1.BackColor = System.Drawing.SystemColors.Info
        Me.TextTimeOut1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextTimeOut1.Location = New System.Drawing.Point(334, 73)
        Me.TextTimeOut1.Name = "TextTimeOut1"
        Me.TextTimeOut1.Size = New System.Drawing.Size(71, 20)
        Me.TextTimeOut1.TabIndex = 22
        Me.TextTimeOut1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextTimeOut0
        '
        Me.TextTimeOut0.BackColor = System.Drawing.SystemColors.Info
        Me.TextTimeOut0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextTimeOut0.Location = New System.Drawing.Point(334, 47)
        Me.TextTimeOut0.Name = "TextTimeOut0"
        Me.TextTimeOut0.Size = New System.Drawing.Size(71, 20)
        Me.TextTimeOut0.TabIndex = 21
        Me.TextTimeOut0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ImportUsers
        '
        Me.ImportUsers.Controls.Add(Me.ProgressBarRecord)
        Me.ImportUsers.Controls.Add(Me.ListBoxImport)
        Me.ImportUsers.Controls.Add(Me.ImportButton)
        Me.ImportUsers.Controls.Add(Me.ImportFileTextBox)
        Me.ImportUsers.Controls.Add(Me.Button1)
        Me.ImportUsers.Location = New System.Drawing.Point(4, 22)
        Me.ImportUsers.Name = "ImportUsers"
        Me.ImportUsers.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ImportUsers.Size = New System.Drawing.Size(496, 300)
        Me.ImportUsers.TabIndex = 5
        Me.ImportUsers.Text = "Import Users"
        Me.ImportUsers.UseVisualStyleBackColor = True
        '
        'ProgressBarRecord
        '
        Me.ProgressBarRecord.Location = New System.Drawing.Point(17, 265)
        Me.ProgressBarRecord.Name = "ProgressBarRecord"
        Me.ProgressBarRecord.Size = New System.Drawing.Size(326, 24)
        Me.ProgressBarRecord.TabIndex = 22
        '
        'ListBoxImport
        '
        Me.ListBoxImport.FormattingEnabled = True
        Me.ListBoxImport.HorizontalScrollbar = True
        Me.ListBoxImport.Location = New System.Drawing.Point(17, 47)
        Me.ListBoxImport.Name = "ListBoxImport"
        Me.ListBoxImport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListBoxImport.Size = New System.Drawing.Size(467, 212)
        Me.ListBoxImport.TabIndex = 21
        '
        'ImportButton
        '
        Me.ImportButton.Location = New System.Drawing.Point(349, 265)
        Me.ImportButton.Name = "ImportButton"
        Me.ImportButton.Size = New System.Drawing.Size(135, 24)
        Me.ImportButton.TabIndex = 2
        Me.ImportButton.Text = "Import"
        Me.ImportButton.UseVisualStyleBackColor = True
        '
        'ImportFileTextBox
        '
        Me.ImportFileTextBox.Location = New System.Drawing.Point(64, 21)
        Me.ImportFileTextBox.Name = "ImportFileTextBox"
        Me.ImportFileTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ImportFileTextBox.Size = New System.Drawing.Size(420, 20)
        Me.ImportFileTextBox.TabIndex = 1
        Me.ImportFileTextBox.Text = "-"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(17, 21)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(41, 20)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "File"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'FrmPointOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(529, 387)
        Me.Controls.Add(Me.Tabs)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Name = "FrmPointOptions"
        Me.Text = "Point Otpions"
        Me.TabProducts.ResumeLayout(False)
        Me.TabProducts.PerformLayout()
        Me.Tabs.ResumeLayout(False)
        Me.TabBonus.ResumeLayout(False)
        Me.TabBonus.PerformLayout()
        Me.TabUsers.ResumeLayout(False)
        Me.TabUsers.PerformLayout()
        Me.TabPrinter.ResumeLayout(False)
        Me.TabPrinter.PerformLayout()
        Me.TabOutputs.ResumeLayout(False)
        Me.TabOutputs.PerformLayout()
        Me.ImportUsers.ResumeLayout(False)
        Me.ImportUsers.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents Tabs As System.Windows.Forms.TabControl
    Friend WithEvents TabBonus As System.Windows.Forms.TabPage
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Points5 As System.Windows.Forms.TextBox
    Friend WithEvents Points6 As System.Windows.Forms.TextBox
    Friend WithEvents Points7 As System.Windows.Forms.TextBox
    Friend WithEvents Points10 As System.Windows.Forms.TextBox
    Friend WithEvents Points9 As System.Windows.Forms.TextBox
    Friend WithEvents Points8 As System.Windows.Forms.TextBox
    Friend WithEvents Points4 As System.Windows.Forms.TextBox
    Friend WithEvents Points3 As System.Windows.Forms.TextBox
    Friend WithEvents Points2 As System.Windows.Forms.TextBox
    Friend WithEvents Points1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelProduct1 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Text_Prize5 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Prize4 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Prize3 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Prize2 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Prize1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Bonus As System.Windows.Forms.TextBox
    Friend WithEvents TabProducts As System.Windows.Forms.TabPage
    Friend WithEvents Price_lit10 As System.Windows.Forms.TextBox
    Friend WithEvents Price_lit9 As System.Windows.Forms.TextBox
    Friend WithEvents Price_lit8 As System.Windows.Forms.TextBox
    Friend WithEvents Price_lit7 As System.Windows.Forms.TextBox
    Friend WithEvents Price_lit6 As System.Windows.Forms.TextBox
    Friend WithEvents Price_lit5 As System.Windows.Forms.TextBox
    Friend WithEvents Price_lit4 As System.Windows.Forms.TextBox
    Friend WithEvents Price_lit3 As System.Windows.Forms.TextBox
    Friend WithEvents Price_lit2 As System.Windows.Forms.TextBox
    Friend WithEvents Price_lit1 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBox_percent As System.Windows.Forms.TextBox
    Friend WithEvents TabUsers As System.Windows.Forms.TabPage
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TextBox_User5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_User4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_User3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_User2 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TextBox_User1 As System.Windows.Forms.TextBox
    Friend WithEvents UserName5 As System.Windows.Forms.TextBox
    Friend WithEvents UserName4 As System.Windows.Forms.TextBox
    Friend WithEvents UserName3 As System.Windows.Forms.TextBox
    Friend WithEvents UserName2 As System.Windows.Forms.TextBox
    Friend WithEvents UserName1 As System.Windows.Forms.TextBox
    Friend WithEvents TabPrinter As System.Windows.Forms.TabPage
    Friend WithEvents ComboEncoding As System.Windows.Forms.ComboBox
    Friend WithEvents CheckPrintAlways As System.Windows.Forms.CheckBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCompany As System.Windows.Forms.TextBox
    Friend WithEvents TabOutputs As System.Windows.Forms.TabPage
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TextTimeOut7 As System.Windows.Forms.TextBox
    Friend WithEvents TextTimeOut6 As System.Windows.Forms.TextBox
    Friend WithEvents TextTimeOut5 As System.Windows.Forms.TextBox
    Friend WithEvents TextTimeOut4 As System.Windows.Forms.TextBox
    Friend WithEvents TextTimeOut3 As System.Windows.Forms.TextBox
    Friend WithEvents TextTimeOut2 As System.Windows.Forms.TextBox
    Friend WithEvents TextTimeOut1 As System.Windows.Forms.TextBox
    Friend WithEvents TextTimeOut0 As System.Windows.Forms.TextBox
    Friend WithEvents ImportUsers As System.Windows.Forms.TabPage
    Friend WithEvents ImportFileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ImportButton As System.Windows.Forms.Button
    Friend WithEvents ListBoxImport As System.Windows.Forms.ListBox
    Friend WithEvents ProgressBarRecord As System.Windows.Forms.ProgressBar
End Class
