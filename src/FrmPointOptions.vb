' Settings and import form for the bonus-point program, backed by the per-user store that Visual
' Basic's GetSetting and SaveSetting use, under application "Bonus_point" and section "StartUp".
' On load it fills the product, points, price, prize, user and timeout boxes from that store; Save
' writes them back, and Cancel discards them. Three controls and the import path are written the
' moment they change, so they survive even when the form is cancelled. The import path reads a
' semicolon-separated text file into a local grid and previews it. After the user confirms, it
' inserts each row whose RFID field is new and at least 10 characters long into the customers
' database through dbManagement.
Imports System.Data.SqlClient
Imports System.Windows
Imports System.Threading.Thread
Imports System.Object
Imports System.Security
Imports System
Imports System.IO
Imports System.Data.SQLite
Imports System.Management
Imports System.Text


Public Class FrmPointOptions
    Private Sub FrmPointOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each key read here must match, character for character, the key written in
        ' ButtonSave_Click or by a change handler, or the value never comes back. Product, prize
        ' and user boxes default to empty, prices to "0" and timeouts to "60".
        TextBox1.Text = GetSetting("Bonus_point", "StartUp", "Product1", "")
        TextBox2.Text = GetSetting("Bonus_point", "StartUp", "Product2", "")
        TextBox3.Text = GetSetting("Bonus_point", "StartUp", "Product3", "")
        TextBox4.Text = GetSetting("Bonus_point", "StartUp", "Product4", "")
        TextBox5.Text = GetSetting("Bonus_point", "StartUp", "Product5", "")
        TextBox6.Text = GetSetting("Bonus_point", "StartUp", "Product6", "")
        TextBox7.Text = GetSetting("Bonus_point", "StartUp", "Product7", "")
        TextBox8.Text = GetSetting("Bonus_point", "StartUp", "Product8", "")
        TextBox9.Text = GetSetting("Bonus_point", "StartUp", "Product9", "")
        TextBox10.Text = GetSetting("Bonus_point", "StartUp", "Product10", "")
        ' Points1 to Points4 default to empty and Points5 to Points10 to "0". ButtonSave_Click
        ' turns any blank points box into "0" before saving.
        Points1.Text = GetSetting("Bonus_point", "StartUp", "Points1", "")
        Points2.Text = GetSetting("Bonus_point", "StartUp", "Points2", "")
        Points3.Text = GetSetting("Bonus_point", "StartUp", "Points3", "")
        Points4.Text = GetSetting("Bonus_point", "StartUp", "Points4", "")
        Points5.Text = GetSetting("Bonus_point", "StartUp", "Points5", "0")
        Points6.Text = GetSetting("Bonus_point", "StartUp", "Points6", "0")
        Points7.Text = GetSetting("Bonus_point", "StartUp", "Points7", "0")
        Points8.Text = GetSetting("Bonus_point", "StartUp", "Points8", "0")
        Points9.Text = GetSetting("Bonus_point", "StartUp", "Points9", "0")
        Points10.Text = GetSetting("Bonus_point", "StartUp", "Points10", "0")
        Price_lit1.Text = GetSetting("Bonus_point", "StartUp", "Price_lit1", "0")
        Price_lit2.Text = GetSetting("Bonus_point", "StartUp", "Price_lit2", "0")
        Price_lit3.Text = GetSetting("Bonus_point", "StartUp", "Price_lit3", "0")
        Price_lit4.Text = GetSetting("Bonus_point", "StartUp", "Price_lit4", "0")
        Price_lit5.Text = GetSetting("Bonus_point", "StartUp", "Price_lit5", "0")
        Price_lit6.Text = GetSetting("Bonus_point", "StartUp", "Price_lit6", "0")
        Price_lit7.Text = GetSetting("Bonus_point", "StartUp", "Price_lit7", "0")
        Price_lit8.Text = GetSetting("Bonus_point", "StartUp", "Price_lit8", "0")
        Price_lit9.Text = GetSetting("Bonus_point", "StartUp", "Price_lit9", "0")
        Price_lit10.Text = GetSetting("Bonus_point", "StartUp", "Price_lit10", "0")
        TextBox_Bonus.Text = GetSetting("Bonus_point", "StartUp", "Bonus", "0")
        TextBox_percent.Text = GetSetting("Bonus_point", "StartUp", "Percent", "0")
        Text_Prize1.Text = GetSetting("Bonus_point", "StartUp", "Prize1", "")
        Text_Prize2.Text = GetSetting("Bonus_point", "StartUp", "Prize2", "")
        Text_Prize3.Text = GetSetting("Bonus_point", "StartUp", "Prize3", "")
        Text_Prize4.Text = GetSetting("Bonus_point", "StartUp", "Prize4", "")
        Text_Prize5.Text = GetSetting("Bonus_point", "StartUp", "Prize5", "")

        TextBox_User1.Text = GetSetting("Bonus_point", "StartUp", "User1", "")
        TextBox_User2.Text = GetSetting("Bonus_point", "StartUp", "User2", "")
        TextBox_User3.Text = GetSetting("Bonus_point", "StartUp", "User3", "")
        TextBox_User4.Text = GetSetting("Bonus_point", "StartUp", "User4", "")
        TextBox_User5.Text = GetSetting("Bonus_point", "StartUp", "User5", "")
        UserName1.Text = GetSetting("Bonus_point", "StartUp", "UserName1", "")
        UserName2.Text = GetSetting("Bonus_point", "StartUp", "UserName2", "")
        UserName3.Text = GetSetting("Bonus_point", "StartUp", "UserName3", "")
        UserName4.Text = GetSetting("Bonus_point", "StartUp", "UserName4", "")
        UserName5.Text = GetSetting("Bonus_point", "StartUp", "UserName5", "")
        TextTimeOut0.Text = GetSetting("Bonus_point", "StartUp", "TextTimeOut0", "60")
        TextTimeOut1.Text = GetSetting("Bonus_point", "StartUp", "TextTimeOut1", "60")
        TextTimeOut2.Text = GetSetting("Bonus_point", "StartUp", "TextTimeOut2", "60")
        TextTimeOut3.Text = GetSetting("Bonus_point", "StartUp", "TextTimeOut3", "60")
        TextTimeOut4.Text = GetSetting("Bonus_point", "StartUp", "TextTimeOut4", "60")
        TextTimeOut5.Text = GetSetting("Bonus_point", "StartUp", "TextTimeOut5", "60")
        TextTimeOut6.Text = GetSetting("Bonus_point", "StartUp", "TextTimeOut6", "60")
        TextTimeOut7.Text = GetSetting("Bonus_point", "StartUp", "TextTimeOut7", "60")
        ' GetSetting returns a string, so "True" or "False" is converted to Boolean here; the
        ' default CStr(True) gives "True". When the loaded value differs from the box's current
        ' state, CheckedChanged fires and saves it straight back.
        CheckPrintAlways.Checked = GetSetting("Bonus_point", "StartUp", "CheckPrintAlways", CStr(True))
        ' Setting SelectedItem and, below, TextBoxCompany.Text can raise SelectedIndexChanged and
        ' TextChanged. Their handlers write the value back to the store during Load.
        ComboEncoding.SelectedItem = GetSetting("Bonus_point", "StartUp", "ComboEncoding", "Normal English")
        TextBoxCompany.Text = GetSetting("Bonus_point", "StartUp", "TextBoxCompany", "Company Info")


        ' Showing the remembered import path lets ImportButton run without browsing again.
        ImportFileTextBox.Text = GetSetting("Bonus_point", "StartUp", "Import_File_Name", "")

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        ' Nothing from the main grid is written. Settings already saved by the change handlers and
        ' Button1 stay as they are.
        Me.Dispose()
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click

        ' In VB, comparing a String to Nothing with = is also True for "", so a blank points box
        ' is stored as "0". Example: Points3 left empty saves "0".
        If Points1.Text = Nothing Then Points1.Text = "0"
        If Points2.Text = Nothing Then Points2.Text = "0"
        If Points3.Text = Nothing Then Points3.Text = "0"
        If Points4.Text = Nothing Then Points4.Text = "0"
        If Points5.Text = Nothing Then Points5.Text = "0"
        If Points6.Text = Nothing Then Points6.Text = "0"
        If Points7.Text = Nothing Then Points7.Text = "0"
        If Points8.Text = Nothing Then Points8.Text = "0"
        If Points9.Text = Nothing Then Points9.Text = "0"
        If Points10.Text = Nothing Then Points10.Text = "0"

        ' Values are stored as typed, with no numeric check; only the timeout boxes filter
        ' keystrokes. CheckPrintAlways, ComboEncoding, TextBoxCompany and Import_File_Name are not
        ' written here, because their own handlers save them.
        SaveSetting("Bonus_point", "StartUp", "Product1", TextBox1.Text)
        SaveSetting("Bonus_point", "StartUp", "Product2", TextBox2.Text)
        SaveSetting("Bonus_point", "StartUp", "Product3", TextBox3.Text)
        SaveSetting("Bonus_point", "StartUp", "Product4", TextBox4.Text)
        SaveSetting("Bonus_point", "StartUp", "Product5", TextBox5.Text)
        SaveSetting("Bonus_point", "StartUp", "Product6", TextBox6.Text)
        SaveSetting("Bonus_point", "StartUp", "Product7", TextBox7.Text)
        SaveSetting("Bonus_point", "StartUp", "Product8", TextBox8.Text)
        SaveSetting("Bonus_point", "StartUp", "Product9", TextBox9.Text)
        SaveSetting("Bonus_point", "StartUp", "Product10", TextBox10.Text)
        SaveSetting("Bonus_point", "StartUp", "Points1", Points1.Text)
        SaveSetting("Bonus_point", "StartUp", "Points2", Points2.Text)
        SaveSetting("Bonus_point", "StartUp", "Points3", Points3.Text)
        SaveSetting("Bonus_point", "StartUp", "Points4", Points4.Text)
        SaveSetting("Bonus_point", "StartUp", "Points5", Points5.Text)
        SaveSetting("Bonus_point", "StartUp", "Points6", Points6.Text)
        SaveSetting("Bonus_point", "StartUp", "Points7", Points7.Text)
        SaveSetting("Bonus_point", "StartUp", "Points8", Points8.Text)
        SaveSetting("Bonus_point", "StartUp", "Points9", Points9.Text)
        SaveSetting("Bonus_point", "StartUp", "Points10", Points10.Text)
        SaveSetting("Bonus_point", "StartUp", "Price_lit1", Price_lit1.Text)
        SaveSetting("Bonus_point", "StartUp", "Price_lit2", Price_lit2.Text)
        SaveSetting("Bonus_point", "StartUp", "Price_lit3", Price_lit3.Text)
        SaveSetting("Bonus_point", "StartUp", "Price_lit4", Price_lit4.Text)
        SaveSetting("Bonus_point", "StartUp", "Price_lit5", Price_lit5.Text)
        SaveSetting("Bonus_point", "StartUp", "Price_lit6", Price_lit6.Text)
        SaveSetting("Bonus_point", "StartUp", "Price_lit7", Price_lit7.Text)
        SaveSetting("Bonus_point", "StartUp", "Price_lit8", Price_lit8.Text)
        SaveSetting("Bonus_point", "StartUp", "Price_lit9", Price_lit9.Text)
        SaveSetting("Bonus_point", "StartUp", "Price_lit10", Price_lit10.Text)
        SaveSetting("Bonus_point", "StartUp", "Bonus", TextBox_Bonus.Text)
        SaveSetting("Bonus_point", "StartUp", "Percent", TextBox_percent.Text)
        SaveSetting("Bonus_point", "StartUp", "Prize1", Text_Prize1.Text)
        SaveSetting("Bonus_point", "StartUp", "Prize2", Text_Prize2.Text)
        SaveSetting("Bonus_point", "StartUp", "Prize3", Text_Prize3.Text)
        SaveSetting("Bonus_point", "StartUp", "Prize4", Text_Prize4.Text)
        SaveSetting("Bonus_point", "StartUp", "Prize5", Text_Prize5.Text)
        SaveSetting("Bonus_point", "StartUp", "User1", TextBox_User1.Text)
        SaveSetting("Bonus_point", "StartUp", "User2", TextBox_User2.Text)
        SaveSetting("Bonus_point", "StartUp", "User3", TextBox_User3.Text)
        SaveSetting("Bonus_point", "StartUp", "User4", TextBox_User4.Text)
        SaveSetting("Bonus_point", "StartUp", "User5", TextBox_User5.Text)
        SaveSetting("Bonus_point", "StartUp", "UserName1", UserName1.Text)
        SaveSetting("Bonus_point", "StartUp", "UserName2", UserName2.Text)
        SaveSetting("Bonus_point", "StartUp", "UserName3", UserName3.Text)
        SaveSetting("Bonus_point", "StartUp", "UserName4", UserName4.Text)
        SaveSetting("Bonus_point", "StartUp", "UserName5", UserName5.Text)
        SaveSetting("Bonus_point", "StartUp", "TextTimeOut0", TextTimeOut0.Text)
        SaveSetting("Bonus_point", "StartUp", "TextTimeOut1", TextTimeOut1.Text)
        SaveSetting("Bonus_point", "StartUp", "TextTimeOut2", TextTimeOut2.Text)
        SaveSetting("Bonus_point", "StartUp", "TextTimeOut3", TextTimeOut3.Text)
        SaveSetting("Bonus_point", "StartUp", "TextTimeOut4", TextTimeOut4.Text)
        SaveSetting("Bonus_point", "StartUp", "TextTimeOut5", TextTimeOut5.Text)
        SaveSetting("Bonus_point", "StartUp", "TextTimeOut6", TextTimeOut6.Text)
        SaveSetting("Bonus_point", "StartUp", "TextTimeOut7", TextTimeOut7.Text)
        ' This runs only after every SaveSetting above. Anything it reads from these keys
        ' therefore sees the new values, before this form is disposed.
        FrmBonus_point.Read_Users()
        Me.Dispose()
    End Sub

    Private Sub CheckPrintAlways_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckPrintAlways.CheckedChanged
        ' The Boolean is converted to "True" or "False" for storage. It is saved on every toggle,
        ' whether the form is later saved or cancelled.
        SaveSetting("Bonus_point", "StartUp", "CheckPrintAlways", CheckPrintAlways.Checked)
    End Sub

    Private Sub ComboEncoding_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboEncoding.SelectedIndexChanged
        ' SelectedItem is an Object, so it is converted to a string when stored. It is read back
        ' as a string and matched against the combo items in FrmPointOptions_Load.
        SaveSetting("Bonus_point", "StartUp", "ComboEncoding", ComboEncoding.SelectedItem)
    End Sub

    Private Sub TextBoxCompany_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxCompany.TextChanged
        ' Every keystroke rewrites the stored company text.
        SaveSetting("Bonus_point", "StartUp", "TextBoxCompany", TextBoxCompany.Text)
    End Sub

    Private Sub Label25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label25.Click

    End Sub

    Private Sub TextTimeOut0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextTimeOut0.TextChanged

    End Sub

    ''' <summary>
    ''' Only characters that Char.IsNumber accepts reach the box; any other key is marked handled
    ''' and dropped. The handlers for TextTimeOut1 to TextTimeOut7 apply the same filter.
    ''' </summary>
    Private Sub TextTimeOut0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextTimeOut0.KeyPress
        Dim valid As Boolean = Char.IsNumber(e.KeyChar)
        If valid = False Then e.Handled = True
    End Sub

    Private Sub TextTimeOut1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextTimeOut1.KeyPress
        Dim valid As Boolean = Char.IsNumber(e.KeyChar)
        If valid = False Then e.Handled = True
    End Sub

    Private Sub TextTimeOut2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextTimeOut2.KeyPress
        Dim valid As Boolean = Char.IsNumber(e.KeyChar)
        If valid = False Then e.Handled = True
    End Sub

    Private Sub TextTimeOut3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextTimeOut3.KeyPress
        Dim valid As Boolean = Char.IsNumber(e.KeyChar)
        If valid = False Then e.Handled = True
    End Sub

    Private Sub TextTimeOut4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextTimeOut4.KeyPress
        Dim valid As Boolean = Char.IsNumber(e.KeyChar)
        If valid = False Then e.Handled = True
    End Sub

    Private Sub TextTimeOut5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextTimeOut5.KeyPress
        Dim valid As Boolean = Char.IsNumber(e.KeyChar)
        If valid = False Then e.Handled = True
    End Sub

    Private Sub TextTimeOut6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextTimeOut6.KeyPress
        Dim valid As Boolean = Char.IsNumber(e.KeyChar)
        If valid = False Then e.Handled = True
    End Sub

    Private Sub TextTimeOut7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextTimeOut7.KeyPress
        Dim valid As Boolean = Char.IsNumber(e.KeyChar)
        If valid = False Then e.Handled = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' The dialog opens at the last stored path. ShowDialog's result is not checked, but a
        ' cancelled OpenFileDialog keeps the preloaded FileName, so the setting is rewritten
        ' unchanged.
        OpenFileDialog1.FileName = GetSetting("Bonus_point", "StartUp", "Import_File_Name", "")
        OpenFileDialog1.ShowDialog()

        SaveSetting("Bonus_point", "StartUp", "Import_File_Name", OpenFileDialog1.FileName)
        ImportFileTextBox.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' The import runs in two phases. First it parses and previews the whole file, then, only if
    ''' the user answers Yes, it records rows. WorkArr and End_ carry the parsed data from the first
    ''' phase to the second.
    ''' </summary>
    Private Sub ImportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportButton.Click

        Dim File_name As String
        Dim End_ As Long

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim Column As Long
        ' This is only a placeholder. It is resized below once the row and column counts are
        ' known.
        Dim WorkArr(1, 1) As String

        Try
            File_name = Me.ImportFileTextBox.Text
            Me.ListBoxImport.Items.Clear()

            ' A missing file is reported and nothing is offered for recording.
            If IO.File.Exists(File_name) Then
                ' Encoding.Default decodes the file with the system's default code page on .NET
                ' Framework, not as UTF-8 unless a byte-order mark says so.
                Dim MyFile As String = IO.File.ReadAllText(File_name, System.Text.Encoding.Default)
                ' TrimEnd strips every trailing CR and LF, and exactly one LF is added back. As a
                ' result, a file ending in one newline, several newlines or none splits into the
                ' same number of pieces. Both CRLF and bare LF line endings are accepted.
                Dim Lines() = (MyFile.TrimEnd(ControlChars.Cr, ControlChars.Lf) & vbLf).Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
                Dim Row_text As String
                Dim Data_() As String
                ' Example: a header plus 3 data lines, ended here with one newline, splits into 5
                ' pieces, so End_ = 4 and WorkArr gets rows 0-2. The last piece, after the final
                ' newline, is never read.
                End_ = UBound(Lines)
                ' The first line is the header and is never imported. Its field count fixes Column
                ' for every row. Example: "a;b;c" gives Column = 2.
                Data_ = Lines(0).Split(";")

                Column = UBound(Data_)
                ' This gives one row per data line and one column per header field.
                ReDim WorkArr(End_ - 2, Column)

                ' File line i goes to grid row i - 1, which skips the header. A data line with
                ' fewer fields than the header makes Data_(j) throw, and the Catch block ends the
                ' whole import. Extra fields beyond the header's count are ignored.
                For i = 1 To End_ - 1
                    Data_ = Lines(i).Split(";")
                    For j = 0 To Column
                        WorkArr(i - 1, j) = Data_(j)
                    Next j
                Next i

                ' The preview rebuilds each row with ";" after every field, trailing one included.
                ' Example: fields x and y show as "x;y;".
                For i = 0 To End_ - 2
                    Row_text = ""
                    For j = 0 To Column
                        Row_text = Row_text & WorkArr(i, j) & ";"
                    Next j
                    Me.ListBoxImport.Items.Add(Row_text)
                Next i


            Else
                ' Exit Sub skips the question and the recording phase.
                MsgBox("File not found: " & File_name, MsgBoxStyle.Critical, "ERROR")
                Exit Sub
            End If

            ' End_ - 1 is the count of data lines. This is 3 in the example above.
            If MessageBox.Show("Successfully inserted " & CStr(End_ - 1) & " lines" & vbCrLf & "Would you like to record in the DB? ", "Successful reading", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                        MessageBoxDefaultButton.Button1) = DialogResult.Yes Then

                Me.ListBoxImport.Items.Clear()
                Me.ListBoxImport.Items.Add("Start recording...")
                ' Maximum is End_, while per-row values go up to End_ - 2. The bar is set to
                ' Maximum after the loop.
                Me.ProgressBarRecord.Maximum = End_
                Me.ProgressBarRecord.Value = 0

                Dim Recorded As Integer = 0
                ' The database path is fixed in code and is passed, trailing semicolon included,
                ' to dbManagement.
                Dim dbManag1 As New dbManagement("c:\bonus_point\MyDB\Customers.db;")
                Dim SqlWhere As String
                ' The same list is handed to every lookup. The Count test below depends on what
                ' GetFromCustomers leaves in it for each row.
                Dim strucCustomers_ As New List(Of AllPublics.structCustomers)

                For k = 0 To End_ - 2
                    ' Field 14, the fifteenth column, holds the RFID. Single quotes are doubled so
                    ' a quote in the data stays inside the SQL literal. A header with fewer than
                    ' 15 fields makes this index throw, which stops recording at the first row.
                    SqlWhere = "WHERE RFID='" & Replace(WorkArr(k, 14), "'", "''") & "'"

                    dbManag1.GetFromCustomers(SqlWhere, strucCustomers_)
                    ' The duplicate lookup runs before the length test, so short codes are looked
                    ' up as well. A duplicate or rejected row still moves the progress bar.
                    If strucCustomers_.Count > 0 Then
                        Me.ListBoxImport.Items.Add("The code RFID:" & WorkArr(k, 14) & " already exist...")
                        Me.ProgressBarRecord.Value = k
                    ElseIf WorkArr(k, 14).Length < 10 Then
                        Me.ListBoxImport.Items.Add("Empty RFID of " & WorkArr(k, 1) & " is not allowed...")
                        Me.ProgressBarRecord.Value = k
                    Else
                        ' Column mapping: 1 is name, 2 surname, 6 address, 11 car number and 14
                        ' RFID. The other columns are read for the preview but not stored.
                        Dim strucCustomers As New AllPublics.structCustomers

                        strucCustomers.AA = 0
                        ' The record and change times come from two separate Now() calls, both
                        ' passed through AllPublics.TimeToUnix.
                        strucCustomers.RecTime = AllPublics.TimeToUnix(Now())
                        strucCustomers.ChangeTime = AllPublics.TimeToUnix(Now())

                        strucCustomers.CarNumber = WorkArr(k, 11)
                        strucCustomers.RFID = WorkArr(k, 14)
                        strucCustomers.Name = WorkArr(k, 1)
                        strucCustomers.Surname = WorkArr(k, 2)
                        strucCustomers.Address = WorkArr(k, 6)
                        strucCustomers.Notes = "Just registered"

                        ' Recorded counts only adds that return True. A failed add is not counted
                        ' and gets no list message.
                        If ((dbManag1.AddRecordCustomers(strucCustomers))) Then
                            Me.ProgressBarRecord.Value = k
                            Recorded += 1

                        End If
                    End If
                Next
                ' The bar is filled completely here, whatever happened to the individual rows.
                Me.ProgressBarRecord.Value = Me.ProgressBarRecord.Maximum

                Me.ListBoxImport.Items.Add("Finish recording.")
                Me.ListBoxImport.Items.Add("Total records: " & Recorded.ToString)

                dbManag1 = Nothing

            End If
        Catch ex As Exception
            ' Any exception, from parsing, indexing or the database, ends the import at that point
            ' with one message. Rows already added before it stay recorded.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try


    End Sub



End Class
