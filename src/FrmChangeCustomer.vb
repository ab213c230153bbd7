Imports System.IO
Imports System.Data.SQLite
Imports System.Text.RegularExpressions
Imports System.Xml.Serialization

''' <summary>
''' Edits one customer chosen in the main bonus form's list. load_data parses the selected list line
''' and offers to pay a bonus when the points reach the configured threshold. It then loads the
''' customer's row by AA and fills the text boxes and sixteen check boxes, whose states round-trip
''' as OutputData XML in the Outputs field. ButtonChange_Click rebuilds the record from the controls
''' and saves it. It relies on load_data having run first, because it reuses AA_int and the
''' record-time label that load_data set. The database handle is shared by loading and saving and is
''' released on cancel.
''' </summary>
Public Class FrmChangeCustomer

    Dim MyDB As New dbManagement("c:\bonus_point\MyDB\Customers.db;")
    Dim Met As Integer
    ''' <summary>
    ''' Key of the loaded customer, set in load_data and written back unchanged when saving.
    ''' </summary>
    Dim AA_int As Integer
    Dim Getdata As String

    ''' <summary>
    ''' Requires ListBox1 on the main form to have a selected item whose text is split by "|": index
    ''' 1 is AA, 2 is RFID, 3 starts with the name, and 4 holds the points.
    ''' </summary>
    Public Sub load_data()

        Dim i As Integer
        Dim RT As String = FrmBonus_point.ListBox1.SelectedItem.ToString
        ' Collapses runs of two or more whitespace characters to one space, so "12  |  AB" becomes
        ' "12 | AB" before the split.
        Dim regexp As New Regex("\s{2,}")
        RT = regexp.Replace(RT, " ")
        Dim words As String() = Split(RT, "|")

        ' Threshold read from the registry settings with a default of "0". With no stored setting,
        ' any customer with zero or more points gets the prompt.
        Dim BonusLiter As String = GetSetting("Bonus_point", "StartUp", "Bonus", "0")
        ' Val takes the leading number and skips the leading space, so " 150 " gives 150.
        i = Val(words(4))
        If words.Count >= 2 Then
            ' VB converts the setting text for the comparison, so a threshold of "100" with 150
            ' points shows the prompt.
            If i >= BonusLiter Then
                Beep()
                If MsgBox("This customer has " & words(4) & "points of bonus!" _
                          & vbLf & "Do you want to pay the Bonus?",
                         MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    ' The amount paid is the same setting as the threshold, not the customer's
                    ' whole point total.
                    Dim PaidBonus As Integer = GetSetting("Bonus_point", "StartUp", "Bonus", "0")
                    ' Takes the text before the first " - ", so "Name - X" yields "Name".
                    Dim NAME_Customer As String = Split(Trim(words(3)), " - ")(0)
                    If FrmBonus_point.Record_bonus(CInt(words(1)), CDec(words(4)), PaidBonus, "From PC", NAME_Customer) Then
                        MsgBox("Payment of " & BonusLiter & " points saved" & vbLf _
                               & "To customer " & NAME_Customer)
                        ' Clearing the main list removes the selection this form was opened from.
                        FrmBonus_point.ListBox1.Items.Clear()
                    Else
                        MsgBox("Problem of saving...")
                    End If
                End If
            End If

            Dim Keywords As String = "WHERE RFID='" & words(2) & "'"
            ' The row is looked up by AA only. CInt drops the padding spaces left after the split.
            Dim Keywords_Aa As String = "WHERE AA='" & CInt(words(1)) & "'"
            Dim BonusCustomers As New List(Of structCustomers)
            Dim Getdata As String
            AA_int = words(1)
            MyDB.GetFromCustomers(Keywords_Aa, BonusCustomers)
            ' If several rows share the AA, the last one is shown. With no rows Met is -1 and the
            ' Else branch exits before any index is used.
            Met = BonusCustomers.Count - 1
            If BonusCustomers.Count > 0 Then
                LabelAA.Text = "AA:" & BonusCustomers(Met).AA
                Label1Time.Text = UnixToTime(BonusCustomers(Met).RecTime)
                TextBox_RFID.Text = BonusCustomers(Met).RFID
                TextBox_FirstName.Text = BonusCustomers(Met).Name
                TextBox_Surname.Text = BonusCustomers(Met).Surname
                TextBox_Phone.Text = BonusCustomers(Met).Phone
                TextBox_Address.Text = BonusCustomers(Met).Address
                TextBox_Email.Text = BonusCustomers(Met).Email
                TextBoxBonus.Text = BonusCustomers(Met).Bonus
                TextBoxLiters.Text = BonusCustomers(Met).Liters
                TextBoxAmount.Text = BonusCustomers(Met).Amount
                TextBoxNotes.Text = BonusCustomers(Met).Notes
                Getdata = BonusCustomers(Met).Outputs


            Else
                ' Shows a critical error and leaves the form's fields as they were.
                MsgBox("Σφάλμα ανάγνωσης...", MsgBoxStyle.Critical, "ΣΦΑΛΜΑ")
                Exit Sub

            End If
            Dim serializer As XmlSerializer
            Dim reader As StringReader
            Dim deserializedOutputs As OutputData
            ' Turns the stored XML back into OutputData. This throws if the Outputs text is not
            ' valid OutputData XML.
            serializer = New XmlSerializer(GetType(OutputData))
            reader = New StringReader(Getdata)
            deserializedOutputs = serializer.Deserialize(reader)

            reader.Close()
            ' Array indices 0 to 7 map to check boxes 1 to 8, so each array must hold at least
            ' eight entries.
            CheckOutput1.Checked = deserializedOutputs.CheckOutputs(0)
            CheckOutput2.Checked = deserializedOutputs.CheckOutputs(1)
            CheckOutput3.Checked = deserializedOutputs.CheckOutputs(2)
            CheckOutput4.Checked = deserializedOutputs.CheckOutputs(3)
            CheckOutput5.Checked = deserializedOutputs.CheckOutputs(4)
            CheckOutput6.Checked = deserializedOutputs.CheckOutputs(5)
            CheckOutput7.Checked = deserializedOutputs.CheckOutputs(6)
            CheckOutput8.Checked = deserializedOutputs.CheckOutputs(7)

            CheckReader1.Checked = deserializedOutputs.CheckReaders(0)
            CheckReader2.Checked = deserializedOutputs.CheckReaders(1)
            CheckReader3.Checked = deserializedOutputs.CheckReaders(2)
            CheckReader4.Checked = deserializedOutputs.CheckReaders(3)
            CheckReader5.Checked = deserializedOutputs.CheckReaders(4)
            CheckReader6.Checked = deserializedOutputs.CheckReaders(5)
            CheckReader7.Checked = deserializedOutputs.CheckReaders(6)
            CheckReader8.Checked = deserializedOutputs.CheckReaders(7)

            Dim ReadText2 As String = Getdata
            Dim reader2 As StringReader
            reader2 = New StringReader(ReadText2)
            Dim deserializedOutputs2 As OutputData
            deserializedOutputs2 = serializer.Deserialize(reader2)
            reader2.Close()



        End If


    End Sub

    ''' <summary>
    ''' Builds a full customer record from the controls. AA and the original record time come from
    ''' what load_data loaded.
    ''' </summary>
    Private Sub ButtonChange_Click(sender As Object, e As EventArgs) Handles ButtonChange.Click
        Dim SetCustomers As New structCustomers

        Dim outdata As New OutputData
        outdata.CheckOutputs(0) = CheckOutput1.Checked
        outdata.CheckOutputs(1) = CheckOutput2.Checked
        outdata.CheckOutputs(2) = CheckOutput3.Checked
        outdata.CheckOutputs(3) = CheckOutput4.Checked
        outdata.CheckOutputs(4) = CheckOutput5.Checked
        outdata.CheckOutputs(5) = CheckOutput6.Checked
        outdata.CheckOutputs(6) = CheckOutput7.Checked
        outdata.CheckOutputs(7) = CheckOutput8.Checked

        outdata.CheckReaders(0) = CheckReader1.Checked
        outdata.CheckReaders(1) = CheckReader2.Checked
        outdata.CheckReaders(2) = CheckReader3.Checked
        outdata.CheckReaders(3) = CheckReader4.Checked
        outdata.CheckReaders(4) = CheckReader5.Checked
        outdata.CheckReaders(5) = CheckReader6.Checked
        outdata.CheckReaders(6) = CheckReader7.Checked
        outdata.CheckReaders(7) = CheckReader8.Checked

        ' An empty prefix and namespace keep the xsi and xsd declarations out of the stored XML.
        Dim ns As New XmlSerializerNamespaces
        ns.Add("", "")
        Dim serializer As New XmlSerializer(outdata.GetType())
        Dim writer As New StringWriter()
        serializer.Serialize(writer, outdata, ns)
        Dim getdata2 As String = writer.ToString
        writer.Close()


        SetCustomers.AA = AA_int
        ' Converts the displayed record time back to Unix time, so the original creation time
        ' survives the edit. ChangeTime is stamped with the current time.
        SetCustomers.RecTime = TimeToUnix(CDate(Label1Time.Text))
        SetCustomers.ChangeTime = TimeToUnix(Now)
        SetCustomers.RFID = TextBox_RFID.Text
        SetCustomers.Name = TextBox_FirstName.Text
        SetCustomers.Surname = TextBox_Surname.Text
        SetCustomers.Phone = TextBox_Phone.Text
        SetCustomers.Address = TextBox_Address.Text
        SetCustomers.Email = TextBox_Email.Text
        SetCustomers.Bonus = TextBoxBonus.Text
        SetCustomers.Liters = TextBoxLiters.Text
        SetCustomers.Amount = TextBoxAmount.Text
        SetCustomers.Notes = TextBoxNotes.Text
        SetCustomers.Outputs = getdata2

        ' On success the main list is cleared, as after a bonus payment.
        If MyDB.AddRecordCustomers(SetCustomers) Then
            MsgBox("Τα δεδομένα αποθηκεύτηκαν με επιτυχία",
                              MsgBoxStyle.Information, "ΑΠΟΘΗΚΕΥΣΗ")
            FrmBonus_point.ListBox1.Items.Clear()
        Else
            MsgBox("Τα δεδομένα δεν αποθηκεύτηκαν",
                                MsgBoxStyle.Critical, "ΣΦΑΛΜΑ")
        End If
    End Sub

    ''' <summary>
    ''' Drops the database reference and disposes the form without saving.
    ''' </summary>
    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        MyDB = Nothing
        Dispose()
    End Sub
End Class
