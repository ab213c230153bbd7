'The database class itself, on the UI thread as the program uses it (its message boxes are answered there)
Public Class DatabaseTests

    ''' <summary>
    ''' The path ends in a semicolon; dbManagement receives paths in this form here and in the other
    ''' tests.
    ''' </summary>
    Private Const Customers As String = "c:\bonus_point\MyDB\Customers.db;"

    ''' <summary>
    ''' Builds one calibration point, with the height in F_Xiliosta and the litres in F_Litra.
    ''' </summary>
    Private Function Point(ByVal height As Integer, ByVal litres As Double) As clsVolumatricPoint
        Return New clsVolumatricPoint With {.F_Xiliosta = height, .F_Litra = litres, .F_Notes = "cal"}
    End Function

    <Fact>
    Public Sub VolumetricPointsAreSavedInOneTransactionAndATableCanBeDroppedAfterItIsChecked()
        OnUi(Sub()
                 Dim db As New dbManagement(Customers)
                 ' The table is later checked and dropped as "VT_Tank9", so the name given here
                 ' gets that prefix.
                 db.CreateVolumetricTable("Tank9")
                 Assert.True(db.AddRecordVolumetricData("Tank9", New List(Of clsVolumatricPoint) From {Point(10, 100.5), Point(20, 210)}))
                 ' A write to a table that was never created answers False, and the next write to
                 ' Tank9 still succeeds on the same connection.
                 Assert.False(db.AddRecordVolumetricData("Missing", New List(Of clsVolumatricPoint) From {Point(30, 300)}))
                 Assert.True(db.AddRecordVolumetricData("Tank9", New List(Of clsVolumatricPoint) From {Point(30, 320)}))
                 Dim saved As New List(Of clsVolumatricPoint)
                 db.GetFromVolumetricData("Tank9", "ORDER BY Height", saved)
                 ' Ordered by height, the rows come back as 100.5, 210 and 320 litres, which are
                 ' the rows of both successful writes.
                 Assert.Equal({100.5, 210, 320}, saved.Select(Function(p) p.F_Litra))

                 Assert.True(db.CheckTable("VT_Tank9"))
                 Assert.True(db.ClearTable("VT_Tank9"))
                 ' ClearTable drops the whole table, so CheckTable no longer finds it.
                 Assert.False(db.CheckTable("VT_Tank9"))
                 db.CloseConnection()
             End Sub)
    End Sub

    <Fact>
    Public Sub CustomerLimitsAreReadBackAndAFailedWriteAnswersFalse()
        Register("LIM0000001", "Sofia", "Limit")
        Dim customer As structCustomers = App.Customer("LIM0000001")
        OnUi(Sub()
                 ' The limits set here overwrite the registered record through AddRecordCustomers.
                 customer.WinLimit = 2.5D
                 customer.WinPercent = 10
                 customer.DaylyLimit = 40.5D
                 customer.DaylyTime = 3600
                 customer.DaylyLiters = 12.25D
                 Dim db As New dbManagement(Customers)
                 Assert.True(db.AddRecordCustomers(customer))
                 Dim found As New List(Of structCustomers)
                 db.GetFromCustomers("WHERE RFID='LIM0000001'", found)
                 ' DaylyTime is converted with CDec so all five values can be compared in one
                 ' decimal array.
                 Assert.Equal({2.5D, 10D, 40.5D, 3600D, 12.25D}, {found(0).WinLimit, found(0).WinPercent, found(0).DaylyLimit, CDec(found(0).DaylyTime), found(0).DaylyLiters})

                 db.CloseConnection()
                 ' After CloseConnection, each of these writes returns False rather than throwing.
                 Assert.False(db.AddRecordCustomers(customer))
                 Assert.False(db.RecordBonusCustomer(customer))
                 Assert.False(db.AddRecordDBTransaction(New structDBTransaction(True)))
             End Sub)
    End Sub

    <Fact>
    Public Sub ConsoleDatabaseConnectsAgainAndKeepsTheReceiptsDensity()
        OnUi(Sub()
                 Dim db As New dbManagement(Customers)
                 ' ConnectToDB switches this instance to another file, and calling it again while
                 ' already connected must still succeed.
                 Assert.True(db.ConnectToDB("console.db;"))
                 Dim receipt As New structReceipt(True)
                 receipt.dbDate = "2026-12-15"
                 receipt.dbTime = "2026-12-15 10:00:00"
                 receipt.Density = 0.835
                 Assert.True(db.AddRecordReceipt(receipt))
                 Assert.True(db.ConnectToDB("console.db;"))
                 Dim receipts As New List(Of structReceipt)
                 Assert.True(db.GetFromReceipt("", receipts))
                 ' The last receipt read back is the one just added, and its density survives both
                 ' the round trip and the reconnect.
                 Assert.Equal(0.835, receipts.Last.Density)
                 db.CloseConnection()
             End Sub)
    End Sub

End Class
