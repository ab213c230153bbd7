Imports System.IO

Public Class StartUpTests

    <Fact>
    Public Sub MainWindowOpensReadyAndCreatesTheEncryptedDatabase()
        App.Start()
        Dim title As String = OnUi(Function() Main.Text)
        'My.Application.Info gives the version of the program that was started: here the test runner
        Dim version As Version = Reflection.Assembly.GetEntryAssembly.GetName.Version
        Assert.EndsWith("Version " & version.Major & "." & version.Minor & "." & version.Revision, title)
        Assert.Equal("Ready!", StartStatus)
        Assert.Equal({"Ready!", "Listening IP :  127.0.0.1 - port:1001"}, StartLines)
        Assert.Equal({"Local IP 0:  127.0.0.1"}, OnUi(Function() Lines(Main.lbClients)).Take(1))
        Dim header(15) As Byte
        ' FileShare.ReadWrite lets the file be read while the program holds it open.
        Using db As New FileStream("c:\bonus_point\MyDB\Customers.db", FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            db.Read(header, 0, 16)
        End Using
        ' A plain SQLite file starts with the text "SQLite format 3", so a different header shows
        ' that the file on disk is encrypted.
        Assert.NotEqual("SQLite format 3", Text.Encoding.ASCII.GetString(header, 0, 15))
    End Sub

End Class
