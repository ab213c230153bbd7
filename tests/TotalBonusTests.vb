''' <summary>
''' Checks the total bonus dialog opened from the main menu. Opened takes every line of the payments
''' list plus the total label and then closes the dialog. The test reads the paid total, records two
''' payments, and expects two more lines and a total grown by their sum. For example, 100 paid of
''' 150 leaves 50, 120 paid of 130 leaves 10, and the total rises by 100 + 120 = 220.
''' </summary>
Public Class TotalBonusTests

    Private Function Opened() As String()
        Return OnUi(Function()
                        Main.TotalBonusToolStripMenuItem.PerformClick()
                        Dim shown As List(Of String) = Lines(Forms.FrmTotalBonus.ListBoxPayments)
                        shown.Add(Forms.FrmTotalBonus.LabelTotal.Text)
                        Forms.FrmTotalBonus.ButtonClose.PerformClick()
                        Return shown.ToArray
                    End Function)
    End Function

    <Fact>
    Public Sub ListsEveryPaymentAndTheTotalPaid()
        Register("TOT0000001", "Petros", "Alexiou")
        Register("TOT0000002", "Sofia", "Georgiou")
        Dim before() As String = Opened()
        ' The paid total is the number after the colon in the label's "Total paid points: N".
        Dim paidBefore As Integer = CInt(before.Last.Split(":"c)(1))

        OnUi(Sub()
                 Main.Record_bonus(Customer("TOT0000001").AA, 150, 100, "Maria", "Petros Alexiou")
                 Main.Record_bonus(Customer("TOT0000002").AA, 130, 120, "From PC", "Sofia Georgiou")
             End Sub)
        Dim after() As String = Opened()

        Assert.Equal(before.Length + 2, after.Length)
        Assert.Matches("^\d\d/\d\d/\d{4} \d\d:\d\d:\d\d \| Petros Alexiou \| Paid: 100 \| Remain: 50 \| User: Maria$", after(after.Length - 3))
        Assert.EndsWith("| Sofia Georgiou | Paid: 120 | Remain: 10 | User: From PC", after(after.Length - 2))
        Assert.Equal("Total paid points: " & (paidBefore + 220), after.Last)
    End Sub

End Class
