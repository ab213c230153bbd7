Imports System.IO
Imports System.Net.Sockets
Imports System.Xml.Serialization

Public Class NetworkReaderTests

    ''' <summary>
    ''' Writes the XML as UTF-8 with nothing after it, so the server receives no delimiter.
    ''' </summary>
    Private Sub Send(ByVal reader As TcpClient, ByVal xml As String)
        Dim data() As Byte = Text.Encoding.UTF8.GetBytes(xml)
        reader.GetStream.Write(data, 0, data.Length)
    End Sub

    ''' <summary>
    ''' Sends a card read from reader 2, then reads until the closing ReaderInstruction tag, because
    ''' one Read may return only part of the answer. Each Read waits up to 10 seconds.
    ''' </summary>
    Private Function Ask(ByVal reader As TcpClient, ByVal card As String) As ClassXML.ReaderInstruction
        Send(reader, "<RFID><Key>" & card & "</Key><Reader>2</Reader><Time>10:00</Time></RFID>")
        Dim answer As String = ""
        Dim buffer(4095) As Byte
        reader.ReceiveTimeout = 10000
        Do Until answer.Contains("</ReaderInstruction>")
            answer &= Text.Encoding.UTF8.GetString(buffer, 0, reader.GetStream.Read(buffer, 0, buffer.Length))
        Loop
        Return CType(New XmlSerializer(GetType(ClassXML.ReaderInstruction)).Deserialize(New StringReader(answer)), ClassXML.ReaderInstruction)
    End Function

    <Fact>
    Public Sub ReadersAreServedByTheProgramsServer()
        Register("NET0000001", "Kostas", "Dimou")
        ' The first card may use reader 2; the second card may not.
        SavePermissions("NET0000001", reader2:=True)
        Register("NET0000002", "Anna", "Nikou")
        SavePermissions("NET0000002", reader2:=False)
        ' The TextTimeOut1 setting is expected back as the OutTime of an allowed answer.
        Setting("TextTimeOut1", "45")
        ' The program's private clients list is read by reflection to count the open connections.
        Dim clients As Reflection.FieldInfo = GetType(FrmBonus_point).GetField("clients", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)

        Using pump As New TcpClient("127.0.0.1", 1001), gate As New TcpClient("127.0.0.1", 1001)
            ' Only the pump client introduces itself, and its application name then appears in the
            ' main list.
            Send(pump, "<Connection><application>Pump reader</application><Password_enable>false</Password_enable><Address>2</Address></Connection>")
            Assert.True(Eventually(Function() Lines(Main.ListBox1).Any(Function(l) l.EndsWith("[TCP/IP Cliend connected] Pump reader"))), String.Join("/", OnUi(Function() Lines(Main.ListBox1))) & CType(clients.GetValue(Main), IList).Count)

            ' The gate never sent a Connection message but is still answered. The answer echoes
            ' the reader number and carries 45 as its out time.
            Dim allowed As ClassXML.ReaderInstruction = Ask(gate, "NET0000001")
            Assert.Equal({True, True, False}, {allowed.Enable, allowed.Outputs(0), allowed.Outputs(1)})
            Assert.Equal({2, 45}, {allowed.Reader, allowed.OutTime})
            Assert.Contains(OnUi(Function() Lines(Main.ListBox1)), Function(l) l.Contains("|NET0000001|  Kostas Dimou"))

            ' A card without reader-2 permission is refused with the text "No permission".
            Dim refused As ClassXML.ReaderInstruction = Ask(pump, "NET0000002")
            Assert.False(refused.Enable)
            Assert.Equal("No permission", refused.Message)

            ' No answer is awaited for an unknown card; it only has to appear as the last line of
            ' the main list.
            Send(pump, "<RFID><Key>UNKNOWN001</Key><Reader>2</Reader><Time>10:00</Time></RFID>")
            Assert.True(Eventually(Function() Lines(Main.ListBox1).Last.StartsWith("[Unknown_ID] UNKNOWN001 at: ")))
            ' Clicking that line opens the new-registration form with the card already filled in.
            OnUi(Sub() ClickLine(Main.ListBox1, Main.ListBox1.Items.Count - 1))
            Assert.Equal("UNKNOWN001", OnUi(Function() Forms.FrmNewRegistration.TextBox_RFID.Text))
            Assert.True(OnUi(Function() Forms.FrmNewRegistration.Visible))
            OnUi(Sub() Forms.FrmNewRegistration.Close())
            Assert.Equal(2, OnUi(Function() CType(clients.GetValue(Main), IList).Count))
        End Using
        ' Closing both clients at End Using must empty the clients list.
        Assert.True(Eventually(Function() CType(clients.GetValue(Main), IList).Count = 0))
    End Sub

End Class
