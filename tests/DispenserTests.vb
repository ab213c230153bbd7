Imports System.IO

Public Class DispenserTests

    Private Function Queued(ByVal sequence As Integer) As ElvisFile
        ' Waits until ElvisQueue holds a file with the given TransSeqNum and then returns it. On
        ' timeout, the failure text lists the program's recorded messages.
        Assert.True(Eventually(Function() ElvisQueue.Cast(Of ElvisFile).Any(Function(f) f.TransSeqNum = sequence)), "transaction " & sequence & " was not queued " & String.Join("/", Messages))
        Return ElvisQueue.Cast(Of ElvisFile).First(Function(f) f.TransSeqNum = sequence)
    End Function

    <Fact>
    Public Sub OldAndNewProtocolFilesAreQueued()
        'The station reads the dispenser's folder from the start of the program
        App.Start()
        ' Both settings are made before the form is created, because the form reads the
        ' transactions folder when it starts.
        Setting("RadioElvis", "True")
        Setting("Folder_transactions", Transactions)
        Dim station As FrmBonus_point = OnUi(Function() New FrmBonus_point)
        OnUi(Sub() station.Show())
        ' The pause gives the background folder watcher time to start before the first file is
        ' written.
        Threading.Thread.Sleep(1000) 'the watcher starts in the background
        ' With the new protocol off, a file without Product, Tank, VatPerc or the clean amounts is
        ' still queued, and its numeric fields are parsed as decimals.
        Setting("ChkElbisNewProtocol", "False")
        File.WriteAllText(Path.Combine(Transactions, "old.xml"),
            "<Transactions><Transaction><TransSeqNum>501</TransSeqNum><GradeID>2</GradeID><MoneyEu>30.5</MoneyEu>" &
            "<FinTime>" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "</FinTime><VolumeLt>20.25</VolumeLt><FpID>3</FpID>" &
            "<NozzleID>1</NozzleID><Price>1.506</Price></Transaction></Transactions>")
        Dim old As ElvisFile = Queued(501)
        Assert.Equal({2D, 30.5D, 20.25D, 3D, 1.506D}, {old.GradeID, old.MoneyEu, old.VolumeLt, old.FpID, old.Price})

        ' With the new protocol on, Product, Tank, VatPerc and MoneyEuClean are read as well.
        Setting("ChkElbisNewProtocol", "True")
        File.WriteAllText(Path.Combine(Transactions, "new.xml"),
            "<Transactions><Transaction><TransSeqNum>502</TransSeqNum><GradeID>1</GradeID><Product>Diesel</Product>" &
            "<MoneyEu>15</MoneyEu><FinTime>" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "</FinTime><VolumeLt>10</VolumeLt>" &
            "<MoneyEuClean>12.1</MoneyEuClean><VatPerc>24</VatPerc><FpID>4</FpID><NozzleID>2</NozzleID><Price>1.5</Price>" &
            "<PriceClean>1.21</PriceClean><Tank>7</Tank></Transaction></Transactions>")
        Dim recent As ElvisFile = Queued(502)
        Assert.Equal({"Diesel", "7", "24", "12.1"}, {recent.Product, CStr(recent.Tank), CStr(recent.VatPerc), CStr(recent.MoneyEuClean)})
        ' Both settings are switched off and the form is closed, so later tests do not start with
        ' the folder being read.
        Setting("ChkElbisNewProtocol", "False")
        Setting("RadioElvis", "False")
        OnUi(Sub() station.Close())
    End Sub

End Class
