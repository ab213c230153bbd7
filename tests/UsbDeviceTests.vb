Imports System.Drawing

Public Class UsbDeviceTests

    ''' <summary>
    ''' One terminal device is shared by every test in this class. Terminal creates it on first use.
    ''' </summary>
    Private Shared cardTerminal As Device

    Private Function Led(ByVal picture As PictureBox) As Color
        ' The LED colour is the pixel at (5, 5) of the picture box image: (0, 160, 0) for green
        ' and (200, 0, 0) for red.
        Return OnUi(Function() CType(picture.Image, Bitmap).GetPixel(5, 5))
    End Function

    'A terminal packet: 01 55 01, the header, ten data bytes and the CRC that Check_CRC expects
    Private Function Packet(ByVal header As Integer, ByVal data As String) As Byte()
        Return OnUi(Function()
                        ' For a keypad packet the body is 01 55 01 A5 followed by nine spaces and
                        ' the key code, which makes ten data bytes, the same size as a card.
                        Dim body As String = Chr(1) & "U" & Chr(1) & Chr(header) & data
                        ' The CRC is generated over two zero bytes followed by the body, then
                        ' appended high byte first. Chr and Asc keep one byte per character.
                        Dim crc As Integer = Main.Generate_CRC(Chr(0) & Chr(0) & body)
                        Return (body & Chr(crc >> 8) & Chr(crc And &HFF)).Select(Function(c) CByte(Asc(c))).ToArray
                    End Function)
    End Function

    'Connects the terminal once: with USB ticked in Compatibility, the program asks it and turns it green
    Private Function Terminal() As Device
        App.Start()
        ' The first call ticks USB in the settings and starts an answering device on TerminalPort.
        ' It then waits up to 20 seconds for Terminal_Pic1 to report Green.
        If cardTerminal Is Nothing Then
            Setting("USB_CheckBox", "True")
            cardTerminal = New Device(TerminalPort, terminal:=True)
            Assert.True(Eventually(Function() Main.Terminal_Pic1.AccessibleDescription = "Green", 20))
        End If
        Return cardTerminal
    End Function

    Private Function Shows(ByVal screen As String, ByVal since As Integer, Optional ByVal seconds As Integer = 10) As Boolean
        ' Only screens from index since onward are searched, so an identical screen shown earlier
        ' cannot satisfy the wait.
        Return Eventually(Function() Terminal.Screens.Skip(since).Contains(screen), seconds)
    End Function

    Private Sub Card(ByVal rfid As String, ByVal screen As String)
        Dim since As Integer = Terminal.Screens.Count
        ' Header A0 carries the card's ten characters as the data bytes.
        Terminal.Send(Packet(&HA0, rfid))
        Assert.True(Shows(screen, since), String.Join(" / ", Terminal.Screens.Skip(since)))
        ' A 300 ms pause follows each card screen before the next packet is sent.
        Threading.Thread.Sleep(300)
    End Sub

    'A key of the keypad; the program may miss one (its workers share Receive_Type), so it is pressed again
    Private Sub Key(ByVal code As Integer, ByVal screen As String)
        Dim since As Integer = Terminal.Screens.Count
        For attempt As Integer = 1 To 3
            Terminal.Send(Packet(&HA5, Space(9) & Chr(code)))
            ' Each attempt waits up to 3 seconds. After three misses, the assert on the last
            ' screen fails and shows what was displayed.
            If Shows(screen, since, 3) Then
                Threading.Thread.Sleep(300)
                Return
            End If
        Next
        Assert.Equal(screen, Terminal.Screens.Last)
    End Sub

    <Fact>
    Public Sub DevicesTurnGreenWhenTheyAppearAndRedWhenTheyGo()
        App.Start()
        Using reader As New Device(ReaderPort)
            ' A device on ReaderPort turns the reader LED green. Disposing it at End Using closes
            ' the connection, which must set the disconnected status and turn the LED red.
            Assert.True(Eventually(Function() Led(Main.RFID_Pic) = Color.FromArgb(0, 160, 0)))
        End Using
        Assert.True(Eventually(Function() Main.ToolStripStatusLabel1.Text = "USB RFID disconnected..."))
        Assert.Equal(Color.FromArgb(200, 0, 0), Led(Main.RFID_Pic))
        Using reader As New Device(ReaderPort)
            Assert.True(Eventually(Function() Led(Main.RFID_Pic) = Color.FromArgb(0, 160, 0)))
        End Using
    End Sub

    <Fact>
    Public Sub UsbReaderListsTheCustomerTheOperatorOrOffersRegistration()
        Register("USB0000001", "Dimitra", "Kali")
        Setting("User2", "OPERATOR02")
        Setting("UserName2", "Giannis")
        ' Read_Users reloads the operator cards so the new User2 settings are known before any
        ' card is read.
        OnUi(Sub() Main.Read_Users())
        Using reader As New Device(ReaderPort)
            Assert.True(Eventually(AddressOf reader.Connected))
            Threading.Thread.Sleep(500)
            ' The USB reader sends the card as bare ASCII with no header or CRC. A known customer
            ' is logged, an operator card logs the operator line, and an unknown card opens the
            ' registration form with the card filled in.
            reader.Send(System.Text.Encoding.ASCII.GetBytes("USB0000001"))
            Assert.True(Eventually(Function() Lines(Main.ListBox1).Any(Function(l) l.Contains("|USB0000001|  Dimitra Kali"))))
            reader.Send(System.Text.Encoding.ASCII.GetBytes("OPERATOR02"))
            Assert.True(Eventually(Function() Lines(Main.ListBox1).Contains("User1 / RFID: OPERATOR02 / Giannis")))
            reader.Send(System.Text.Encoding.ASCII.GetBytes("NEWCARD001"))
            Assert.True(Eventually(Function() Forms.FrmNewRegistration.Visible AndAlso Forms.FrmNewRegistration.TextBox_RFID.Text = "NEWCARD001"))
            OnUi(Sub() Forms.FrmNewRegistration.Close())
        End Using
    End Sub

    <Fact>
    Public Sub PurchaseAtTheTerminalAddsPointsAndPrintsTheTicket()
        Register("BUY0000001", "Eva", "Pappa")
        SavePermissions("BUY0000001", reader2:=True)
        Dim before As structCustomers = Customer("BUY0000001")
        ' The car number is changed and written before the purchase, so the test can check that
        ' the purchase keeps it.
        before.CarNumber = "XYZ-9876"
        Dim db As New dbManagement("c:\bonus_point\MyDB\Customers.db;")
        db.AddRecordCustomers(before)
        Setting("Product1", "Diesel")
        ' With 20 points and a price of 2 per litre, 20 litres give 400 points and an amount of
        ' 40. Bonus 100000 is far above any points reached here.
        Setting("Points1", "20")
        Setting("Price_lit1", "2")
        Setting("Bonus", "100000")
        ' The 200 dashes make the ticket longer than 255 characters, so its length needs both
        ' length bytes.
        Setting("TextBoxCompany", "Petrol Athens " & New String("-"c, 200))
        ' Tickets printed before this test are counted so that only the new one is checked.
        Dim printed As Integer = Terminal.Packets(&HA5).Count

        Register("BUY0000002", "Other", "Reader")
        SavePermissions("BUY0000002", reader2:=True)

        ' The card shows the customer's first name and surname as the two display lines.
        Card("BUY0000001", "EVA|PAPPA")
        Assert.True(Shows("CHOOSE PRODUCT|PRESS KEY 0~9", Terminal.Screens.Count - 1))
        Key(1, "DIESEL|LITERS:")
        'A network reader's card while the terminal waits for the liters: the purchase stays Eva's
        Using gate As New Net.Sockets.TcpClient("127.0.0.1", 1001)
            Dim card() As Byte = System.Text.Encoding.UTF8.GetBytes("<RFID><Key>BUY0000002</Key><Reader>2</Reader><Time>10:00</Time></RFID>")
            gate.GetStream.Write(card, 0, card.Length)
            Assert.True(Eventually(Function() Lines(Main.ListBox1).Any(Function(l) l.Contains("|BUY0000002|  Other Reader"))))
        End Using
        ' Digits are appended to the litres: 2 and then 0 give 20.
        Key(2, "DIESEL|LITERS: 2")
        Key(0, "DIESEL|LITERS: 20")
        ' Key &H13 books the purchase: 20 litres × 20 points = 400.
        Key(&H13, "SAVED|BONUS: 400")
        Assert.True(Shows("TERMINAL|READY!", Terminal.Screens.Count - 1))
        Setting("TextBoxCompany", "Company Info")

        Assert.True(Eventually(Function() Lines(Main.ListBox1).Any(Function(l) l.StartsWith("Pappa Eva at: ") AndAlso l.EndsWith(" --> got bonus: 400"))))
        Dim bought As structCustomers = Customer("BUY0000001")
        ' An amount of 40 is 20 litres at a price of 2.
        Assert.Equal({"400", "20", "40"}, {bought.Bonus, CStr(bought.Liters), CStr(bought.Amount)})
        ' The car number and outputs are the same as before the purchase.
        Assert.Equal({"XYZ-9876", before.Outputs}, {bought.CarNumber, bought.Outputs})
        Assert.Equal(printed + 1, Terminal.Packets(&HA5).Count)
        'A ticket over 255 characters: its two length bytes, high byte first, count what follows up to the 04
        Dim ticket As String = Terminal.Packets(&HA5).Last
        Assert.Contains("400", ticket)
        ' For example, a 300-character ticket has length bytes 1 and 41, since 256 + 41 = 297 =
        ' 300 − 3.
        Assert.Equal(ticket.Length - 3, AscW(ticket(0)) * 256 + AscW(ticket(1)))
        Assert.True(ticket.Length > 258 AndAlso AscW(ticket(0)) > 0)
        ' The gate's customer, carded during the purchase, still has 0 points.
        Assert.Equal("0", Customer("BUY0000002").Bonus)

        'Enter before any liters digit books none; a product key that was never set up gives no points
        For Each product As Integer In {1, 0}
            Card("BUY0000001", "EVA|PAPPA")
            Assert.True(Shows("CHOOSE PRODUCT|PRESS KEY 0~9", Terminal.Screens.Count - 1))
            Key(product, If(product = 1, "DIESEL|LITERS:", "NOTHING..|LITERS:"))
            If product = 0 Then Key(5, "NOTHING..|LITERS: 5")
            Key(&H13, "SAVED|BONUS: 400")
            Assert.True(Shows("TERMINAL|READY!", Terminal.Screens.Count - 1))
        Next
        Assert.Equal({"400", "25"}, {Customer("BUY0000001").Bonus, CStr(Customer("BUY0000001").Liters)})
    End Sub

    <Fact>
    Public Sub TotalKeyShowsThePointsOrPaysTheBonusAfterTheOperatorsEnter()
        Register("WIN0000001", "Lena", "Stavrou")
        ' Records 450 points with nothing paid.
        OnUi(Sub() Main.Record_bonus(Customer("WIN0000001").AA, 450, 0, "", ""))
        ' With Bonus at 1000, above the 450 points held, key &HD only shows the total.
        Setting("Bonus", "1000")
        Card("WIN0000001", "LENA|STAVROU")
        Assert.True(Shows("CHOOSE PRODUCT|PRESS KEY 0~9", Terminal.Screens.Count - 1))
        Key(&HD, "TOTAL BONUS|450 POINTS")

        ' With Bonus at 300, at or below the 450 points held, &HD offers the win and then waits
        ' for the operator's key.
        Setting("Bonus", "300")
        Card("WIN0000001", "LENA|STAVROU")
        Assert.True(Shows("CHOOSE PRODUCT|PRESS KEY 0~9", Terminal.Screens.Count - 1))
        Key(&HD, ChrW(6) & "WIN BONUS 450|INSERT USER KEY")
        Dim printed As Integer = Terminal.Packets(&HA5).Count
        Key(&H13, "PAID 100 POINTS|SAVING...")
        ' Paying 300 of 450 leaves 150. A payment ticket is printed, and the payment is stored
        ' under the customer's name with PaidBonus 300.
        Assert.Equal("150", Customer("WIN0000001").Bonus)
        Assert.Equal(printed + 1, Terminal.Packets(&HA5).Count)
        Assert.Equal("Lena Stavrou", Payments("WIN0000001").Single(Function(p) p.PaidBonus = 300).CustomerName)
    End Sub

    <Fact>
    Public Sub LockedTerminalOpensOnlyForAnOperatorCard()
        Register("LCK0000001", "Maro", "Kosta")
        Setting("User3", "OPERATOR03")
        Setting("UserName3", "Takis")
        OnUi(Sub() Main.Read_Users())
        ' The shared terminal is connected before the lock is switched on.
        Terminal()
        OnUi(Sub()
                 Main.CompatibilityToolStripMenuItem.PerformClick()
                 Forms.FrmCompatibility.CheckTerminalLock.Checked = True
                 Forms.FrmCompatibility.Button1.PerformClick()
             End Sub)
        ' With the lock ticked, a customer card only shows LOCKED, and the terminal then returns
        ' to READY.
        Card("LCK0000001", "TERMINAL|LOCKED...")
        Assert.True(Shows("TERMINAL|READY!", Terminal.Screens.Count - 1))
        ' An operator card unlocks the terminal and becomes Main.Current_User, under the name
        ' taken from the User3 settings.
        Card("OPERATOR03", "USER UNLOCKED|OK!")
        Assert.Equal("Takis", OnUi(Function() Main.Current_User))
        Assert.True(Shows("TERMINAL|READY!", Terminal.Screens.Count - 1))
        ' Once the terminal is unlocked, the customer card is served normally.
        Card("LCK0000001", "MARO|KOSTA")
        OnUi(Sub()
                 Main.CompatibilityToolStripMenuItem.PerformClick()
                 Forms.FrmCompatibility.CheckTerminalLock.Checked = False
                 Forms.FrmCompatibility.Button1.PerformClick()
             End Sub)
        ' After the lock is turned off, key &HA brings the terminal back to READY.
        Key(&HA, "TERMINAL|READY!")
    End Sub

    <Fact>
    Public Sub TestPrintTurnsTheButtonGreenOnOkAndRedWithout()
        Dim tickets As Integer = Terminal.Packets(&HA5).Count
        ' The test print is made with Greek code page 1253; the setting is put back right after
        ' the click.
        Setting("ComboEncoding", "Greek Windows 1253")
        Assert.Equal(Color.SpringGreen, OnUi(Function()
                                                 Main.ButTerminalTestPrint.PerformClick()
                                                 Return Main.ButTerminalTestPrint.BackColor
                                             End Function))
        Setting("ComboEncoding", "Normal English")
        Assert.Contains("Testing Print", Terminal.Packets(&HA5)(tickets))
        ' Device decodes each byte as one Latin-1 character. So the expected Greek text is encoded
        ' with code page 1253 and decoded with 28591, which compares it byte for byte.
        Dim greek() As Byte = System.Text.Encoding.GetEncoding(1253).GetBytes("Δοκιμαστικη Εκτυπωση")
        Assert.Contains(System.Text.Encoding.GetEncoding(28591).GetString(greek), Terminal.Packets(&HA5)(tickets))
        ' With Answering off, the terminal sends no "OK!" and the button must turn red. Finally
        ' switches answering back on because the other tests share this terminal.
        Terminal.Answering = False
        Try
            Assert.Equal(Color.Red, OnUi(Function()
                                             Main.ButTerminalTestPrint.PerformClick()
                                             Return Main.ButTerminalTestPrint.BackColor
                                         End Function))
        Finally
            Terminal.Answering = True
        End Try
    End Sub

End Class
