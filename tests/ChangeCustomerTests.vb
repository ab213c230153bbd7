''' <summary>
''' Drives the customer window through the main list. ClickCustomer searches for a card, clicks the
''' last list line with the given message-box answer, and returns the boxes that were shown. One
''' test checks that a bonus that has reached the Bonus setting is offered, is paid only on OK, and
''' is then recorded. The other checks that load_data reads the listed customer's permissions and
''' reports a line whose customer does not exist.
''' </summary>
Public Class ChangeCustomerTests

    Private Function ClickCustomer(ByVal card As String, ByVal answer As DialogResult) As List(Of String)
        Find(card)
        Return OnUi(Sub() ClickLine(Main.ListBox1, Main.ListBox1.Items.Count - 1), answer)
    End Function

    <Fact>
    Public Sub PaysTheBonusFromTheCustomerWindowOnlyWhenAskedAndReached()
        Register("PAY0000001", "Name", "Surname")
        Setting("Bonus", "100")
        ClickCustomer("PAY0000001", DialogResult.OK)
        OnUi(Sub()
                 Assert.Equal("Name", Forms.FrmChangeCustomer.TextBox_FirstName.Text)
                 Forms.FrmChangeCustomer.TextBoxBonus.Text = "120"
                 Forms.FrmChangeCustomer.ButtonChange.PerformClick()
             End Sub)
        Assert.Equal("120", Customer("PAY0000001").Bonus)

        ' Cancel declines the offer, so the stored bonus stays 120.
        Dim offered As List(Of String) = ClickCustomer("PAY0000001", DialogResult.Cancel)
        Assert.Equal({"This customer has 120points of bonus!" & vbLf & "Do you want to pay the Bonus?"}, offered)
        Assert.Equal("120", Customer("PAY0000001").Bonus)

        Dim paid As List(Of String) = ClickCustomer("PAY0000001", DialogResult.OK)
        ' paid(0) is the offer; 120 minus the 100 threshold leaves 20, so only one threshold's
        ' worth is paid.
        Assert.Equal("Payment of 100 points saved" & vbLf & "To customer Name Surname", paid(1))
        Assert.Equal("20", Customer("PAY0000001").Bonus)
        Dim payments As List(Of structDBTransaction) = App.Payments("PAY0000001")
        Assert.Equal({"Name Surname", "100", "20", "From PC"}, {payments.Single.CustomerName, CStr(payments.Single.PaidBonus), CStr(payments.Single.RemainBonus), payments.Single.User})

        ' With 20 left, below 100, clicking the customer shows no box at all.
        Assert.Empty(ClickCustomer("PAY0000001", DialogResult.OK))
        Assert.Equal("20", OnUi(Function() Forms.FrmChangeCustomer.TextBoxBonus.Text))
    End Sub

    <Fact>
    Public Sub LoadsTheListedCustomersPermissionsOrSaysTheLineIsGone()
        Register("CHG0000001", "Petros", "Load")
        SavePermissions("CHG0000001", reader2:=True)
        Setting("Bonus", "100")
        Find("CHG0000001")
        Dim messages As List(Of String) = OnUi(Sub()
                                                   Main.ListBox1.SelectedIndex = Main.ListBox1.Items.Count - 1
                                                   Forms.FrmChangeCustomer.Show()
                                                   Forms.FrmChangeCustomer.load_data()
                                                   Assert.True(Forms.FrmChangeCustomer.CheckReader2.Checked)
                                                   ' A line in the list's format whose AA 999999
                                                   ' matches no stored customer.
                                                   Main.ListBox1.SelectedIndex = Main.ListBox1.Items.Add("[Customer] AA |999999|GONE000001|  Gone Away  -   Points |0")
                                                   Forms.FrmChangeCustomer.load_data()
                                                   Forms.FrmChangeCustomer.Close()
                                               End Sub)
        Assert.Equal({"Σφάλμα ανάγνωσης..."}, messages)
    End Sub

End Class
