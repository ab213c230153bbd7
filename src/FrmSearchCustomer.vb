''' <summary>
''' Lets the user search customers by RFID, first name or surname in the Customers database and
''' lists the matches in the main form's list box. Get_Settings refills the text boxes from the
''' values Search_Click last saved under the Bonus_point StartUp settings, so earlier search terms
''' reappear. Cancel_Click drops the database object and disposes the form.
''' </summary>
Public Class FrmSearchCustomer
    Dim MyDB As New dbManagement("c:\bonus_point\MyDB\Customers.db;")
    Public Sub Get_Settings()

        Me.TextBox_RFID.Text = GetSetting("Bonus_point", "StartUp", "Search_RFID", "")
        Me.TextBox_FirstName.Text = GetSetting("Bonus_point", "StartUp", "Search_FirstName", "")
        Me.TextBox_Surname.Text = GetSetting("Bonus_point", "StartUp", "Search_Surname", "")
        Me.TextBox_Phone.Text = GetSetting("Bonus_point", "StartUp", "Search_Phone", "")
        Me.TextBox_Address.Text = GetSetting("Bonus_point", "StartUp", "Search_Address", "")
        Me.TextBox_Email.Text = GetSetting("Bonus_point", "StartUp", "Search_Email", "")

    End Sub

    Public Sub Search_Click(sender As System.Object, e As System.EventArgs) Handles Search.Click

        If Not CheckExpiration() Then Exit Sub

        ' All six fields are saved before searching, including phone, address and email, which the
        ' filter below does not use.
        SaveSetting("Bonus_point", "StartUp", "Search_RFID", Me.TextBox_RFID.Text)
        SaveSetting("Bonus_point", "StartUp", "Search_FirstName", Me.TextBox_FirstName.Text)
        SaveSetting("Bonus_point", "StartUp", "Search_Surname", Me.TextBox_Surname.Text)
        SaveSetting("Bonus_point", "StartUp", "Search_Phone", Me.TextBox_Phone.Text)
        SaveSetting("Bonus_point", "StartUp", "Search_Address", Me.TextBox_Address.Text)
        SaveSetting("Bonus_point", "StartUp", "Search_Email", Me.TextBox_Email.Text)

        Dim myCustList As New List(Of structCustomers)
        Dim TextToSearch As String = ""

        ' Each non-empty field replaces the whole clause, so only the last filled one counts: with
        ' RFID and Surname both filled the clause is WHERE Surname='...'. Doubling single quotes
        ' keeps the typed text inside the SQL string literal.
        If Not (Me.TextBox_RFID.Text = "") Then
            TextToSearch = "WHERE RFID='" & Replace(Me.TextBox_RFID.Text, "'", "''") & "'"
        End If

        If Not (Me.TextBox_FirstName.Text = "") Then
            TextToSearch = "WHERE Name='" & Replace(Me.TextBox_FirstName.Text, "'", "''") & "'"
        End If

        If Not (Me.TextBox_Surname.Text = "") Then
            TextToSearch = "WHERE Surname='" & Replace(Me.TextBox_Surname.Text, "'", "''") & "'"
        End If

        MyDB.GetFromCustomers(TextToSearch, myCustList)

        If myCustList.Count > 0 Then

            FrmBonus_point.ListBox1.Items.Clear()

            ' Each row reads like [Customer] AA |7|ABC|  Name Surname  -   Points |120. The list
            ' is cleared only when there are matches, so a search with no results leaves the
            ' earlier rows in place.
            For i As Integer = 1 To myCustList.Count
                FrmBonus_point.ListBox1.Items.Add("[Customer] AA |" & myCustList(i - 1).AA & "|" & myCustList(i - 1).RFID & "|  " & myCustList(i - 1).Name & " " & myCustList(i - 1).Surname & "  -   Points |" & myCustList(i - 1).Bonus)
            Next

        Else
            MsgBox("Δεν υπάρχουν εγγραφές με αυτά τα στοιχεία.", MsgBoxStyle.Information, "ΑΠΟΘΗΚΕΥΣΗ")
            Exit Sub
        End If

    End Sub

    Private Sub Cancel_Click(sender As System.Object, e As System.EventArgs) Handles Cancel.Click

        MyDB = Nothing
        Me.Dispose()

    End Sub


End Class
