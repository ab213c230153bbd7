Imports System.Data.SQLite


''' <summary>
''' Registers a new customer. Register first looks up the customer table for a row with the same
''' RFID and, if one exists, shows an error and closes the form without saving. Otherwise it builds
''' a customer record from the text boxes and adds it, then reports success or failure. Cancel and
''' the duplicate path both drop the database field before disposing the form.
''' </summary>
Public Class FrmNewRegistration

    Private MyDB As New dbManagement("c:\bonus_point\MyDB\Customers.db;")

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click

    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        MyDB = Nothing
        Me.Dispose()
    End Sub

    Private Sub Register_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Register.Click
        Dim SelectedCustomers As New List(Of structCustomers)
        ' Quotes are doubled so an RFID like A'1 becomes 'A''1' and stays inside the SQL literal.
        MyDB.GetFromCustomers("WHERE RFID='" + Replace(TextBox_RFID.Text, "'", "''") + "'", SelectedCustomers)
        If SelectedCustomers.Count > 0 Then
            MsgBox("Ο κωδικός RFID υπάρχει ήδη...", MsgBoxStyle.Critical, "ΣΦΑΛΜΑ")

            MyDB = Nothing
            Me.Dispose()
            Exit Sub
        End If

        Dim x As structCustomers
        x.AA = 0
        x.RecTime = TimeToUnix(Now)
        x.ChangeTime = TimeToUnix(Now)
        x.CarNumber = TextBox_CarNr.Text
        x.RFID = TextBox_RFID.Text
        x.Name = TextBox_FirstName.Text
        x.Surname = TextBox_Surname.Text
        x.Phone = TextBox_Phone.Text
        x.Address = TextBox_Address.Text
        x.Email = TextBox_Email.Text
        x.Notes = "Just registered"
        ' The form stays open after either message.
        If MyDB.AddRecordCustomers(x) Then
            MsgBox("Τα δεδομένα αποθηκεύτηκαν με επιτυχία", MsgBoxStyle.Information, "ΑΠΟΘΗΚΕΥΣΗ")
        Else
            MsgBox("Τα δεδομένα δεν αποθηκεύτηκαν", MsgBoxStyle.Critical, "ΣΦΑΛΜΑ")
        End If

    End Sub
End Class
