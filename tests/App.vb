Imports System.Reflection
Imports System.Threading

'Runs the program as it starts itself (My.Application.Run) on one UI thread, which every test shares:
'the program's default forms (My.Forms) belong to that thread. Message boxes are answered and recorded.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
Friend Module App

    Public Main As FrmBonus_point
    Public StartStatus As String, StartLines As List(Of String)
    Public ReadOnly Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK

    Private ReadOnly ready As New ManualResetEvent(False)

    Public Const TerminalPort As Integer = 47001, ReaderPort As Integer = 47002

    'The station: dispenser files come to ./transactions, the USB devices are played on loopback ports
    Public Transactions As String

    'Starts the program once, in the working folder that tests/run.sh prepares as HOME
    Public Sub Start()
        If Main IsNot Nothing Then Return
        IO.Directory.SetCurrentDirectory(Environment.GetEnvironmentVariable("HOME"))
        Transactions = IO.Directory.CreateDirectory("transactions").FullName
        Environment.SetEnvironmentVariable("FTDI_DEVICES", "SELTATRO LED Display,00000001," & TerminalPort & ";SELTATRO RFID,00000010," & ReaderPort)
        Dim ui As New Thread(Sub()
                                 AddHandler Application.Idle, AddressOf FirstIdle
                                 Global.Check_point_main.My.MyProject.Application.Run(New String() {})
                             End Sub)
        ui.IsBackground = True
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        Assert.True(ready.WaitOne(60000), "the main window did not open")
    End Sub

    Private Sub FirstIdle(sender As Object, e As EventArgs)
        RemoveHandler Application.Idle, AddressOf FirstIdle
        Main = Global.Check_point_main.My.MyProject.Forms.FrmBonus_point
        StartStatus = Main.ToolStripStatusLabel1.Text
        StartLines = Lines(Main.ListBox1)
        Dim answering As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler answering.Tick, AddressOf AnswerMessageBoxes
        answering.Start()
        ready.Set()
    End Sub

    Private Sub AnswerMessageBoxes(sender As Object, e As EventArgs)
        For Each box As Form In Application.OpenForms.Cast(Of Form).ToList
            If box.GetType.Name = "MessageBoxForm" AndAlso box.Visible Then
                Dim text As FieldInfo = box.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                SyncLock Messages
                    Messages.Add(CStr(text.GetValue(box)))
                End SyncLock
                box.DialogResult = Answer
            End If
        Next
    End Sub

    'Runs the action on the UI thread and gives back the messages boxes it showed
    Public Function OnUi(ByVal action As Action, Optional ByVal answer As DialogResult = DialogResult.OK) As List(Of String)
        Start()
        App.Answer = answer
        SyncLock Messages
            Messages.Clear()
        End SyncLock
        Main.Invoke(action)
        SyncLock Messages
            Return New List(Of String)(Messages)
        End SyncLock
    End Function

    Public Function OnUi(Of T)(ByVal read As Func(Of T)) As T
        Start()
        Return CType(Main.Invoke(read), T)
    End Function

    'Waits until the condition, read on the UI thread, holds
    Public Function Eventually(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 10) As Boolean
        Dim deadline As DateTime = DateTime.Now.AddSeconds(seconds)
        Do
            If OnUi(condition) Then Return True
            Thread.Sleep(50)
        Loop While DateTime.Now < deadline
        Return False
    End Function

    'The program's own default forms, on the UI thread
    Public Function Forms() As Global.Check_point_main.My.MyProject.MyForms
        Return Global.Check_point_main.My.MyProject.Forms
    End Function

    Public Sub ClickLine(ByVal list As ListBox, ByVal index As Integer)
        list.SelectedIndex = index
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(list, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    'Registers a customer through New Registration and lists it through Find customer; gives its list line
    Public Function Register(ByVal card As String, ByVal name As String, ByVal surname As String, Optional ByVal carNumber As String = "") As String
        OnUi(Sub()
                 Main.NewRegistrationToolStripMenuItem.PerformClick()
                 With Forms.FrmNewRegistration
                     .TextBox_RFID.Text = card
                     .TextBox_FirstName.Text = name
                     .TextBox_Surname.Text = surname
                     .TextBox_CarNr.Text = carNumber
                     .Register.PerformClick()
                     .Close()
                 End With
             End Sub)
        Return Find(card)
    End Function

    Public Function Find(ByVal card As String) As String
        OnUi(Sub()
                 Main.FindCustomerToolStripMenuItem.PerformClick()
                 With Forms.FrmSearchCustomer
                     .TextBox_FirstName.Text = ""
                     .TextBox_Surname.Text = ""
                     .TextBox_RFID.Text = card
                     .Search.PerformClick()
                     .Close()
                 End With
             End Sub)
        Return OnUi(Function() Lines(Main.ListBox1).Last)
    End Function

    'Opens the customer window on the customer's line and saves it with these reader permissions
    Public Sub SavePermissions(ByVal card As String, ByVal reader2 As Boolean)
        Find(card)
        OnUi(Sub()
                 ClickLine(Main.ListBox1, Main.ListBox1.Items.Count - 1)
                 With Forms.FrmChangeCustomer
                     .CheckReader2.Checked = reader2
                     .CheckOutput1.Checked = True
                     .ButtonChange.PerformClick()
                     .Close()
                 End With
             End Sub)
    End Sub

    Public Function Customer(ByVal card As String) As structCustomers
        Dim found As New List(Of structCustomers)
        Dim db As New dbManagement("c:\bonus_point\MyDB\Customers.db;")
        db.GetFromCustomers("WHERE RFID='" & card & "'", found)
        db.CloseConnection()
        Return found.Single
    End Function

    'The bonus payments recorded for a customer
    Public Function Payments(ByVal card As String) As List(Of structDBTransaction)
        Dim found As New List(Of structDBTransaction)
        Dim db As New dbManagement("c:\bonus_point\MyDB\Customers.db;")
        db.GetFromDBTransaction("WHERE CustomerAA=" & Customer(card).AA, found)
        db.CloseConnection()
        Return found
    End Function

    'Settings are read and written on the UI thread, as the program does
    Public Function Setting(ByVal key As String) As String
        Return OnUi(Function() GetSetting("Bonus_point", "StartUp", key))
    End Function

    Public Function SettingIs(ByVal key As String, ByVal value As String) As Boolean
        Return Eventually(Function() GetSetting("Bonus_point", "StartUp", key) = value)
    End Function

    'Mono's registry may answer the old value for a moment after a change: wait until it reads back
    Public Sub Setting(ByVal key As String, ByVal value As String)
        OnUi(Sub() SaveSetting("Bonus_point", "StartUp", key, value))
        Assert.True(SettingIs(key, value))
    End Sub

    Public Function Lines(ByVal list As ListBox) As List(Of String)
        Return list.Items.Cast(Of Object).Select(Function(o) o.ToString).ToList
    End Function

End Module
