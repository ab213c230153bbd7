Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Text
Imports System.Threading
Imports System.IO
Imports AutoUpdaterDotNET
Imports System.Deployment.Application
Imports System.Xml.Linq
Imports System.Data.OleDb
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Management
Imports System.Windows.Forms.MessageBox
Imports System.Net
Imports System.Net.Sockets
Imports System.Timers
Imports System.Globalization

''' <summary>
''' Main window of the bonus-point station. It connects four sources of events to one SQLite
''' customer store: a TCP listener for networked readers, three FTDI USB devices polled by timers
''' and background workers, a keypad terminal driven by nested DoEvents loops, and a folder watcher
''' for fuel transaction XML files. Most coordination between workers, timers and handlers runs
''' through public string fields such as Read_terminal, TerminalKey1 and RFID_packet.
''' </summary>
Public Class FrmBonus_point

    ''' <summary>
    ''' The database path is fixed. Form1_Disposed backs up this store, closes the connection and
    ''' sets the reference to Nothing, so nothing may use MyDB after disposal.
    ''' </summary>
    Private MyDB As New dbManagement("c:\bonus_point\MyDB\Customers.db;")
    'Libs to deal with Computer hardware and OS
    Friend hw As New clsComputerInfo

    ''' <summary>
    ''' Shared across all TCP clients. MessageReceived clears Waiting, Category and Queue at the
    ''' start of every incoming message.
    ''' </summary>
    Public ThisClient As New ConnectedClient.ClientData

    'List of Connected Client
    Private addr() As System.Net.IPAddress
    Private listener As System.Net.Sockets.TcpListener
    Private listenThread As System.Threading.Thread
    ''' <summary>
    ''' Filled by the listener thread in DoListen and emptied by removeClient. The same list holds
    ''' connections from every reader.
    ''' </summary>
    Private clients As New List(Of ConnectedClient)
    Private strHostName As String
    Private strHostIP As String
    ''' <summary>
    ''' Guards ServerListen so that a second call cannot bind port 1001 again while the listener
    ''' thread is running.
    ''' </summary>
    Private ServerListening As Boolean = False

    'Global Variable used in app
    Public ScanLEDcount As Integer = 0
    ''' <summary>
    ''' Reset to empty in Form1_Load.
    ''' </summary>
    Public Read_packet As String
    ''' <summary>
    ''' Shared mailbox for the keypad terminal. Send_Message_Terminal, Send_Cursor_Terminal and
    ''' Check_terminal store the terminal's raw reply here, and BackgroundWorker2_DoWork stores a
    ''' decoded key or card here. Callers compare it with "OK!" straight after sending, so the order
    ''' of send and check matters.
    ''' </summary>
    Public Read_terminal As String
    ''' <summary>
    ''' Last key passed from BackgroundWorker2_RunWorkerCompleted to the waiting loops in
    ''' Timer_Get_RFID_Tick. Those loops set it to Nothing to mean that no key is pending.
    ''' </summary>
    Public TerminalKey1 As String
    ''' <summary>
    ''' Set by BackgroundWorker1_DoWork from the USB reader, or by ListBox1_MouseClick.
    ''' Check_inserted_RFID consumes it and clears it back to "".
    ''' </summary>
    Public RFID_packet As String
    ''' <summary>
    ''' The three device handles are empty while no device is open. TimerFTDI_Tick and
    ''' BackgroundWorkerFTDI_DoWork use an empty value to decide whether to re-enumerate and open.
    ''' </summary>
    Public lngHandle_terminal As String
    Public lngHandle_Reader As String
    Public lngHandle_GasUSB As String
    ''' <summary>
    ''' Tells BackgroundWorker2_RunWorkerCompleted what its DoWork found: "Terminal1_key",
    ''' "Terminal1_RFID" or "" for nothing.
    ''' </summary>
    Public Receive_Type As String
    ''' <summary>
    ''' SQL WHERE clause for the last card read at the terminal. Timer_Get_RFID_Tick reuses it to
    ''' reload that customer.
    ''' </summary>
    Public GetRFID As String
    ''' <summary>
    ''' Five staff slots, indices 0 to 4, filled by Read_Users. Check_inserted_RFID and the terminal
    ''' unlock compare cards against them.
    ''' </summary>
    Public RFID_user(4) As String
    Public Name_user(4) As String
    Public Current_User As String
    ''' <summary>
    ''' True while a staff card has unlocked the terminal, or always when Terminal_Lock is off.
    ''' User_Off_Timer resets it to False.
    ''' </summary>
    Public User_Open As Boolean = False
    ''' <summary>
    ''' Loaded at startup from the CheckTerminalLock setting. When it is False, every terminal card
    ''' is handled without a staff unlock first.
    ''' </summary>
    Public Terminal_Lock As Boolean

    'Terminal Global
    Public Const Term_Pack_lenght As Integer = 16
    ''' <summary>
    ''' Compared with the first eight characters that ExplaneData returns for a terminal packet. One
    ''' constant selects a keypad press, the other a card read.
    ''' </summary>
    Public Const Terminal1_Key_Header As String = "015501A5"
    Public Const Terminal1_Key_RFID As String = "015501A0"
    ''' <summary>
    ''' Lazily filled by Encode when the matching code-page setting is selected.
    ''' </summary>
    Friend PRINTER_WIN_Encoding As Encoding
    Friend PRINTER_DOS_Encoding As Encoding

    '----------------------------------------------------------------------------------------
    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        ' Closing the form raises Disposed, which triggers the backup and device cleanup in
        ' Form1_Disposed.
        Me.Close()
    End Sub

    Private Sub Devices_Enter(sender As Object, e As EventArgs) Handles Devices.Enter

    End Sub

    Private Sub Form1_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Backup runs before CloseConnection, because the database object is released immediately
        ' afterwards.
        If MyDB.BackupDataBase Then
            ToolStripStatusLabel1.Text = "Datadase Buck Up Ok"
        End If
        MyDB.CloseConnection()

        MyDB = Nothing

        ' Device handles are closed first, then each secondary form is closed only if it is
        ' visible. Any exception in this block is swallowed, so a failing close never stops
        ' shutdown.
        Try
            CloseDevice(lngHandle_Reader)
            CloseDevice(lngHandle_terminal)
            CloseDevice(lngHandle_GasUSB)

            If FrmChangeCustomer.Visible Then
                FrmChangeCustomer.Close()
            End If
            If FrmCompatibility.Visible Then
                FrmCompatibility.Close()
            End If
            If FrmNewRegistration.Visible Then
                FrmNewRegistration.Close()
            End If
            If FrmPointOptions.Visible Then
                FrmPointOptions.Close()
            End If
            If FrmRegistration.Visible Then
                FrmRegistration.Close()
            End If
            If FrmSearchCustomer.Visible Then
                FrmSearchCustomer.Close()
            End If
            If FrmTotalBonus.Visible Then
                FrmTotalBonus.Close()
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Read before anything else so that terminal card handling knows from the first packet
        ' whether a staff unlock is needed.
        Terminal_Lock = GetSetting("Bonus_point", "StartUp", "CheckTerminalLock", False)

        ' Greek culture is applied to the whole application, which affects Format, number parsing
        ' and ToUpper in Convert_Ascii_LCD.
        Application.CurrentCulture = New System.Globalization.CultureInfo("el-gr")

        ToolStripStatusLabel1.Text = "Ready!"

        'Autoupdater

        AutoUpdater.Start("https://seltatro.gr/uploads/vbnet/updates/check_point/AutoUpdater.xml")

        ' ClickOnce-deployed builds show the deployment version. Other builds show the assembly
        ' version as major.minor.revision.
        If (ApplicationDeployment.IsNetworkDeployed) Then
            Dim myVersion As System.Version
            myVersion = ApplicationDeployment.CurrentDeployment.CurrentVersion
            Me.Text = Me.Text & "   Version/Update: " & myVersion.ToString()
        Else
            Me.Text = Me.Text & "   Version " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision
        End If

        ' The transaction folder watcher and its expiry timer are started only when the RadioElvis
        ' setting is on. Otherwise ElvisQueue is never filled from files.
        If GetSetting("Bonus_point", "StartUp", "RadioElvis", False) Then
            Folder_transactions = GetSetting("Bonus_point", "StartUp", "Folder_transactions", "C:\")
            FileSystemWatcher1.Path = Folder_transactions
            FileSystemWatcher1.Filter = "*.xml"
            FileSystemWatcher1.EnableRaisingEvents = True
            TimerCheckFiles.Enabled = True
        End If

        ListBox1.Items.Add("Ready!")

        Read_packet = ""

        Publish = True

        ' The host IP is resolved once here. ServerListen repeats the check in case it is called
        ' while the address is still empty.
        If strHostIP = vbNullString Then
            GetIPlist()
        End If

        ' Starts the TCP server on port 1001. It runs only while the global Publish flag is True,
        ' which is set just above.
        ServerListen()

        Read_Users()
    End Sub
    'Get HOST machine IP address
    Private Sub GetIPlist()
        strHostName = System.Net.Dns.GetHostName()
        Dim ipEntry As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(strHostName)
        addr = ipEntry.AddressList
        'default the 1st
        'For embeded try to serching IP your application needs
        Dim i As Integer
        For i = 0 To addr.Length - 1
            ' Only InterNetwork (IPv4) addresses are accepted, so IPv6 entries earlier in the list
            ' are skipped.
            If addr(i).AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
                strHostIP = addr(i).ToString
                lbClients.Items.Add("Local IP " & i.ToString & ":  " & addr(i).ToString)
                Exit For
            End If
        Next
    End Sub

    'Server listen for incoming TCP/IP connection
    '--------------------------------------------
    Private Sub ServerListen()
        If Publish Then
            If ServerListening = False Then
                'listening ..
                If strHostIP = vbNullString Then
                    GetIPlist()
                End If

                Try
                    listener = New System.Net.Sockets.TcpListener(System.Net.IPAddress.Parse(strHostIP), 1001)
                    listener.Start()

                    listenThread = New System.Threading.Thread( _
                          New System.Threading.ThreadStart(AddressOf Me.DoListen))
                    listenThread.IsBackground = True
                    listenThread.Start()

                    ' Set only after the listener and its thread have both started. On failure it
                    ' stays False, so a later call can try again.
                    ServerListening = True
                    ListBox1.Items.Add("Listening IP" + " :  " & strHostIP & " - port:1001")

                Catch ex As Exception
                    ServerListening = False
                    ListBox1.Items.Add(ex.ToString)
                End Try
            End If
        End If
    End Sub

    'Blocking operation. Using thread to execute tcp listening
    Private Sub DoListen()
        While (True)
            Dim newclient As System.Net.Sockets.TcpClient = listener.AcceptTcpClient()
            Dim conn As New ConnectedClient(newclient, Me)
            AddHandler conn.dataReceived, AddressOf MessageReceived
            clients.Add(conn)

            Me.Invoke(CType(Sub() EthernetClientPic.Image = My.Resources.ledCornerGreen, MethodInvoker))
        End While
    End Sub

    'Remove Client from the list
    '---------------------------
    Public Sub removeClient(ByVal client As ConnectedClient)
        If clients.Contains(client) Then
            clients.Remove(client)
            Dim i As Integer
            For i = 0 To lbClients.Items.Count - 1
                If lbClients.Items(i) = client.Username Then
                    RemoveClientFromListBox(i)
                    Exit For
                End If
            Next
        End If
    End Sub

    'Thread Safe to resolve Cross-thread operation error
    Private Delegate Sub StringDelegate(ByVal text As String)
    ''' <summary>
    ''' The index arrives as a string and is turned back into a number with Val. When called off the
    ''' UI thread, it re-invokes itself on the UI thread through StringDelegate.
    ''' </summary>
    Private Sub RemoveClientFromListBox(ByVal IndexOfClient As String)
        If lbClients.InvokeRequired Then
            Me.Invoke(New StringDelegate(AddressOf RemoveClientFromListBox), New Object() {IndexOfClient})
        Else
            lbClients.Items.Remove(lbClients.Items.Item(Val(IndexOfClient)))
        End If
    End Sub

    '---------------------------------------------------------------------------------------------------------------
    '*************************************************Client Manage***************************************************
    '
    '------------------------------------------------------------------------------------------------------
    Public Sub FirstRefreshClient(ByRef ID As Integer)

    End Sub

    ''' <summary>
    ''' Dispatches one XML message from a networked reader by the closing tag it contains.
    ''' Connection messages are only logged. RFID messages are looked up and answered with a
    ''' ReaderInstruction. Disconnect messages remove the client. Every ListBox update goes through
    ''' Me.Invoke, and any exception, such as malformed XML, is logged to ListBox1 instead of being
    ''' raised.
    ''' </summary>
    Private Sub MessageReceived(ByVal sender As ConnectedClient, ByVal Message As String)

        ThisClient.Waiting = ""         'Reset waiting bit
        ThisClient.Category = ""
        ThisClient.Queue = ""

        Try
            If Message.Contains("</Connection>") Then

                Dim mySerializeInstance As XmlSerializer = New XmlSerializer(GetType(ClassXML.Connection))
                Dim reader As IO.StringReader = New IO.StringReader(Message)
                Dim data As ClassXML.Connection = mySerializeInstance.Deserialize(reader)
                reader.Close()

                'Invoke Event across different thread
                Me.Invoke(CType(Sub()
                                    ' update label.
                                    ListBox1.Items.Add(Format(Now, "HH:mm:ss ") + "[TCP/IP Cliend connected] " + data.application)
                                End Sub, _
                                       MethodInvoker))

            ElseIf Message.Contains("</RFID>") Then

                Dim mySerializeInstance As XmlSerializer = New XmlSerializer(GetType(ClassXML.RFID))
                Dim reader As IO.StringReader = New IO.StringReader(Message)
                Dim data As ClassXML.RFID = mySerializeInstance.Deserialize(reader)
                reader.Close()

                Dim structCustomers As New List(Of structCustomers)

                ' Only keys exactly 10 characters long are looked up. Any other length ends the
                ' method without a reply to the reader. Single quotes are doubled so the key stays
                ' inside the SQL string literal.
                If Len(data.Key) = 10 Then
                    Dim ReaderRFID As String = "WHERE RFID='" & Replace(data.Key, "'", "''") & "'"
                    MyDB.GetFromCustomers(ReaderRFID, structCustomers)
                Else
                    Exit Sub
                End If

                ' No match logs an "[Unknown_ID]" line. ListBox1_MouseClick later parses that
                ' exact layout to start a registration.
                If structCustomers.Count = 0 Then
                    Me.Invoke(CType(Sub()
                                        ' update label.
                                        ListBox1.Items.Add("[Unknown_ID] " & data.Key & " at: " & Format(Now, " HH:mm:ss ") & " / Click for new registration")
                                    End Sub, _
                                        MethodInvoker))
                Else
                    'Add to listbox
                    Me.Invoke(CType(Sub()
                                        ' update label.
                                        ListBox1.Items.Add("[Customer] AA |" & structCustomers(0).AA & "|" & structCustomers(0).RFID & "|  " & structCustomers(0).Name & " " & structCustomers(0).Surname & "  -   Points |" & structCustomers(0).Bonus)
                                    End Sub, _
                                        MethodInvoker))

                    'Get reader permissions from db
                    Dim serializer As XmlSerializer = New XmlSerializer(GetType(OutputData))
                    ' The customer's Outputs column holds an XML-serialized OutputData, which
                    ' carries the per-reader permissions and the outputs to drive.
                    Dim treader As IO.StringReader = New IO.StringReader(structCustomers(0).Outputs)
                    Dim other_data As OutputData = serializer.Deserialize(treader)
                    treader.Close()

                    Dim readerInstruction As New ClassXML.ReaderInstruction
                    readerInstruction.Reader = data.Reader

                    ' Reader numbers arrive 1-based while CheckReaders is 0-based. Reader 2, for
                    ' example, is checked at CheckReaders(1).
                    If Not other_data.CheckReaders((data.Reader - 1)) Then
                        readerInstruction.Enable = False
                        readerInstruction.Message = "No permission"

                    Else
                        readerInstruction.Enable = True
                        readerInstruction.Reader = data.Reader
                        readerInstruction.Outputs = other_data.CheckOutputs
                        ' The timeout setting key is built after subtraction, because "-" binds
                        ' tighter than "&". Reader 3 reads "TextTimeOut2", with a default of 60.
                        readerInstruction.OutTime = GetSetting("Bonus_point", "StartUp", "TextTimeOut" & data.Reader - 1, 60)

                    End If

                    Dim mySerializer As XmlSerializer
                    mySerializer = New XmlSerializer(readerInstruction.GetType())
                    Dim myNamespace As New XmlSerializerNamespaces()
                    ' An empty prefix mapped to an empty namespace stops the serializer from
                    ' adding the xsi and xsd declarations to the root element.
                    myNamespace.Add(String.Empty, String.Empty)

                    Dim myWriter As New StringWriter()
                    mySerializer.Serialize(myWriter, readerInstruction, myNamespace)     'Using namespace to remove xsi ****
                    Dim xmlstring As String = myWriter.ToString()

                    ' The reply goes only to the connection that sent the card. Other readers are
                    ' not told.
                    sender.SendMessage(xmlstring)

                End If

            ElseIf Message.Contains("</disconnect>") Then
                removeClient(sender)
            End If

        Catch ex As Exception
            ' The error may be raised on the client's thread or on the UI thread, so both paths
            ' log the message and scroll the list to its last line.
            If Me.InvokeRequired Then
                Me.Invoke(CType(Sub()
                                    ' Update label.
                                    ListBox1.Items.Add(Format(Now, "HH:mm:ss ") + "Error on TCP/IP reading: " + ex.Message)
                                End Sub, _
                                           MethodInvoker))
                Me.Invoke(CType(Sub()
                                    ' Scroll to bottom.
                                    ListBox1.SelectedIndex = ListBox1.Items.Count - 1
                                End Sub, _
                                       MethodInvoker))
            Else
                ListBox1.Items.Add(Format(Now, "HH:mm:ss ") + "Error on TCP/IP reading: " + ex.Message)
                ListBox1.SelectedIndex = ListBox1.Items.Count - 1
            End If

        End Try

    End Sub

    '------------------------------------------------------------------------------------------------------

    Public Sub NewRegistration()


    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start("http://www.seltatro.gr")

    End Sub

    ''' <summary>
    ''' Runs on every Com_Timer tick. It blinks the status LED, and it restarts each polling worker
    ''' that is idle. The terminal and gas workers start only while their LED marker is "Green",
    ''' while the RFID worker always starts. Its own ticks keep the device polling going.
    ''' </summary>
    Private Sub Com_Timer_Tick(sender As Object, e As EventArgs) Handles Com_Timer.Tick

        ' The counter runs from 10 down to 0, so the LED changes colour on one tick in eleven.
        ' Starting at 0, it toggles on ticks 1, 12, 23 and so on.
        If ScanLEDcount <= 0 Then
            ScanLEDcount = 10
            If StatusLED_Pic.AccessibleName = "Green" Then
                StatusLED_Pic.Image = My.Resources.yellow_light
                StatusLED_Pic.AccessibleName = "Yellow"
            Else
                If Not StatusLED_Pic.AccessibleName = "Green" Then
                    StatusLED_Pic.Image = My.Resources.green_light
                    StatusLED_Pic.AccessibleName = "Green"
                End If
            End If
        Else
            ScanLEDcount -= 1
        End If

        If Terminal_Pic1.AccessibleDescription = "Green" Then
            ' IsBusy prevents overlapping runs, so a slow read simply skips ticks rather than
            ' queuing them.
            If Not BackgroundWorker2.IsBusy Then
                BackgroundWorker2.WorkerSupportsCancellation = True
                BackgroundWorker2.RunWorkerAsync()
            End If
        End If

        If GasUsb_Pic.AccessibleDescription = "Green" Then
            If Not BackgroundWorker3.IsBusy Then
                BackgroundWorker3.WorkerSupportsCancellation = True
                BackgroundWorker3.RunWorkerAsync()
            End If

        End If

        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.WorkerSupportsCancellation = True
            BackgroundWorker1.RunWorkerAsync()
        End If

    End Sub
    Private Sub ButTerminalTestPrint_Click(sender As Object, e As EventArgs) Handles ButTerminalTestPrint.Click
        TestTerminalPrint()
    End Sub

    ''' <summary>
    ''' Converts text for the receipt printer according to the ComboEncoding setting. "Normal
    ''' English" returns the text unchanged. The Greek options encode with code page 1253 or 737,
    ''' then turn each byte back into one character with Chr, so the string carries one character
    ''' per encoded byte into the device frame.
    ''' </summary>
    Public Function Encode(textbuffer As String) As String

        Dim sTemp As String = ""
        Dim EncodingType As String = GetSetting("Bonus_point", "StartUp", "ComboEncoding", "Normal English")

        Select Case EncodingType
            Case "Normal English"
                Encode = textbuffer

            Case Else
                If EncodingType = "Greek Windows 1253" Then PRINTER_WIN_Encoding = Encoding.GetEncoding(1253)
                If EncodingType = "Greek Dos 737" Then PRINTER_DOS_Encoding = Encoding.GetEncoding(737)

                Dim PRINTER_Encoding As Encoding = If(EncodingType = "Greek Windows 1253", PRINTER_WIN_Encoding, PRINTER_DOS_Encoding)
                Dim TextBytes() As Byte = PRINTER_Encoding.GetBytes(textbuffer)
                For Each TextByte In TextBytes
                    sTemp += Chr(TextByte)
                Next
                Encode = sTemp
        End Select

    End Function

    ''' <summary>
    ''' Prints the prize receipt on the terminal's printer and waits up to 300 ms for its reply. The
    ''' escape sequences before and after the body are sent as they stand. Greek literals and the
    ''' customer name pass through Encode first.
    ''' </summary>
    Public Function PrintCustomerWin(ByRef TotalBonus As String, ByRef Name As String) As Boolean

        Dim LenghtOfData As Integer

        Dim CompanyInfo As String = GetSetting("Bonus_point", "StartUp", "TextBoxCompany", "Company Info")
        CompanyInfo = Encode(CompanyInfo)

        Dim TerminalStringMessage As String = _
            Chr(27) & "!" & Chr(32 + 16) & "GAS BONUS SYSTEM" & vbLf & vbLf & _
            CompanyInfo & vbLf & vbLf & _
            Chr(27) & "!" & Chr(0) & _
             Format(Now, "dd/MM/yyyy  HH:mm:ss ") & vbLf & vbLf & _
            Encode("Κύριε ") & Encode(Name) & vbLf & vbLf & _
            Encode("Συγχαρητήρια κερδίσατε!") & vbLf & vbLf & _
             Encode("Μπορείτε να ζητήσετε το δώρο σας!") & vbLf & _
             "----------------------------------------" & vbLf & vbLf & _
              "Powered by SELTATRO SYSTEMS" & vbLf & vbLf & Chr(27) & "J" & Chr(200) & Chr(27) & "m"

        ' The payload length is counted before the length prefix is added. It is sent as two
        ' characters, high then low: a 300-character body gives Chr(1) & Chr(44).
        LenghtOfData = TerminalStringMessage.Length

        TerminalStringMessage = Chr(LenghtOfData \ 256) & Chr(LenghtOfData Mod 256) & TerminalStringMessage
        ' The frame is a fixed five-character prefix, then the two length characters, the body and
        ' a trailing Chr(4). Send_Message_Terminal and Send_Cursor_Terminal use the same prefix
        ' with a different fifth character.
        Dim SendData As String = Chr(&HA) & "U" & Chr(&HAA) & Chr(&H1) & Chr(&HA5) & TerminalStringMessage & Chr(&H4)

        modMyFTDI.SendData(lngHandle_terminal, SendData)
        Dim lngBytesReturned As Long
        Dim strResponse As String = Space$(3)
        ' Polls the reply for at most 300 ms. DoEvents keeps the UI and timers running meanwhile,
        ' and the loop stops as soon as three bytes arrive.
        Dim Timeout As DateTime = DateTime.Now.AddMilliseconds(300)

        Do While DateTime.Now < Timeout
            Application.DoEvents()
            FTDI_Describe = ReadData(lngHandle_terminal, strResponse, Len(strResponse), lngBytesReturned)
            If lngBytesReturned >= 3 Then
                Exit Do
            End If
        Loop

        ' Success requires the exact three-character reply "OK!". A timeout leaves strResponse as
        ' three spaces, so the result is False.
        If strResponse = "OK!" Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Same framing, timeout and reply check as PrintCustomerWin. The body reports the points just
    ''' earned and the new total, with the total printed between its own pair of escape sequences.
    ''' </summary>
    Public Function PrintCustomerTotal(ByRef Bonus As String, ByRef TotalBonus As String, ByRef Name As String) As Boolean

        Dim LenghtOfData As Integer

        Dim CompanyInfo As String = GetSetting("Bonus_point", "StartUp", "TextBoxCompany", "Company Info")
        CompanyInfo = Encode(CompanyInfo)

        Dim TerminalStringMessage As String = _
            Chr(27) & "!" & Chr(32 + 16) & "GAS BONUS SYSTEM" & vbLf & vbLf & _
            CompanyInfo & vbLf & vbLf & _
            Chr(27) & "!" & Chr(0) & _
              Format(Now, "dd/MM/yyyy  HH:mm:ss ") & vbLf & vbLf & _
            Encode("Κύριε ") & Encode(Name) & vbLf & vbLf & _
            Encode("Μόλις πήρατε ") & Bonus & Encode(" Πόντους") & vbLf & _
            Encode("Έχετε συνολικά ") & Chr(27) & "!" & Chr(8) & TotalBonus & Chr(27) & "!" & Chr(0) & Encode(" Πόντους") & vbLf & vbLf & vbLf & _
            Encode("Καλό σας ταξίδι") & vbLf & _
            "----------------------------------------" & vbLf & vbLf & _
            "Powered by SELTATRO SYSTEMS" & vbLf & vbLf & Chr(27) & "J" & Chr(200) & Chr(27) & "m"

        LenghtOfData = TerminalStringMessage.Length

        TerminalStringMessage = Chr(LenghtOfData \ 256) & Chr(LenghtOfData Mod 256) & TerminalStringMessage
        Dim SendData As String = Chr(&HA) & "U" & Chr(&HAA) & Chr(&H1) & Chr(&HA5) & TerminalStringMessage & Chr(&H4)

        modMyFTDI.SendData(lngHandle_terminal, SendData)
        Dim lngBytesReturned As Long
        Dim strResponse As String = Space$(3)
        Dim Timeout As DateTime = DateTime.Now.AddMilliseconds(300)

        Do While DateTime.Now < Timeout
            Application.DoEvents()
            FTDI_Describe = ReadData(lngHandle_terminal, strResponse, Len(strResponse), lngBytesReturned)
            If lngBytesReturned >= 3 Then
                Exit Do
            End If
        Loop

        If strResponse = "OK!" Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Sends a short test page using the same frame as the receipt prints, then colours the test
    ''' button green on an "OK!" reply within 300 ms and red otherwise.
    ''' </summary>
    Public Sub TestTerminalPrint()

        Dim LenghtOfData As Integer
        Dim Greek_test As String = ""

        Greek_test = Encode("Δοκιμαστικη Εκτυπωση")

        Dim TerminalStringMessage As String = Chr(27) & "!" & Chr(32 + 16) & _
                                 "Testing Print" & vbLf & Greek_test & vbLf & "Seltatro Systems" & vbLf & _
                                  Format(Now, " HH:mm:ss ") & vbLf & vbLf & vbLf & vbLf & Chr(27) & "J" & Chr(200) & Chr(27) & "m"

        LenghtOfData = TerminalStringMessage.Length

        TerminalStringMessage = Chr(LenghtOfData \ 256) & Chr(LenghtOfData Mod 256) & TerminalStringMessage
        Dim SendData As String = Chr(&HA) & "U" & Chr(&HAA) & Chr(&H1) & Chr(&HA5) & TerminalStringMessage & Chr(&H4)

        modMyFTDI.SendData(lngHandle_terminal, SendData)
        Dim lngBytesReturned As Long
        Dim strResponse As String = Space$(3)
        Dim Timeout As DateTime = DateTime.Now.AddMilliseconds(300)

        Do While DateTime.Now < Timeout
            Application.DoEvents()
            FTDI_Describe = ReadData(lngHandle_terminal, strResponse, Len(strResponse), lngBytesReturned)
            If lngBytesReturned >= 3 Then
                Exit Do
            End If
        Loop

        If strResponse = "OK!" Then
            ButTerminalTestPrint.BackColor = Color.SpringGreen
        Else
            ButTerminalTestPrint.BackColor = Color.Red
        End If

    End Sub

    ''' <summary>
    ''' Sends a cursor command to the terminal display and stores the reply in Read_terminal.
    ''' Timer_Get_RFID_Tick calls it with 200 (&amp;HC8) and then 200 plus the number of typed
    ''' digits, so the address moves one step per digit.
    ''' </summary>
    Private Sub Send_Cursor_Terminal(Address As Byte, On_Cursor As Boolean)

        Dim SendData As String

        If On_Cursor Then
            SendData = Chr(&HA) & "U" & Chr(&HAA) & Chr(&H1) & Chr(&HA3) & Chr(Address) & Chr(4)
        Else
            If Address = "A" Then
                SendData = Chr(&HA) & "U" & Chr(&HAA) & Chr(&H1) & Chr(&HA3) & "A" & Chr(4)
            Else
                SendData = Chr(&HA) & "U" & Chr(&HAA) & Chr(&H1) & Chr(&HA3) & "0" & Chr(4)
            End If
        End If

        Dim lngBytesReturned As Long
        Dim Read_Response As String

        Try

            modMyFTDI.SendData(lngHandle_terminal, SendData)

            Read_Response = Space$(15)
            FTDI_Describe = ReadData(lngHandle_terminal, Read_Response, Len(Read_Response), lngBytesReturned)
            Read_Response = Mid(Read_Response, 1, lngBytesReturned)

            Read_terminal = Read_Response

        Catch ex As Exception
            USB_Pic.Image = My.Resources.ledCornerRed

        End Try

    End Sub

    ''' <summary>
    ''' Shows two lines on the terminal display. Both lines are mapped with Convert_Ascii_LCD,
    ''' separated by Chr(5) and framed with the same prefix and Chr(4) terminator. The reply, up to
    ''' 15 bytes and trimmed to what was read, replaces Read_terminal, which callers compare with
    ''' "OK!" right after. A send or read exception only turns the USB LED red.
    ''' </summary>
    Private Sub Send_Message_Terminal(Line1 As String, Line2 As String)

        Line1 = Convert_Ascii_LCD(Line1)
        Line2 = Convert_Ascii_LCD(Line2)

        Dim SendData As String = Chr(&HA) & "U" & Chr(&HAA) & Chr(&H1) & Chr(&HA2) & Line1 & Chr(5) & Line2 & Chr(4)
        Dim lngBytesReturned As Long
        Dim Read_Response As String

        Try
            modMyFTDI.SendData(lngHandle_terminal, SendData)

            Read_Response = Space$(15)
            FTDI_Describe = ReadData(lngHandle_terminal, Read_Response, Len(Read_Response), lngBytesReturned)
            Read_Response = Mid(Read_Response, 1, lngBytesReturned)

            Read_terminal = Read_Response

        Catch ex As Exception
            USB_Pic.Image = My.Resources.ledCornerRed
        End Try

    End Sub

    ''' <summary>
    ''' Prepares text for the terminal display. The text is upper-cased first, so only capital Greek
    ''' letters need entries. Letters that match a Latin shape become that Latin letter, the rest
    ''' become single characters in the &amp;HD4 to &amp;HDE range, and "Ϊ" is dropped.
    ''' </summary>
    Public Function Convert_Ascii_LCD(Line As String) As String

        Line = Line.ToUpper

        Line = Line.Replace("Α", "A")
        Line = Line.Replace("Ά", "A")
        Line = Line.Replace("Β", "B")
        Line = Line.Replace("Ε", "E")
        Line = Line.Replace("Έ", "E")
        Line = Line.Replace("Ζ", "Z")
        Line = Line.Replace("Η", "H")
        Line = Line.Replace("Ή", "H")
        Line = Line.Replace("Ι", "I")
        Line = Line.Replace("Ί", "I")
        Line = Line.Replace("Ϊ", "")
        Line = Line.Replace("Κ", "K")
        Line = Line.Replace("Μ", "M")
        Line = Line.Replace("Ν", "N")
        Line = Line.Replace("Ο", "O")
        Line = Line.Replace("Ό", "O")
        Line = Line.Replace("Ρ", "P")
        Line = Line.Replace("Τ", "T")
        Line = Line.Replace("Υ", "Y")
        Line = Line.Replace("Ύ", "Y")
        Line = Line.Replace("Χ", "X")

        Line = Line.Replace("Γ", Chr(&HD4))
        Line = Line.Replace("Δ", Chr(&HD5))
        Line = Line.Replace("Λ", Chr(&HD7))
        Line = Line.Replace("Σ", Chr(&HDA))
        Line = Line.Replace("Φ", Chr(&HDC))
        Line = Line.Replace("Ψ", Chr(&HDD))
        Line = Line.Replace("Ω", Chr(&HDE))
        Line = Line.Replace("Π", Chr(&HD9))
        Line = Line.Replace("Θ", Chr(&HD6))
        Line = Line.Replace("Ξ", Chr(&HD8))

        Convert_Ascii_LCD = Line

    End Function

    ''' <summary>
    ''' Pads a line to the 16-character display width, with the left margin half of the free space
    ''' rounded down. "Ready!" (6) gets 5 spaces before and 5 after. "Locked..." (9) gets 3 before,
    ''' because the Decimal loop stops at 3.5, and 4 after. Lines of 15 characters or more are only
    ''' trimmed, neither padded nor cut.
    ''' </summary>
    Public Function Center_Ascii_LCD(Line As String) As String

        Dim Space_Center As String = ""

        Line = Line.Trim

        If Len(Line) < 15 Then

            For i As Decimal = 1 To (16 - Len(Line)) / 2
                Space_Center = Space_Center & " "
            Next i

            Line = Space_Center & Line

            If Len(Line) < 16 Then

                For i As Decimal = 1 To 16 - Len(Line)
                    Line = Line & " "
                Next i

            End If

        End If

        Center_Ascii_LCD = Line

    End Function

    ''' <summary>
    ''' Sends the terminal's identify query when the USB_CheckBox setting is on. Only the
    ''' identification reply is stored in Read_terminal, which BackgroundWorker1_RunWorkerCompleted
    ''' watches to greet the terminal and mark it connected.
    ''' </summary>
    Private Sub Check_terminal()

        Dim Pack_send As String
        Dim lngBytesReturned As Long
        Dim Read_Response As String

        If GetSetting("Bonus_point", "StartUp", "USB_CheckBox", False) Then

            Pack_send = Chr(&HA) & "U" & Chr(&HAA) & Chr(&H1) & Chr(&HA1)

            Try
                modMyFTDI.SendData(lngHandle_terminal, Pack_send)

                Read_Response = Space$(15)
                FTDI_Describe = ReadData(lngHandle_terminal, Read_Response, Len(Read_Response), lngBytesReturned)
                Read_Response = Mid(Read_Response, 1, lngBytesReturned)
                If Read_Response = "Seltatro_RFID" Then
                    Read_terminal = Read_Response
                End If

            Catch ex As Exception
                USB_Pic.Image = My.Resources.ledCornerRed
            End Try

        End If

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub NewRegistrationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewRegistrationToolStripMenuItem.Click
        FrmNewRegistration.Show()
        FrmNewRegistration.Focus()
    End Sub

    Private Sub FindCustomerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FindCustomerToolStripMenuItem.Click
        FrmSearchCustomer.Show()
        FrmSearchCustomer.Focus()
        FrmSearchCustomer.Get_Settings()
    End Sub

    ''' <summary>
    ''' A click on a "[Customer]" line opens the edit form, which loads its own data. A click on an
    ''' "[Unknown_ID]" line starts registration for that key. A click with no selected item throws
    ''' on ToString and simply returns.
    ''' </summary>
    Private Sub ListBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles ListBox1.MouseClick
        Dim Text_mid As String

        Try
            Text_mid = ListBox1.SelectedItem.ToString

            If Mid(Text_mid, 1, 10) = "[Customer]" Then
                'Load Customer info
                FrmChangeCustomer.Show()
                FrmChangeCustomer.Focus()
                FrmChangeCustomer.load_data()
            End If

        Catch ex As Exception
            Exit Sub
        End Try


        If Mid(Text_mid, 1, 12) = "[Unknown_ID]" Then
            'Add new customer

            RFID_packet = Mid(Text_mid, 14, 10)

            Check_inserted_RFID()

            Exit Sub

        End If

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    Private Sub BackgroundWorker1_Disposed(sender As Object, e As EventArgs) Handles BackgroundWorker1.Disposed

    End Sub

    ''' <summary>
    ''' Runs off the UI thread. It reads the USB card reader only when at least 10 bytes are queued,
    ''' and a read of 10 bytes or more becomes RFID_packet for the completion handler. While the
    ''' terminal is not yet green, it also polls Check_terminal so the completion handler can detect
    ''' it.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Dim lngAvailable As Integer
        Dim lngBytesReturned As Long
        Dim Read_Response As String
        Receive_Type = ""

        Read_Response = Space$(10)

        Try

            If FT_GetQueueStatus(lngHandle_Reader, lngAvailable) = FT_OK Then
                If lngAvailable >= 10 Then
                    modMyFTDI.ReadData(lngHandle_Reader, Read_Response, Len(Read_Response), lngBytesReturned)
                    Read_Response = Mid(Read_Response, 1, lngBytesReturned)
                    If lngBytesReturned >= 10 Then
                        RFID_packet = Read_Response
                        BackgroundWorker1.Dispose()
                    End If
                End If
            End If

        Catch ex As Exception

        End Try

        ' The terminal is polled here only until it is marked "Green", after which
        ' BackgroundWorker2 takes over the terminal handle.
        If Not Terminal_Pic1.AccessibleDescription = "Green" Then Check_terminal()

        If Read_terminal = "Seltatro_RFID" Then BackgroundWorker1.Dispose()   'Tricks for faster code...

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after each reader poll. A pending card is resolved through
    ''' Check_inserted_RFID. An identification reply triggers a greeting, and the terminal LED is
    ''' marked green only if that greeting returns "OK!".
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        If Not RFID_packet = "" Then
            Check_inserted_RFID()
        End If

        If Read_terminal = "Seltatro_RFID" Then

            Send_Message_Terminal("Terminal OK", "PC Connected")
            If Read_terminal = "OK!" Then
                Terminal_Pic1.Image = My.Resources.ledCornerGreen
                Terminal_Pic1.AccessibleDescription = "Green"
                ToolStripStatusLabel1.Text = ToolStripStatusLabel1.Text & "And terminal connected!"
            End If

        End If

    End Sub

    ''' <summary>
    ''' Resolves RFID_packet in a fixed order: staff cards first, then customers in the database,
    ''' and otherwise opens registration with the key prefilled. The customer and registration paths
    ''' clear RFID_packet so the next reader poll does not repeat them, while a staff match leaves
    ''' it set.
    ''' </summary>
    Private Sub Check_inserted_RFID()

        Dim structCustomers As New List(Of structCustomers)
        structCustomers = Nothing

        ' Staff cards short-circuit the customer lookup. The list is cleared and shows only the
        ' staff slot number and name.
        For i As Integer = 0 To RFID_user.Length - 1
            If RFID_packet = RFID_user(i) Then
                ListBox1.Items.Clear()
                ListBox1.Items.Add("User" & i & " / RFID: " & RFID_packet & " / " & Name_user(i))
                Exit Sub
            End If
        Next i

        Dim others As String = "WHERE RFID='" & Replace(RFID_packet, "'", "''") & "'"

        MyDB.GetFromCustomers(others, structCustomers)

        If structCustomers.Count > 0 Then

            ListBox1.Items.Clear()
            ' Every matching customer row is listed, although the key is expected to be unique.
            ' The 1-based loop indexes the list at i - 1.
            For i As Integer = 1 To structCustomers.Count
                ListBox1.Items.Add("[Customer] AA |" & structCustomers(i - 1).AA & "|" & structCustomers(i - 1).RFID & "|  " & structCustomers(i - 1).Name & " " & structCustomers(i - 1).Surname & "  -   Points |" & structCustomers(i - 1).Bonus)
            Next i
            RFID_packet = ""
            Exit Sub

        End If

        FrmNewRegistration.TextBox_RFID.Text = RFID_packet
        RFID_packet = ""
        FrmNewRegistration.Show()

    End Sub

    Private Sub PointOptionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PointOptionsToolStripMenuItem.Click
        FrmPointOptions.Show()

    End Sub

    ''' <summary>
    ''' Polls the terminal port off the UI thread. It needs at least 16 bytes queued, reads up to
    ''' 20, and rejects packets whose CRC does not match. The first eight characters of ExplaneData
    ''' then choose between a keypad code and a card key, which are passed through Read_terminal and
    ''' Receive_Type to the completion handler.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork

        Dim lngAvailable As Integer
        Dim lngBytesReturned As Long
        Dim Read_Response As String
        Dim Lenght_Packet As Integer = 20
        Dim KeyPadString As String = "  "
        Read_Response = Space(Lenght_Packet)

        If FT_GetQueueStatus(lngHandle_terminal, lngAvailable) = FT_OK Then

            If lngAvailable >= Term_Pack_lenght Then

                modMyFTDI.ReadData(lngHandle_terminal, Read_Response, Len(Read_Response), lngBytesReturned)

                If Check_CRC(Read_Response) Then

                    ' The last two bytes read are the CRC and are dropped. A 16-byte read, for
                    ' example, leaves Mid(…, 1, 14).
                    Read_Response = Mid(Read_Response, 1, lngBytesReturned - 2)

                    If lngBytesReturned >= 14 Then

                        KeyPadString = ExplaneData(Read_Response)

                        Dim Check_Header_KeyPad As String
                        Check_Header_KeyPad = Mid(KeyPadString, 1, 8)

                        If Check_Header_KeyPad = Terminal1_Key_Header Then

                            ' The key code is two characters at position 27 of the decoded string.
                            ' Codes "00" to "09" become single digits and "12" becomes ",". Any
                            ' other code, such as "0A", "0D" or "13", stays two characters, and
                            ' Timer_Get_RFID_Tick relies on exactly that length difference.
                            Read_terminal = Mid(KeyPadString, 27, 2)

                            If Read_terminal = "00" Then Read_terminal = "0"
                            If Read_terminal = "01" Then Read_terminal = "1"
                            If Read_terminal = "02" Then Read_terminal = "2"
                            If Read_terminal = "03" Then Read_terminal = "3"
                            If Read_terminal = "04" Then Read_terminal = "4"
                            If Read_terminal = "05" Then Read_terminal = "5"
                            If Read_terminal = "06" Then Read_terminal = "6"
                            If Read_terminal = "07" Then Read_terminal = "7"
                            If Read_terminal = "08" Then Read_terminal = "8"
                            If Read_terminal = "09" Then Read_terminal = "9"
                            If Read_terminal = "12" Then Read_terminal = ","

                            Receive_Type = "Terminal1_key"
                            BackgroundWorker2.Dispose()

                        End If

                        If Check_Header_KeyPad = Terminal1_Key_RFID Then
                            ' For a card, the key is the 10 raw characters at positions 5 to 14 of
                            ' the packet, not taken from the decoded string.
                            Read_terminal = Mid(Read_Response, 5, 10)
                            Receive_Type = "Terminal1_RFID"
                            BackgroundWorker2.Dispose()

                        End If

                    End If

                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' On the UI thread, a key press is stored in TerminalKey1 for any waiting loop in
    ''' Timer_Get_RFID_Tick. A card read goes through the staff lock, then the customer lookup. A
    ''' customer card shows the name, and only when the display answers "OK!" does it arm
    ''' Timer_Get_RFID to start the product dialogue.
    ''' </summary>
    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted

        If Receive_Type = "Terminal1_key" Then
            TerminalKey1 = Read_terminal
            lbClients.Items.Add(Read_terminal)

        ElseIf Receive_Type = "Terminal1_RFID" Then

            ' With the lock setting off, the terminal counts as always unlocked, and the staff
            ' check below is skipped.
            If Terminal_Lock = False Then
                User_Open = True
            End If

            If User_Open = False Then

                ' A locked terminal accepts only staff cards. A match records Current_User,
                ' unlocks, and starts User_Off_Timer to lock again later. Any other card shows the
                ' locked message and is otherwise ignored. Thread.Sleep freezes the UI for 1.5 or
                ' 2 seconds while the message is shown.
                For i As Integer = 0 To RFID_user.Length - 1
                    If RFID_user(i) = Read_terminal Then
                        Send_Message_Terminal(Center_Ascii_LCD("User Unlocked"), Center_Ascii_LCD("Ok!"))
                        Thread.Sleep(1500)
                        Send_Message_Terminal(Center_Ascii_LCD("Terminal"), Center_Ascii_LCD("Ready!"))
                        Current_User = Name_user(i)
                        User_Open = True
                        User_Off_Timer.Enabled = True
                        Exit Sub
                    End If
                Next i
                Send_Message_Terminal(Center_Ascii_LCD("Terminal"), Center_Ascii_LCD("Locked..."))
                Thread.Sleep(2000)
                Send_Message_Terminal(Center_Ascii_LCD("Terminal"), Center_Ascii_LCD("Ready!"))

                Exit Sub
            End If

            lbClients.Items.Add(Read_terminal)

            Dim structCustomers As New List(Of structCustomers)
            Dim Rfid_check As String

            ' Keys not exactly 10 characters long are dropped without any display change.
            If Len(Read_terminal) = 10 Then
                Rfid_check = Read_terminal
                GetRFID = "WHERE RFID='" & Replace(Read_terminal, "'", "''") & "'"
                MyDB.GetFromCustomers(GetRFID, structCustomers)

                If structCustomers.Count = 1 Then
                    Send_Message_Terminal(Center_Ascii_LCD(structCustomers(0).Name), Center_Ascii_LCD(structCustomers(0).Surname))

                    ' Read_terminal now holds the display's reply to the name message, not the
                    ' card key. The stored key is already saved in GetRFID for later reloads.
                    If Read_terminal = "OK!" Then
                        Terminal_Pic1.Image = My.Resources.ledCornerGreen
                        Terminal_Pic1.AccessibleDescription = "Green"

                        TerminalKey1 = Nothing

                        ' Gives the customer two seconds to see their name before
                        ' Timer_Get_RFID_Tick asks for a product.
                        Timer_Get_RFID.Interval = 2000
                        Timer_Get_RFID.Enabled = True
                        Timer_Get_RFID.Start()

                        ToolStripStatusLabel1.Text = "Response ok from Terminal!"
                        lbClients.Items.Add(" and Feedback ok with terminal")
                    Else
                        Terminal_Pic1.Image = My.Resources.ledCornerRed
                        Terminal_Pic1.AccessibleDescription = "Red"
                        ToolStripStatusLabel1.Text = "Communication with terminal error..."
                    End If

                Else
                    Send_Message_Terminal("Unknown Key", Rfid_check)

                    If Read_terminal = "OK!" Then
                        Terminal_Pic1.Image = My.Resources.ledCornerGreen
                        Terminal_Pic1.AccessibleDescription = "Green"

                        ToolStripStatusLabel1.Text = "Response ok from Terminal!"
                        lbClients.Items.Add(" and Feedback ok with terminal")
                    Else
                        Terminal_Pic1.Image = My.Resources.ledCornerRed
                        Terminal_Pic1.AccessibleDescription = "Red"
                        ToolStripStatusLabel1.Text = "Communication with terminal error..."
                    End If

                    ListBox1.Items.Add("[Unknown_ID] " & Rfid_check & " at: " & Format(Now, " HH:mm:ss ") & " / Click for new registration")

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Sends a fixed test string to the gas USB device on each tick while its LED is marked green.
    ''' Send failures are ignored, and TimerFTDI_Tick detects the lost device separately.
    ''' </summary>
    Private Sub BackgroundWorker3_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork

        Dim SendData As String = "Test"

        Try
            modMyFTDI.SendData(lngHandle_GasUSB, SendData)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Drives the keypad dialogue for the card in GetRFID as one tick that never returns until the
    ''' dialogue ends. Each wait is a DoEvents loop, so Com_Timer keeps starting BackgroundWorker2,
    ''' whose completion writes each key into TerminalKey1. "0A" quits, "0D" shows or pays out the
    ''' bonus, and a digit picks a product. Then digits are typed as litres and "13" saves and
    ''' prints.
    ''' </summary>
    Private Sub Timer_Get_RFID_Tick(sender As Object, e As EventArgs) Handles Timer_Get_RFID.Tick

        Dim Typed_Liters As String = ""
        Dim Total_Liters As String = ""
        Dim Total_Bonus As String = ""
        Dim Total_Amount As String = ""
        Dim LabelTerminal As String

        Dim Cursor As Boolean = GetSetting("Bonus_point", "StartUp", "CheckCursor", False)

        ' The timer is stopped first so it fires once per card. Nested ticks cannot occur while
        ' the loops below pump messages.
        Timer_Get_RFID.Stop()
        TerminalKey1 = Nothing
        Send_Message_Terminal("Choose Product", "Press key 0~9")

wait_number:
        ' A String compared with Nothing is treated as "", so this loop waits until any key is
        ' present.
        Do Until Not TerminalKey1 = Nothing
            Application.DoEvents()
        Loop

        If TerminalKey1 = "0A" Then ' Keyboard Quit
            Send_Message_Terminal(Center_Ascii_LCD("Terminal"), Center_Ascii_LCD("Ready!"))
            Exit Sub

        End If

        If TerminalKey1 = "0D" Then
            'Priority RFID from terminal

            Dim structCustomers As New List(Of structCustomers)
            MyDB.GetFromCustomers(GetRFID, structCustomers)

            If structCustomers.Count = 1 Then

                ' A customer whose points reach the Bonus setting is offered the prize. With the
                ' setting at 100 and 130 points, Record_bonus leaves 30 after Enter. Below the
                ' threshold, only the total is shown.
                If CDec(GetSetting("Bonus_point", "StartUp", "Bonus", "0")) <= structCustomers(0).Bonus Then
                    ' If cutomer win bonus -> get customer / current user

                    Send_Message_Terminal(Center_Ascii_LCD(ChrW(&H6) & "Win Bonus " & structCustomers(0).Bonus), Center_Ascii_LCD("Insert user key"))

                    TerminalKey1 = Nothing
                    ' Waits for Enter ("13") to confirm the payout, or "0A" to abandon it. No
                    ' database change happens before Enter.
                    Do
                        Application.DoEvents()

                        If TerminalKey1 = "0A" Then ' Keyboard Quit
                            Send_Message_Terminal(Center_Ascii_LCD("Terminal"), Center_Ascii_LCD("Ready!"))
                            TerminalKey1 = Nothing
                            Exit Sub

                        End If

                    Loop Until TerminalKey1 = "13" ' Enter Key

                    ' Clear bonus of current winer

                    Dim PaidBonus As Integer = GetSetting("Bonus_point", "StartUp", "Bonus", "0")
                    Dim Name_customer As String = structCustomers(0).Name & " " & structCustomers(0).Surname

                    If Record_bonus(structCustomers(0).AA, structCustomers(0).Bonus, PaidBonus, Current_User, Name_customer) Then
                        Dim Bonus As String = structCustomers(0).Bonus
                        PrintCustomerWin(Bonus, Name_customer)
                        Send_Message_Terminal(Center_Ascii_LCD("Paid 100 Points"), Center_Ascii_LCD("Saving..."))
                    End If

                    Thread.Sleep(2000)
                    Send_Message_Terminal(Center_Ascii_LCD("Terminal"), Center_Ascii_LCD("Ready!"))

                    TerminalKey1 = Nothing
                    Exit Sub

                End If

                Send_Message_Terminal(Center_Ascii_LCD("Total Bonus"), Center_Ascii_LCD(structCustomers(0).Bonus & " Points"))
                Thread.Sleep(2000)
                Send_Message_Terminal(Center_Ascii_LCD("Terminal"), Center_Ascii_LCD("Ready!"))
                Exit Sub

            End If

        End If

        ' Only single-character keys (the digits and ",") select a product. Any other
        ' two-character code is discarded, and the method jumps back to wait for another key.
        If Len(TerminalKey1) > 1 Then
            TerminalKey1 = Nothing
            GoTo wait_number
        End If

        ' The product's display label, points per litre and price per litre are read from settings
        ' keyed by the digit, for example "Product3", "Points3" and "Price_lit3".
        LabelTerminal = GetSetting("Bonus_point", "StartUp", "Product" & TerminalKey1, "Nothing..")
        Dim Litro_point As String = GetSetting("Bonus_point", "StartUp", "Points" & TerminalKey1, "0")
        Dim Litro_Price As Decimal = GetSetting("Bonus_point", "StartUp", "Price_lit" & TerminalKey1, "0")

        Send_Message_Terminal(LabelTerminal, "Liters: ")
        If Cursor Then Send_Cursor_Terminal(&HC8, True)

        TerminalKey1 = Nothing

        ' Collects up to three typed characters as litres, echoes them and moves the cursor one
        ' step per character. The loop ends on "0A" or on a successful save.
        Do
            Application.DoEvents()

            ' On Enter, the customer is reloaded so the update starts from the stored totals. For
            ' example, 25 litres at 2 points and 1.5 per litre add 50 points, and an Amount of 100
            ' becomes 138, because Convert.ToInt32 rounds 137.5 to the even 138.
            If TerminalKey1 = "13" Then

                Dim structCustomers As New List(Of structCustomers)
                MyDB.GetFromCustomers(GetRFID, structCustomers)

                If structCustomers.Count = 1 Then

                    Total_Liters = structCustomers(0).Liters
                    Total_Bonus = structCustomers(0).Bonus
                    Total_Amount = structCustomers(0).Amount
                    ' Val reads up to the first non-digit, so a typed "1,5" counts as 1 litre, and
                    ' an empty entry counts as 0.
                    Dim Liters As Integer = Convert.ToInt32(Val(Typed_Liters))
                    Total_Liters = Convert.ToString(Convert.ToInt32(Convert.ToDecimal(Total_Liters)) + Liters)
                    Dim EarnedBonus As Decimal = Convert.ToDecimal(Litro_point)
                    Dim AmountNow As Integer = Convert.ToInt32(Convert.ToDecimal(Total_Amount))
                    Dim BonusNow As Integer = Convert.ToInt32(Convert.ToDecimal(Total_Bonus))
                    EarnedBonus = EarnedBonus * Liters
                    Total_Bonus = Convert.ToString(Convert.ToInt32(BonusNow + EarnedBonus))
                    Total_Amount = Convert.ToString(Convert.ToInt32(AmountNow + (Liters * Litro_Price)))

                    ' Every column is copied from the loaded row and only Bonus, Liters, Amount
                    ' and ChangeTime are replaced, because AddRecordCustomers receives the whole
                    ' record.
                    Dim structUpdate As New structCustomers
                    structUpdate.AA = structCustomers(0).AA
                    structUpdate.RecTime = structCustomers(0).RecTime
                    structUpdate.ChangeTime = TimeToUnix(Now)
                    structUpdate.RFID = structCustomers(0).RFID
                    structUpdate.CarNumber = structCustomers(0).CarNumber
                    structUpdate.Outputs = structCustomers(0).Outputs
                    structUpdate.Name = structCustomers(0).Name
                    structUpdate.Surname = structCustomers(0).Surname
                    structUpdate.Phone = structCustomers(0).Phone
                    structUpdate.Address = structCustomers(0).Address
                    structUpdate.Email = structCustomers(0).Email
                    structUpdate.Bonus = Total_Bonus
                    structUpdate.Liters = Total_Liters
                    structUpdate.Amount = Total_Amount
                    structUpdate.Notes = structCustomers(0).Notes

                    If MyDB.AddRecordCustomers(structUpdate) Then

                        lbClients.Items.Add("Recond to DB ok!")
                        Send_Message_Terminal("Saved", "Bonus: " & Total_Bonus)
                        Dim Bonus_2 As String = EarnedBonus
                        Dim name_2 As String = structCustomers(0).Name & " " & structCustomers(0).Surname
                        Dim Chk_print As Boolean
                        Chk_print = PrintCustomerTotal(Bonus_2, Total_Bonus, name_2)
                        EarnedBonus = Bonus_2

                        ListBox1.Items.Add(structCustomers(0).Surname & " " & structCustomers(0).Name & " at: " & Format(Now, "HH:mm:ss") & " --> got bonus: " & EarnedBonus)
                        Thread.Sleep(2000)
                        Send_Message_Terminal(Center_Ascii_LCD("Terminal"), Center_Ascii_LCD("Ready!"))

                        Exit Sub
                    Else
                        lbClients.Items.Add("Problem recoding in DB...")
                    End If

                End If

            End If

            ' A stray "OK!" from an earlier display update lands in TerminalKey1 through the
            ' shared Read_terminal. It is treated as a health signal and cleared, so it is not
            ' taken as input.
            If TerminalKey1 = "OK!" Then

                Terminal_Pic1.Image = My.Resources.ledCornerGreen
                Terminal_Pic1.AccessibleDescription = "Green"

                ToolStripStatusLabel1.Text = "Response ok from Terminal!"
                TerminalKey1 = Nothing
            End If

            ' Input is capped at three characters. Further digits are left in TerminalKey1 and not
            ' appended.
            If Len(Typed_Liters) < 3 Then
                If Len(TerminalKey1) = 1 Then
                    Typed_Liters &= TerminalKey1
                    TerminalKey1 = Nothing
                    Send_Message_Terminal(LabelTerminal, "Liters: " & Typed_Liters)
                    If Cursor Then Send_Cursor_Terminal(200 + Len(Typed_Liters), True)
                End If
            End If

        Loop Until TerminalKey1 = "0A" ' Keyboard Quit

        Send_Message_Terminal(Center_Ascii_LCD("Terminal"), Center_Ascii_LCD("Ready!"))

        TerminalKey1 = Nothing

    End Sub

    ''' <summary>
    ''' Deducts PaidBonus from the customer's points, then writes the customer update and a
    ''' "Customer won bonus" transaction row. It returns True only when both writes succeed, and
    ''' False when the customer update fails.
    ''' </summary>
    Public Function Record_bonus(ByVal AA As Integer, ByVal TotalBonus As Decimal, ByVal PaidBonus As Integer, ByVal CurrentUser As String, ByVal Name As String) As Boolean

        TotalBonus -= PaidBonus

        Dim customerUpdate As New structCustomers
        ' Only AA, ChangeTime and Bonus are set, which RecordBonusCustomer uses to update the
        ' points of that one customer.
        With customerUpdate
            .AA = AA
            .ChangeTime = TimeToUnix(Now)
            .Bonus = TotalBonus
        End With

        If MyDB.RecordBonusCustomer(customerUpdate) Then
            Dim transactionRecord As New structDBTransaction
            With transactionRecord
                ' The transaction row carries AA 0 together with the customer key, the staff user
                ' and the points paid and remaining.
                .AA = 0
                .CustomerAA = AA
                .CustomerName = Name
                .dbTime = TimeToUnix(Now)
                .Notes = "Customer won bonus"
                .PaidBonus = PaidBonus
                .RemainBonus = TotalBonus
                .User = CurrentUser
            End With
            If MyDB.AddRecordDBTransaction(transactionRecord) Then
                Return True
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Computes a 16-bit CRC with generator 8005 hex, kept in the top half of a 32-bit register.
    ''' The first two characters seed the register, each pair from indices 2 to 14 is shifted
    ''' through it 16 bits at a time, and 16 final shifts flush it. The result is the top 16 bits.
    ''' An odd-length input gets Chr(0) in front, and the input must supply at least 16 characters
    ''' after that padding.
    ''' </summary>
    Public Function Generate_CRC(PacketWithCRC As String) As Integer

        Const poly As Integer = &H80050000

        Dim i As Integer
        Dim j As Integer

        Dim Lcheck_sum As Integer
        Dim shift_buff As UInt16
        Dim Number_of_data As Integer

        ' Curiefies Lenght of packet for zeroing last byty
        Number_of_data = Len(PacketWithCRC)
        'INCASE the the number of data is 13 Alert!
        If Number_of_data Mod 2 = 1 Then
            PacketWithCRC = Chr(0) & PacketWithCRC
            Number_of_data += 1
        End If

        ' This convert a string to an array ..(Note that VBasic arraies starts at 0..)
        Dim Temp_1() As Char = PacketWithCRC.ToCharArray

        ' Creating the checksum
        Lcheck_sum = Asc(Temp_1(0))
        ' The first two characters form the top 16 bits, and each following pair is ORed into the
        ' low half before its 16 shifts.
        Lcheck_sum = (Lcheck_sum << 8) '
        Lcheck_sum = Lcheck_sum Or Asc(Temp_1(1))
        Lcheck_sum = (Lcheck_sum << 16)

        For i = 2 To 14 Step 2
            shift_buff = Asc(Temp_1(i))
            shift_buff = (shift_buff << 8)
            shift_buff = shift_buff Or Asc(Temp_1(i + 1))
            Lcheck_sum = Lcheck_sum Or shift_buff
            For j = 1 To 16
                ' The sign bit is tested directly, because &H80000000 is negative as an Integer. A
                ' set bit is shifted out and the generator is XORed in.
                If (Lcheck_sum And &H80000000) = &H80000000 Then
                    Lcheck_sum = (Lcheck_sum << 1)
                    Lcheck_sum = Lcheck_sum Xor poly
                Else
                    Lcheck_sum = (Lcheck_sum << 1)
                End If

            Next
        Next

        For j = 1 To 16
            If (Lcheck_sum And &H80000000) = &H80000000 Then
                Lcheck_sum = (Lcheck_sum << 1)
                Lcheck_sum = Lcheck_sum Xor poly
            Else
                Lcheck_sum = (Lcheck_sum << 1)
            End If
        Next

        Lcheck_sum = (Lcheck_sum >> 16) And &HFFFF
        Return Lcheck_sum

    End Function
    ''' <summary>
    ''' Recomputes the packet CRC the same way as Generate_CRC, but over characters 0 to 13 only,
    ''' and compares it with the big-endian value in characters 14 and 15. BackgroundWorker2_DoWork
    ''' passes its 20-character read buffer, so the CRC must sit at those fixed positions whatever
    ''' the actual reply length.
    ''' </summary>
    Public Function Check_CRC(Packet As String) As Boolean

        Dim Lcheck_sum As Integer
        Dim shift_buff As UInt16
        Dim Compared_CRC As UInt16 = 0

        Const poly As Integer = &H80050000

        Try

            Dim i As Integer
            Dim j As Integer

            Dim Number_of_data As Integer

            ' Curiefies Lenght of packet for zeroing last byty
            Number_of_data = Len(Packet)
            'INCASE the the number of data is 13 Alert!

            If Number_of_data Mod 2 = 1 Then
                Packet = Chr(0) & Packet
                Number_of_data += 1
            End If

            ' This convert a string to an array ..(Note that VBasic arraies starts at 0..)
            Dim Temp_1() As Char = Packet.ToCharArray

            Compared_CRC = Asc(Temp_1(14))
            Compared_CRC = (Compared_CRC << 8) '
            Compared_CRC = Compared_CRC Or Asc(Temp_1(15))

            ' Caretaking the checksum..
            Lcheck_sum = Asc(Temp_1(0))
            Lcheck_sum = (Lcheck_sum << 8) '
            Lcheck_sum = Lcheck_sum Or Asc(Temp_1(1))
            Lcheck_sum = (Lcheck_sum << 16)

            ' The data pairs stop at index 12, because indices 14 and 15 hold the transmitted CRC
            ' read above.
            For i = 2 To 12 Step 2
                shift_buff = Asc(Temp_1(i))
                shift_buff = (shift_buff << 8)
                shift_buff = shift_buff Or Asc(Temp_1(i + 1))
                Lcheck_sum = Lcheck_sum Or shift_buff

                For j = 1 To 16
                    If (Lcheck_sum And &H80000000) = &H80000000 Then
                        Lcheck_sum = (Lcheck_sum << 1)
                        Lcheck_sum = Lcheck_sum Xor poly
                    Else
                        Lcheck_sum = (Lcheck_sum << 1)
                    End If

                Next
            Next

            For j = 1 To 16
                If (Lcheck_sum And &H80000000) = &H80000000 Then
                    Lcheck_sum = (Lcheck_sum << 1)
                    Lcheck_sum = Lcheck_sum Xor poly
                Else
                    Lcheck_sum = (Lcheck_sum << 1)
                End If
            Next

            Lcheck_sum = (Lcheck_sum >> 16) And &HFFFF

        Catch ex As Exception

        End Try

        If Lcheck_sum = Compared_CRC Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' One-shot: locks the terminal again and disables itself, so each staff unlock lasts one timer
    ''' interval.
    ''' </summary>
    Private Sub User_off_Timer_Tick(sender As Object, e As EventArgs) Handles User_Off_Timer.Tick
        User_Open = False
        User_Off_Timer.Enabled = False
    End Sub

    ''' <summary>
    ''' Settings keys are 1-based ("User1" to "User5") while the arrays are 0-based. Missing
    ''' settings leave a slot as "".
    ''' </summary>
    Public Sub Read_Users()
        For i As Integer = 0 To RFID_user.Length - 1
            RFID_user(i) = GetSetting("Bonus_point", "StartUp", "User" & (i + 1), "")
            Name_user(i) = GetSetting("Bonus_point", "StartUp", "UserName" & (i + 1), "")
        Next i
    End Sub

    Private Sub TotalBonusToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TotalBonusToolStripMenuItem.Click

        FrmTotalBonus.Show()

    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs)

    End Sub

    Private Sub PrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintToolStripMenuItem.Click
        PrintDialog1.ShowDialog()
    End Sub

    Private Sub RegistrationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegistrationToolStripMenuItem.Click
        FrmRegistration.Show()
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub CompatibilityToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CompatibilityToolStripMenuItem.Click
        FrmCompatibility.Show()
        FrmCompatibility.Focus()
    End Sub

    Private Sub FileSystemWatcher1_Changed(sender As Object, e As FileSystemEventArgs) Handles FileSystemWatcher1.Changed

    End Sub

    Private Sub FileSystemWatcher1_Created(sender As Object, e As FileSystemEventArgs)

    End Sub

    ''' <summary>
    ''' Handles a new transaction XML file in the watched folder. It reads the first row of the
    ''' first table, skips a TransSeqNum already in ElvisQueue, and otherwise enqueues the fields.
    ''' The ChkElbisNewProtocol setting chooses between the shorter legacy layout and the newer
    ''' layout with net price, VAT, product and tank. Any read or parse error is shown in a message
    ''' box.
    ''' </summary>
    Private Sub FileSystemWatcher1_Created1(sender As Object, e As FileSystemEventArgs) Handles FileSystemWatcher1.Created

        Dim ChkElbisNewProtocol As Boolean = GetSetting("Bonus_point", "StartUp", "ChkElbisNewProtocol", False)

        ' The watcher's thread may carry a read-only culture (Mono raises the event off the UI thread): use a writable copy
        System.Threading.Thread.CurrentThread.CurrentCulture = CType(System.Threading.Thread.CurrentThread.CurrentCulture.Clone, CultureInfo)
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."

        ' Short pauses give the writer time to finish. A missing file gets one extra 100 ms wait
        ' before the read is tried anyway.
        System.Threading.Thread.Sleep(50) ' Wait ready writting file

        Dim newFile As String

        Dim fullfile As String = Folder_transactions & "\" & e.Name

        If Not IO.File.Exists(fullfile) Then
            Thread.Sleep(100)
        End If

        If ChkElbisNewProtocol = False Then

            Try
                Dim objReader As StreamReader
                Dim strLine As String
                Dim XML_file As String = Nothing

                ' The legacy path joins the file's lines without line breaks before parsing. The
                ' XML reader ignores the lost breaks between elements.
                objReader = New StreamReader(Folder_transactions & "\" & e.Name)
                strLine = objReader.ReadLine
                XML_file = strLine

                Do Until strLine Is Nothing
                    strLine = objReader.ReadLine
                    XML_file += strLine
                Loop

                objReader.Close()

                Dim stringReader As StringReader = New StringReader(XML_file)  ' Create string reader (XML)
                Dim Document_dataset As New DataSet                                            ' Create new Dataset
                Document_dataset.ReadXml(XmlReader.Create(stringReader, New XmlReaderSettings()))   ' Read XML to Dataset
                Dim Document_dataview As New DataView(Document_dataset.Tables(0))          ' Create dataview

                newFile = Document_dataview(0).Item("TransSeqNum").ToString

                Dim elvisfile_seq As New ElvisFile

                ' An empty queue jumps straight to filling the record. Otherwise a matching
                ' TransSeqNum ends the handler without adding a duplicate.
                If ElvisQueue.Count = 0 Then GoTo read_file2
                For Each QueuedFile As ElvisFile In ElvisQueue
                    elvisfile_seq = QueuedFile
                    If newFile = elvisfile_seq.TransSeqNum Then Exit Sub
                Next

read_file2:

                elvisfile_seq.TransSeqNum = Document_dataview(0).Item("TransSeqNum").ToString
                elvisfile_seq.GradeID = Document_dataview(0).Item("GradeID").ToString
                elvisfile_seq.MoneyEu = Document_dataview(0).Item("MoneyEu").ToString
                elvisfile_seq.FinTime = Document_dataview(0).Item("FinTime").ToString
                elvisfile_seq.VolumeLt = Document_dataview(0).Item("VolumeLt").ToString
                elvisfile_seq.FpID = Document_dataview(0).Item("FpID").ToString
                elvisfile_seq.NozzleID = Document_dataview(0).Item("NozzleID").ToString
                elvisfile_seq.FinTime = Document_dataview(0).Item("FinTime").ToString
                elvisfile_seq.Price = Document_dataview(0).Item("Price").ToString

                ' Add to transactions queue
                Enqueue_Elvis_File(elvisfile_seq)

            Catch exdbf As Exception
                MsgBox(exdbf.Message, MsgBoxStyle.Critical, "ERROR")

            End Try

        Else

            Try
                Dim xrTransactions As XmlReader
                xrTransactions = XmlReader.Create(fullfile, New XmlReaderSettings())

                Dim Document_dataset As New DataSet                                            ' Create new Dataset
                ' The XmlReader is closed in Finally so the file is released even when ReadXml
                ' fails.
                Try
                    Document_dataset.ReadXml(xrTransactions)                                     ' Read XML to Dataset
                Finally
                    xrTransactions.Close()
                End Try
                Dim Document_dataview As New DataView(Document_dataset.Tables(0))          ' Create dataview

                newFile = Document_dataview(0).Item("TransSeqNum").ToString

                Dim elvisfile_seq As New ElvisFile

                If ElvisQueue.Count = 0 Then GoTo read_file
                For Each QueuedFile As ElvisFile In ElvisQueue
                    elvisfile_seq = QueuedFile
                    If newFile = elvisfile_seq.TransSeqNum Then Exit Sub
                Next

read_file:
                elvisfile_seq.TransSeqNum = Document_dataview(0).Item("TransSeqNum").ToString
                elvisfile_seq.GradeID = Document_dataview(0).Item("GradeID").ToString
                elvisfile_seq.Product = Document_dataview(0).Item("Product").ToString
                elvisfile_seq.MoneyEu = Document_dataview(0).Item("MoneyEu").ToString
                elvisfile_seq.FinTime = Document_dataview(0).Item("FinTime").ToString
                elvisfile_seq.VolumeLt = Document_dataview(0).Item("VolumeLt").ToString
                elvisfile_seq.MoneyEuClean = Document_dataview(0).Item("MoneyEuClean").ToString
                elvisfile_seq.VatPerc = Document_dataview(0).Item("VatPerc").ToString
                elvisfile_seq.FpID = Document_dataview(0).Item("FpID").ToString
                elvisfile_seq.NozzleID = Document_dataview(0).Item("NozzleID").ToString
                elvisfile_seq.FinTime = Document_dataview(0).Item("FinTime").ToString
                elvisfile_seq.Price = Document_dataview(0).Item("Price").ToString
                elvisfile_seq.PriceClean = Document_dataview(0).Item("PriceClean").ToString
                elvisfile_seq.Tank = Document_dataview(0).Item("Tank").ToString

                ' Add to transactions queue
                Enqueue_Elvis_File(elvisfile_seq)

            Catch exdbf As Exception
                MsgBox(exdbf.Message, MsgBoxStyle.Critical, "ERROR")

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Shows the queue size and starts the expiry worker if it is not already running. The tick
    ''' interval sets how often old transactions are dropped.
    ''' </summary>
    Private Sub TimerCheckFiles_Tick(sender As Object, e As EventArgs) Handles TimerCheckFiles.Tick

        ToolStripStatusLabel1.Text = "Last transactions: " & ElvisQueue.Count

        If Not BackgroundWorkerFile.IsBusy Then
            BackgroundWorkerFile.WorkerSupportsCancellation = True
            BackgroundWorkerFile.RunWorkerAsync()
        End If

    End Sub

    ''' <summary>
    ''' Drops the first queued transaction once its FinTime is at least 20 minutes old. A
    ''' transaction finished at 10:00 is removed on the first run at or after 10:20. Only one entry
    ''' is removed per run, and later entries wait behind the first.
    ''' </summary>
    Private Sub BackgroundWorkerFile_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerFile.DoWork

        Dim Datenow As DateTime = Now

        Dim transactionFinTime As DateTime
        transactionFinTime = (Nothing)

        ' Check if ElvisQueue empty

        If ElvisQueue.Count = 0 Then Exit Sub


        ' Get from transactions queue
        transactionFinTime = DateTime.Parse(ElvisQueue(0).FinTime)
        transactionFinTime = transactionFinTime.AddMinutes(20)

        If transactionFinTime <= Datenow Then ElvisQueue.Dequeue()

    End Sub

    ''' <summary>
    ''' Watchdog for the three USB devices. Any open handle whose queue-status call fails is closed
    ''' and cleared, and its LEDs turn red. If any handle is empty afterwards, BackgroundWorkerFTDI
    ''' re-enumerates. Nothing runs while that worker is still busy, so two enumerations never
    ''' overlap.
    ''' </summary>
    Private Sub TimerFTDI_Tick(sender As Object, e As EventArgs) Handles TimerFTDI.Tick

        If BackgroundWorkerFTDI.IsBusy Then Exit Sub

        Dim lngAvailable As Integer

        If Not lngHandle_terminal = vbNullString Then

            If Not FT_GetQueueStatus(lngHandle_terminal, lngAvailable) = FT_OK Then
                CloseDevice(lngHandle_terminal)
                ' An empty handle is the signal both for BackgroundWorker1 and BackgroundWorker2
                ' to stop polling and for re-enumeration to reopen the device.
                lngHandle_terminal = vbNullString

                If Me.InvokeRequired Then
                    Me.Invoke(CType(Sub()
                                        ToolStripStatusLabel1.Text = "USB adapter disconnected!"
                                    End Sub, _
                                     MethodInvoker))

                    Me.Invoke(CType(Sub()
                                        USB_Pic.Image = My.Resources.ledCornerRed
                                    End Sub, _
                                     MethodInvoker))

                    Me.Invoke(CType(Sub()
                                        Terminal_Pic1.Image = My.Resources.ledCornerRed
                                    End Sub, _
                                     MethodInvoker))

                    Me.Invoke(CType(Sub()
                                        ' The "Red" marker stops Com_Timer from starting
                                        ' BackgroundWorker2, and lets BackgroundWorker1 poll
                                        ' Check_terminal again.
                                        Terminal_Pic1.AccessibleDescription = "Red"
                                    End Sub, _
                                    MethodInvoker))
                Else
                    ToolStripStatusLabel1.Text = "USB adapter disconnected!"
                    USB_Pic.Image = My.Resources.ledCornerRed
                    Terminal_Pic1.Image = My.Resources.ledCornerRed
                    Terminal_Pic1.AccessibleDescription = "Red"
                End If

            End If

        End If


        If Not lngHandle_GasUSB = vbNullString Then


            If Not FT_GetQueueStatus(lngHandle_GasUSB, lngAvailable) = FT_OK Then
                CloseDevice(lngHandle_GasUSB)
                lngHandle_GasUSB = vbNullString

                If Me.InvokeRequired Then
                    Me.Invoke(CType(Sub()
                                        ToolStripStatusLabel1.Text = "GAS USB adapter disconnected!"
                                    End Sub, _
                                     MethodInvoker))
                    Me.Invoke(CType(Sub()
                                        GasUsb_Pic.Image = My.Resources.ledCornerRed
                                    End Sub, _
                                    MethodInvoker))
                Else
                    ToolStripStatusLabel1.Text = "GAS USB adapter disconnected!"
                    GasUsb_Pic.Image = My.Resources.ledCornerRed
                End If

            End If

        End If

        If Not lngHandle_Reader = vbNullString Then

            If Not FT_GetQueueStatus(lngHandle_Reader, lngAvailable) = FT_OK Then
                CloseDevice(lngHandle_Reader)
                lngHandle_Reader = vbNullString

                If Me.InvokeRequired Then
                    Me.Invoke(CType(Sub()
                                        ToolStripStatusLabel1.Text = "USB RFID disconnected..."
                                    End Sub, _
                                     MethodInvoker))
                    Me.Invoke(CType(Sub()
                                        RFID_Pic.Image = My.Resources.ledCornerRed
                                    End Sub, _
                                    MethodInvoker))
                Else
                    ToolStripStatusLabel1.Text = "USB RFID disconnected..."
                    RFID_Pic.Image = My.Resources.ledCornerRed
                End If

            End If

        End If

        ' Enumeration starts if even one device is missing, but it opens only the devices whose
        ' handles are still empty.
        If lngHandle_terminal = vbNullString Or lngHandle_Reader = vbNullString Or lngHandle_GasUSB = vbNullString Then
            BackgroundWorkerFTDI.WorkerSupportsCancellation = True
            BackgroundWorkerFTDI.RunWorkerAsync()

        End If

    End Sub

    ''' <summary>
    ''' Lists every FTDI device by index and opens each one whose description and serial number
    ''' match a fixed pair, but only while the handle for that role is empty. The terminal and gas
    ''' devices are initialised with 150 before opening, the reader with InitDevice. Success updates
    ''' the status label and LED through Invoke. Any exception is shown in a message box, and the
    ''' remaining devices are not scanned.
    ''' </summary>
    Private Sub BackgroundWorkerFTDI_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerFTDI.DoWork

        Dim lngNumDevices As Integer
        Dim lngIndex As Integer
        Dim strDescription As String = ""
        Dim strSerial As String = ""


        Try
            GetTotalDevices(TotalDevices, EnumListDevices.FTDI_LIST_BY_NUMBER_ONLY)
            lngNumDevices = TotalDevices
            ' Device indices are 0-based, so the 1-based loop passes lngIndex - 1 to every call.
            For lngIndex = 1 To lngNumDevices

                GetDescription(lngIndex - 1, strDescription)
                GetSerialNumber(lngIndex - 1, strSerial)

                If lngHandle_terminal = vbNullString AndAlso strDescription = "SELTATRO LED Display" AndAlso strSerial = "00000001" Then
                    If InitFTDI(lngIndex - 1, 150) Then
                        If OpenDeviceNr(lngIndex - 1, lngHandle_terminal) = "FT_OK" Then

                            If Me.InvokeRequired Then
                                Me.Invoke(CType(Sub()
                                                    ToolStripStatusLabel1.Text = "USB adapter connected!"
                                                End Sub, _
                                                 MethodInvoker))
                                Me.Invoke(CType(Sub()
                                                    USB_Pic.Image = My.Resources.ledCornerGreen  ' Change to thread save
                                                End Sub, _
                                                 MethodInvoker))
                            Else
                                ToolStripStatusLabel1.Text = "USB adapter connected!"
                                USB_Pic.Image = My.Resources.ledCornerGreen
                            End If

                        End If
                    End If
                End If

                If lngHandle_Reader = vbNullString AndAlso strDescription = "SELTATRO RFID" AndAlso strSerial = "00000010" Then
                    If InitDevice(lngIndex - 1) Then
                        If OpenDeviceNr(lngIndex - 1, lngHandle_Reader) = "FT_OK" Then
                            If Me.InvokeRequired Then
                                Me.Invoke(CType(Sub()
                                                    ToolStripStatusLabel1.Text = "USB RFID connected..."
                                                End Sub, _
                                                 MethodInvoker))
                                Me.Invoke(CType(Sub()
                                                    RFID_Pic.Image = My.Resources.ledCornerGreen  ' Change to thread save
                                                End Sub, _
                                                 MethodInvoker))
                            Else
                                ToolStripStatusLabel1.Text = "USB RFID connected..."
                                RFID_Pic.Image = My.Resources.ledCornerGreen
                            End If

                        End If
                    End If
                End If

                If lngHandle_GasUSB = vbNullString AndAlso strDescription = "SELTATRO GAS" AndAlso strSerial = "00000011" Then
                    If InitGASUSB(lngIndex - 1, 150) Then
                        If OpenDeviceNr(lngIndex - 1, lngHandle_GasUSB) = "FT_OK" Then
                            If Me.InvokeRequired Then
                                Me.Invoke(CType(Sub()
                                                    ToolStripStatusLabel1.Text = "GAS USB connected..."
                                                End Sub, _
                                                 MethodInvoker))
                                Me.Invoke(CType(Sub()
                                                    GasUsb_Pic.Image = My.Resources.ledCornerGreen  ' Change to thread save
                                                End Sub, _
                                                 MethodInvoker))
                            Else
                                ToolStripStatusLabel1.Text = "GAS USB connected..."
                                GasUsb_Pic.Image = My.Resources.ledCornerGreen
                            End If
                        End If
                    End If
                End If

            Next

        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        End Try

    End Sub

    Private Sub BtnClearList_Click(sender As Object, e As EventArgs) Handles BtnClearList.Click
        ' Clears only the log list. Queued transactions and client connections are not affected.
        ListBox1.Items.Clear()
    End Sub

    Private Sub HelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HelpToolStripMenuItem.Click

    End Sub

End Class
