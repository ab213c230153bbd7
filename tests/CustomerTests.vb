Imports System.IO

Public Class CustomerTests

    <Fact>
    Public Sub NewRegistrationSavesTheCustomerAndRefusesAKnownCard()
        ' Register returns the log line for the new card. The line starts with "[Customer] AA |"
        ' and has the RFID between bars, followed by two spaces and the full name. Other tests
        ' search Main.ListBox1 for this same shape.
        Dim line As String = Register("REG0000001", "Nikos", "Papas", "IKA-1234")
        Assert.StartsWith("[Customer] AA |", line)
        Assert.Contains("|REG0000001|  Nikos Papas", line)
        Assert.Equal("IKA-1234", Customer("REG0000001").CarNumber)

        ' Here OnUi returns the texts of the message boxes raised inside the block, so the refused
        ' registration is checked by its single message.
        Dim messages As List(Of String) = OnUi(Sub()
                                                   Main.NewRegistrationToolStripMenuItem.PerformClick()
                                                   ' The RFID repeats the card registered above, with a
                                                   ' different first name, so the duplicate check is
                                                   ' hit.
                                                   Forms.FrmNewRegistration.TextBox_RFID.Text = "REG0000001"
                                                   Forms.FrmNewRegistration.TextBox_FirstName.Text = "Other"
                                                   Forms.FrmNewRegistration.Register.PerformClick()
                                               End Sub)
        Assert.Equal({"Ο κωδικός RFID υπάρχει ήδη..."}, messages)
        ' The stored first name is still the original one, which shows that the refused
        ' registration wrote nothing.
        Assert.Equal("Nikos", Customer("REG0000001").Name)
    End Sub

    <Fact>
    Public Sub FindCustomerListsTheMatchAndSaysWhenThereIsNone()
        Register("FND0000001", "Eleni", "Vlachou")
        Dim messages As List(Of String) = OnUi(Sub()
                                                   Main.FindCustomerToolStripMenuItem.PerformClick()
                                                   ' The RFID box is emptied so that only the surname
                                                   ' is filled in for the search.
                                                   Forms.FrmSearchCustomer.TextBox_RFID.Text = ""
                                                   Forms.FrmSearchCustomer.TextBox_Surname.Text = "Vlachou"
                                                   Forms.FrmSearchCustomer.Search.PerformClick()
                                               End Sub)
        ' A match raises no message box; the found customer is written to the main window's list,
        ' not to the search form.
        Assert.Empty(messages)
        Assert.Contains(OnUi(Function() Lines(Main.ListBox1)), Function(l) l.Contains("|FND0000001|  Eleni Vlachou"))

        ' The search form is still open from the first block, so this second search reuses it and
        ' then closes it.
        messages = OnUi(Sub()
                            Forms.FrmSearchCustomer.TextBox_Surname.Text = "Nobody"
                            Forms.FrmSearchCustomer.Search.PerformClick()
                            Forms.FrmSearchCustomer.Close()
                        End Sub)
        Assert.Equal({"Δεν υπάρχουν εγγραφές με αυτά τα στοιχεία."}, messages)
        ' The typed surname is stored in the Search_Surname setting even when the search found
        ' nothing.
        Assert.True(SettingIs("Search_Surname", "Nobody"))
    End Sub

    <Fact>
    Public Sub PointOptionsSaveTheSettingsAndTheOperatorCards()
        OnUi(Sub()
                 Main.PointOptionsToolStripMenuItem.PerformClick()
                 With Forms.FrmPointOptions
                     .TextBox1.Text = "Diesel"
                     .Points1.Text = "2"
                     .Price_lit1.Text = "1"
                     ' An empty Points2 box is saved as "0", not as an empty setting.
                     .Points2.Text = ""
                     .TextBox_Bonus.Text = "100"
                     ' The first operator's card and name go to index 0 of Main.RFID_user and
                     ' Main.Name_user. Both are read back on the UI thread.
                     .TextBox_User1.Text = "OPERATOR01"
                     .UserName1.Text = "Maria"
                     .ButtonSave.PerformClick()
                 End With
             End Sub)
        Assert.True(SettingIs("Product1", "Diesel"))
        Assert.True(SettingIs("Points2", "0"))
        Assert.Equal("OPERATOR01", OnUi(Function() Main.RFID_user(0)))
        Assert.Equal("Maria", OnUi(Function() Main.Name_user(0)))
    End Sub

    <Fact>
    Public Sub ImportReadsASemicolonFileAndRecordsNewCards()
        Register("IMP0000001", "Known", "Card")
        Dim file As String = Path.GetFullPath("customers.csv")
        ' Each row puts the name in field 1, the surname in field 2, the address in field 6, the
        ' car as "CAR-" plus the name in field 11, and the card in field 14, matching the header's
        ' column order.
        Dim row As Func(Of String, String, String, String) = Function(name, surname, card) _
            "1;" & name & ";" & surname & ";;;;Odos 1;;;;;CAR-" & name & ";;;" & card & ";"
        ' The file has three data rows: a new card, the card registered above, and a card of only
        ' five characters.
        IO.File.WriteAllText(file, "No;Name;Surname;A;B;C;Address;D;E;F;G;Car;H;I;RFID;" & vbLf &
                             row("Giorgos", "Import", "IMP0000002") & vbLf & row("Known", "Card", "IMP0000001") & vbLf &
                             row("Short", "Card", "IMP01") & vbLf)
        Dim messages As New List(Of String)
        Dim listed As List(Of String) = Nothing
        ' Each run opens the import tab and answers the confirmation box with Yes through OnUi's
        ' second argument. It then keeps the import list's lines and closes the form, so it can be
        ' run again for the second file.
        Dim import As Action = Sub()
                                   OnUi(Sub()
                                            Main.PointOptionsToolStripMenuItem.PerformClick()
                                            Forms.FrmPointOptions.Tabs.SelectedTab = Forms.FrmPointOptions.ImportUsers
                                            Forms.FrmPointOptions.ImportFileTextBox.Text = file
                                            messages = OnUi(Sub() Forms.FrmPointOptions.ImportButton.PerformClick(), DialogResult.Yes)
                                            listed = Lines(Forms.FrmPointOptions.ListBoxImport)
                                            Forms.FrmPointOptions.Close()
                                        End Sub)
                               End Sub
        import()
        ' The count covers all three data rows but not the header, and it is reported before any
        ' row is checked.
        Assert.Equal({"Successfully inserted 3 lines" & vbCrLf & "Would you like to record in the DB? "}, messages)
        Assert.Contains("The code RFID:IMP0000001 already exist...", listed)
        ' The five-character card is reported as an empty RFID and is not stored.
        Assert.Contains("Empty RFID of Short is not allowed...", listed)
        ' Three rows minus the already known card and the short card leave one record.
        Assert.Equal("Total records: 1", listed.Last)
        Dim imported As structCustomers = Customer("IMP0000002")
        ' The address and car number come from fields 6 and 11 of the row.
        Assert.Equal({"Giorgos", "Import", "Odos 1", "CAR-Giorgos"}, {imported.Name, imported.Surname, imported.Address, imported.CarNumber})

        'The RFID as the header's last field, and a last line with no newline after it
        IO.File.WriteAllText(file, "No;Name;Surname;A;B;C;Address;D;E;F;G;Car;H;I;RFID" & vbLf &
                             row("Maria", "Last", "IMP0000003").TrimEnd(";"c) & vbLf & row("Petros", "Last", "IMP0000004").TrimEnd(";"c))
        ' In this file the header ends at RFID with no trailing semicolon, and the last row has no
        ' line feed. Both rows must still be counted and stored.
        import()
        Assert.Equal({"Successfully inserted 2 lines" & vbCrLf & "Would you like to record in the DB? "}, messages)
        Assert.Equal("Total records: 2", listed.Last)
        Assert.Equal({"Maria", "Petros"}, {Customer("IMP0000003").Name, Customer("IMP0000004").Name})
    End Sub

    <Fact>
    Public Sub CompatibilitySavesEachOptionAndShowsItAgain()
        OnUi(Sub()
                 Main.CompatibilityToolStripMenuItem.PerformClick()
                 Forms.FrmCompatibility.CheckCRC.Checked = True
                 Forms.FrmCompatibility.USB_CheckBox.Checked = True
                 Forms.FrmCompatibility.Button1.PerformClick()
             End Sub)
        ' Saving stores each ticked box under a setting of its own name, with the text "True".
        Assert.True(SettingIs("USB_CheckBox", "True"))
        Assert.True(SettingIs("CheckCRC", "True"))
        ' Reopening the dialog must tick the box from the stored setting, and saving it unchanged
        ' must keep "True".
        OnUi(Sub()
                 Main.CompatibilityToolStripMenuItem.PerformClick()
                 Assert.True(Forms.FrmCompatibility.USB_CheckBox.Checked)
                 Forms.FrmCompatibility.Button1.PerformClick()
             End Sub)
        Assert.True(SettingIs("USB_CheckBox", "True"))
    End Sub

    <Fact>
    Public Sub BackupOnCloseCopiesTheDatabase()
        Dim backup As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "/Seltatro/_bup/Customers.db"
        Setting("RadioElvis", "False")
        ' Any earlier backup is deleted so the check below can only pass on a copy made by this
        ' close.
        If IO.File.Exists(backup) Then IO.File.Delete(backup)
        ' A separate FrmBonus_point is created and shown on the UI thread. It is then closed
        ' through its own menu item, which is the step that makes the copy.
        Dim closing As FrmBonus_point = OnUi(Function() New FrmBonus_point)
        OnUi(Sub() closing.Show())
        OnUi(Sub() closing.CloseToolStripMenuItem.PerformClick())
        Assert.True(IO.File.Exists(backup))
        ' The backup having the same length as the live database shows that the whole file was
        ' copied.
        Assert.Equal(New FileInfo("c:\bonus_point\MyDB\Customers.db").Length, New FileInfo(backup).Length)
    End Sub

End Class
