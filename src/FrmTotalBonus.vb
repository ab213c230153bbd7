''' <summary>
''' Lists every transaction record, read with an empty filter, as one line of date, customer, paid
''' and remaining points and user, and shows the sum of the paid points below the list.
''' </summary>
Public Class FrmTotalBonus

    Private MyDB As New dbManagement("c:\bonus_point\MyDB\Customers.db;")

    'Lists every bonus payment that Record_bonus wrote and the total of the paid points
    Private Sub FrmTotalBonus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Payments As New List(Of structDBTransaction)
        ' Starts at 0, so an empty table shows a total of 0.
        Dim TotalPaid As Integer = 0

        MyDB.GetFromDBTransaction("", Payments)
        ListBoxPayments.Items.Clear()
        For Each Payment As structDBTransaction In Payments
            ListBoxPayments.Items.Add(Format(UnixToTime(Payment.dbTime), "dd/MM/yyyy HH:mm:ss") & " | " & Payment.CustomerName &
                                      " | Paid: " & Payment.PaidBonus & " | Remain: " & Payment.RemainBonus & " | User: " & Payment.User)
            TotalPaid += Payment.PaidBonus
        Next
        LabelTotal.Text = "Total paid points: " & TotalPaid
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

End Class
