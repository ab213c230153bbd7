Option Strict OFF
Option Explicit ON

Imports System.Globalization
Imports System.Data.SQLite


''' <summary>
''' Keeps one SQLite connection for the database methods of this class. The constructor opens a
''' customer database and creates Customers, DBTransaction and DBregistration. ConnectToDB reopens
''' the same connection on another file and creates the Delivery, Receipt, Bulletin, Event, Balance,
''' Totalizers, Deltia and Paralabi_Start tables, and CreateVolumetricTable adds VT_ tables on
''' demand. Writers insert a record whose AA is 0 and otherwise update the row with that AA. Readers
''' run SELECT * with a clause from the caller and rebuild records. BackupDataBase and
''' RecoverFromBackup copy Customers.db in a fixed folder.
''' </summary>
Public Class dbManagement
    ''' <summary>
    ''' Builder for the connection text. The constructor and ConnectToDB both overwrite it before
    ''' opening, so between calls it holds the settings of the most recent open. It is private, and
    ''' no other member of the class reads it.
    ''' </summary>
    Dim ConnAtrib As New SQLiteConnectionStringBuilder
    ''' <summary>
    ''' The connection that the table, write and read methods run on. Whichever of the constructor
    ''' or ConnectToDB opened it last decides which database file they act on. After CloseConnection
    ''' or a successful RecoverFromBackup it stays closed until ConnectToDB opens it again, and
    ''' commands executed on it in the meantime throw.
    ''' </summary>
    Dim MyConn As New SQLiteConnection

    ''' <summary>
    ''' Opens dbPath and makes sure the Customers, DBTransaction and DBregistration tables and their
    ''' indexes exist there. A failed open is reported in a message box and ends the constructor
    ''' early, so the object still exists but its connection stays closed. Errors from the CREATE
    ''' statements are not caught and leave New as exceptions.
    ''' </summary>
    Public Sub New(ByVal dbPath As String)

        Dim ConnectionSuccess As Boolean = False

        ' BackupDataBase and RecoverFromBackup work on Customers.db inside this folder, whatever
        ' dbPath is. CreateDirectory also builds the parent folder when that is missing, and it
        ' does nothing when the folder already exists.
        If Not IO.Directory.Exists("c:\bonus_point\MyDB") Then
            IO.Directory.CreateDirectory("c:\bonus_point\MyDB")
        End If


        'Checking Connection
        With ConnAtrib
            ' The path and the password text are joined into one string, which is then handed over
            ' whole as the builder's connection string for MyConn to copy.
            .DataSource = "Data Source=" & dbPath & "password=" & "DB_PASSWORD_PLACEHOLDER"
            .Version = 3
            .ConnectionString = ConnAtrib.DataSource
        End With
        MyConn.ConnectionString = ConnAtrib.ConnectionString

        Try
            ' If no file exists at the given path, SQLite creates an empty one on open, and the
            ' CREATE statements below then give it its tables.
            MyConn.Open()
            ConnectionSuccess = True
        Catch ex As Exception
            ' The error text is shown with the exception's source as the title. Exit Sub then
            ' skips the table creation, so the later methods meet a closed connection.
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
            ConnectionSuccess = False
            Exit Sub
        End Try

        If ConnectionSuccess Then

            Dim Cmnd As SQLiteCommand = MyConn.CreateCommand()
            ' AA is an AUTOINCREMENT key: SQLite gives new rows 1, 2, 3 and so on and does not
            ' reuse a number after a delete. So 0 never names a stored row, and the writers use it
            ' to mean a record that is not stored yet. IF NOT EXISTS makes the statement a no-op
            ' on an existing table, so data survives a restart. However, a column added to this
            ' text is not added to a database that already has Customers.
            Cmnd.CommandText = "CREATE TABLE IF NOT EXISTS Customers (AA INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT, RecTime INTEGER,ChangeTime INTEGER,RFID TEXT,CarNumber TEXT,Name TEXT,Surname TEXT,Phone TEXT,Address TEXT,Email TEXT,Bonus REAL,Liters REAL,Amount REAL,WinLimit REAL,WinPercent REAL,DaylyLimit REAL,DaylyTime INTEGER,DaylyLiters REAL,Outputs TEXT,Notes TEXT);"
            ' Each ExecuteNonQuery here runs in autocommit mode and is committed by itself. If one
            ' statement fails, the tables and indexes created before it remain.
            Cmnd.ExecuteNonQuery()

            ' The index statements use IF NOT EXISTS as well, so running the constructor again on
            ' the same file does not fail on them.
            Cmnd.CommandText = "CREATE UNIQUE INDEX IF NOT EXISTS AA_index ON Customers (AA);"
            Cmnd.ExecuteNonQuery()

            ' Customers gets a separate index on each of its columns, so a WHERE clause on any
            ' single column passed to GetFromCustomers can use an index. The price is that inserts
            ' and updates must maintain all of these indexes.
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS RecTime_index ON Customers (RecTime);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS ChangeTime_index ON Customers (ChangeTime);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS RFID_index ON Customers (RFID);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS CarNumber_index ON Customers (CarNumber);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Name_index ON Customers (Name);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Surname_index ON Customers (Surname);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Phone_index ON Customers (Phone);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Address_index ON Customers (Address);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Email_index ON Customers (Email);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Bonus_index ON Customers (Bonus);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Liters_index ON Customers (Liters);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Amount_index ON Customers (Amount);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS WinLimit_index ON Customers (WinLimit);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS WinPercent_index ON Customers (WinPercent);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS DaylyLimit_index ON Customers (DaylyLimit);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS DaylyTime_index ON Customers (DaylyTime);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS DaylyLiters_index ON Customers (DaylyLiters);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Outputs_index ON Customers (Outputs);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Notes_index ON Customers (Notes);"
            Cmnd.ExecuteNonQuery()

            Dim Cmnd2 As SQLiteCommand = MyConn.CreateCommand()
            ' DBTime, CustomerAA, ClearPaid, PaidBonus and RemainBonus are INTEGER columns.
            ' SQLite's column affinity turns the quoted values written by AddRecordDBTransaction
            ' into numbers when they read as numbers, and keeps them as text otherwise.
            Cmnd2.CommandText = "CREATE TABLE IF NOT EXISTS DBTransaction (AA INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT, DBTime INTEGER,CustomerAA INTEGER,CustomerName STRING,ClearPaid INTEGER,PaidBonus INTEGER,RemainBonus INTEGER,User TEXT ,Notes TEXT);"
            Cmnd2.ExecuteNonQuery()

            Cmnd2.CommandText = "CREATE UNIQUE INDEX IF NOT EXISTS AA_index ON DBTransaction (AA);"
            Cmnd2.ExecuteNonQuery()

            ' Like Customers, DBTransaction gets one index per column, so a filter handed to
            ' GetFromDBTransaction, such as WHERE CustomerAA = 7, can be answered from an index.
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS DBTime_index ON DBTransaction (DBTime);"
            Cmnd2.ExecuteNonQuery()
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS CustomerAA_index ON DBTransaction (CustomerAA);"
            Cmnd2.ExecuteNonQuery()
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS CustomerName_index ON DBTransaction (CustomerName);"
            Cmnd2.ExecuteNonQuery()
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS ClearPaid_index ON DBTransaction (ClearPaid);"
            Cmnd2.ExecuteNonQuery()
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS PaidBonus_index ON DBTransaction (PaidBonus);"
            Cmnd2.ExecuteNonQuery()
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS RemainBonus_index ON DBTransaction (RemainBonus);"
            Cmnd2.ExecuteNonQuery()
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS User_index ON DBTransaction (User);"
            Cmnd2.ExecuteNonQuery()
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS Notes_index ON DBTransaction (Notes);"
            Cmnd2.ExecuteNonQuery()

            Dim Cmnd3 As SQLiteCommand = MyConn.CreateCommand()
            ' DBregistration stores RegTime, Exp_Time and Enable as INTEGER and the remaining
            ' fields as TEXT. AddRecordDBregistration and GetFromDBregistration write and read
            ' exactly these eleven columns besides AA.
            Cmnd3.CommandText = "CREATE TABLE IF NOT EXISTS DBregistration (AA INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT, RegTime INTEGER,Exp_Time INTEGER,Processor TEXT,HardDisk TEXT,Motherboard TEXT,PC_ID TEXT,Register_key TEXT,Customer TEXT,Enable INTEGER,MAC TEXT,Notes TEXT);"
            Cmnd3.ExecuteNonQuery()

            Cmnd3.CommandText = "CREATE UNIQUE INDEX IF NOT EXISTS AA_index ON DBregistration (AA);"
            Cmnd3.ExecuteNonQuery()

            ' One index per DBregistration column, so filters given to GetFromDBregistration, such
            ' as WHERE Enable = 1, can use an index.
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS RegTime_index ON DBregistration (RegTime);"
            Cmnd3.ExecuteNonQuery()
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS Exp_Time_index ON DBregistration (Exp_Time);"
            Cmnd3.ExecuteNonQuery()
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS Processor_index ON DBregistration (Processor);"
            Cmnd3.ExecuteNonQuery()
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS HardDisk_index ON DBregistration (HardDisk);"
            Cmnd3.ExecuteNonQuery()
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS Motherboard_index ON DBregistration (Motherboard);"
            Cmnd3.ExecuteNonQuery()
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS PC_ID_index ON DBregistration (PC_ID);"
            Cmnd3.ExecuteNonQuery()
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS Register_key_index ON DBregistration (Register_key);"
            Cmnd3.ExecuteNonQuery()
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS Customer_index ON DBregistration (Customer);"
            Cmnd3.ExecuteNonQuery()
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS Enable_index ON DBregistration (Enable);"
            Cmnd3.ExecuteNonQuery()
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS MAC_index ON DBregistration (MAC);"
            Cmnd3.ExecuteNonQuery()
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS Notes_index ON DBregistration (Notes);"
            Cmnd3.ExecuteNonQuery()

        End If

    End Sub

    ''' <summary>
    ''' Closes the current database and reopens the shared connection on dbPath with its own
    ''' password text. It then makes sure the eight tables Delivery, Receipt, Bulletin, Event,
    ''' Balance, Totalizers, Deltia and Paralabi_Start exist with their indexes. Returns True only
    ''' when the open succeeded; a failed open shows a message box, skips table creation and returns
    ''' False. After a True result every later write and read, including the customer methods, acts
    ''' on this file.
    ''' </summary>
    Public Function ConnectToDB(ByVal dbPath As String) As Boolean
        Dim Pass As String = ""
        Dim ConnectionSuccess As Boolean = False

        'Checking Connection
        With ConnAtrib
            ' Built the same way as in the constructor but with a different password text, so the
            ' two kinds of database file are opened with different passwords.
            .DataSource = "Data Source=" & dbPath & "password=" & "CONSOLE_DB_PASSWORD_PLACEHOLDER"
            .Version = 3
            .ConnectionString = ConnAtrib.DataSource
        End With
        ' An open connection's connection string cannot be changed, so the current connection is
        ' closed first. Close on a connection that is already closed, as after a failed
        ' constructor or CloseConnection, does nothing.
        MyConn.Close()
        MyConn.ConnectionString = ConnAtrib.ConnectionString

        Try
            MyConn.Open()
            ConnectionSuccess = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
            ' Unlike the constructor, a failure does not leave the method here: control skips the
            ' table block and reaches the Return with False.
            ConnectionSuccess = False
        End Try

        If ConnectionSuccess AndAlso Pass <> "" Then MyConn.ChangePassword(Pass)

        If ConnectionSuccess Then

            Dim Cmnd As SQLiteCommand = MyConn.CreateCommand()
            ' Date and Time are declared DATE and TIME, which SQLite gives NUMERIC affinity. A
            ' formatted date text stays text, while a bare number would be stored as a number. As
            ' in Customers, the key is AUTOINCREMENT and the table text is not re-applied to an
            ' existing table.
            Cmnd.CommandText = "CREATE TABLE IF NOT EXISTS Delivery (AA INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT, Date DATE,Time TIME,TransNum INTEGER,DeliveryType INTEGER,Product INTEGER,NozzleID INTEGER,NozzleAA INTEGER,NozzleNum INTEGER,ReceiptNumber INTEGER,Tank INTEGER,Volume REAL,Volume15 REAL,Amount REAL,Price REAL,LogRestOfTank REAL,RealRestOfTank REAL,RealRestOfTank15 REAL,Uncertainty REAL,Temperature REAL,VergaLevel REAL,Shift INTEGER,Tag INTEGER,Tax REAL,Discount REAL,Pistosi INTEGER,FiscalMark TEXT,Notes TEXT);"
            Cmnd.ExecuteNonQuery()

            Cmnd.CommandText = "CREATE UNIQUE INDEX IF NOT EXISTS AA_index ON Delivery (AA);"
            Cmnd.ExecuteNonQuery()

            ' Indexes on every Delivery column, one statement each. As with the other tables, they
            ' speed up filtered reads and make every insert slower.
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Date_index ON Delivery (Date);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Time_index ON Delivery (Time);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS TransNum_index ON Delivery (TransNum);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS DeliveryType_index ON Delivery (DeliveryType);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Product_index ON Delivery (Product);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS NozzleID_index ON Delivery (NozzleID);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS NozzleAA_index ON Delivery (NozzleAA);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS NozzleNum_index ON Delivery (NozzleNum);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS ReceiptNumber_index ON Delivery (ReceiptNumber);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Tank_index ON Delivery (Tank);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Volume_index ON Delivery (Volume);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Volume15_index ON Delivery (Volume15);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Amount_index ON Delivery (Amount);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Price_index ON Delivery (Price);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS LogRestOfTank_index ON Delivery (LogRestOfTank);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS RealRestOfTank_index ON Delivery (RealRestOfTank);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS RealRestOfTank15_index ON Delivery (RealRestOfTank15);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Uncertainty_index ON Delivery (Uncertainty);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Temperature_index ON Delivery (Temperature);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS VergaLevel_index ON Delivery (VergaLevel);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Shift_index ON Delivery (Shift);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Tag_index ON Delivery (Tag);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Tax_index ON Delivery (Tax);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Discount_index ON Delivery (Discount);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Pistosi_index ON Delivery (Pistosi);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS FiscalMark_index ON Delivery (FiscalMark);"
            Cmnd.ExecuteNonQuery()
            Cmnd.CommandText = "CREATE INDEX IF NOT EXISTS Notes_index ON Delivery (Notes);"
            Cmnd.ExecuteNonQuery()

            Dim Cmnd2 As SQLiteCommand = MyConn.CreateCommand()
            ' Receipt rows point at other records through the AA numbers held in Product, Tank and
            ' BulletinAA, which AddRecordReceipt takes from the Product, Tank and Bulletin values
            ' of the record it writes. TransNum, ReceiptionStatus and ReceiptionType are INTEGER,
            ' and the value, level, temperature and density columns are REAL.
            Cmnd2.CommandText = "CREATE TABLE IF NOT EXISTS Receipt (AA INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT, Date DATE,Time TIME,TransNum INTEGER,Product INTEGER,Tank INTEGER,BulletinAA INTEGER,ReceiptionStatus INTEGER,ReceiptionType INTEGER,ReceiptionValue REAL,ReceiptionValue15 REAL,LogRestOfTank REAL,RealLevelOfTank REAL,RealRestOfTank REAL,RealRestOfTank15 REAL,Uncertainty REAL,Temperature REAL,Density REAL,Notes TEXT);"
            Cmnd2.ExecuteNonQuery()

            Cmnd2.CommandText = "CREATE UNIQUE INDEX IF NOT EXISTS AA_index ON Receipt (AA);"
            Cmnd2.ExecuteNonQuery()

            ' Receipt index statements, used by the filters passed to GetFromReceipt.
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS Date_index ON Receipt (Date);"
            Cmnd2.ExecuteNonQuery()
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS Time_index ON Receipt (Time);"
            Cmnd2.ExecuteNonQuery()
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS TransNum_index ON Receipt (TransNum);"
            Cmnd2.ExecuteNonQuery()
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS Product_index ON Receipt (Product);"
            Cmnd2.ExecuteNonQuery()
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS Tank_index ON Receipt (Tank);"
            Cmnd2.ExecuteNonQuery()
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS BulletinAA_index ON Receipt (BulletinAA);"
            Cmnd2.ExecuteNonQuery()
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS ReceiptionStatus_index ON Receipt (ReceiptionStatus);"
            Cmnd2.ExecuteNonQuery()
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS ReceiptionStatus_index ON Receipt (ReceiptionType);"
            Cmnd2.ExecuteNonQuery()
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS ReceiptionValue_index ON Receipt (ReceiptionValue);"
            Cmnd2.ExecuteNonQuery()
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS ReceiptionValue15_index ON Receipt (ReceiptionValue15);"
            Cmnd2.ExecuteNonQuery()
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS LogRestOfTank_index ON Receipt (LogRestOfTank);"
            Cmnd2.ExecuteNonQuery()
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS RealLevelOfTank_index ON Receipt (RealLevelOfTank);"
            Cmnd2.ExecuteNonQuery()
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS RealRestOfTank15_index ON Receipt (RealRestOfTank15);"
            Cmnd2.ExecuteNonQuery()
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS Uncertainty_index ON Receipt (Uncertainty);"
            Cmnd2.ExecuteNonQuery()
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS Temperature_index ON Receipt (Temperature);"
            Cmnd2.ExecuteNonQuery()
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS Density_index ON Receipt (Density);"
            Cmnd2.ExecuteNonQuery()
            Cmnd2.CommandText = "CREATE INDEX IF NOT EXISTS Notes_index ON Receipt (Notes);"
            Cmnd2.ExecuteNonQuery()

            Dim Cmnd3 As SQLiteCommand = MyConn.CreateCommand()
            ' VAT, Type, Number, Series and TrackNumber are TEXT, so a value such as 00123 keeps
            ' its leading zeros. Product is INTEGER and holds a product AA. Volume, Volume15,
            ' Density and Temperature are REAL.
            Cmnd3.CommandText = "CREATE TABLE IF NOT EXISTS Bulletin (AA INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT, Date DATE,Time TIME,TransNum INTEGER,VAT TEXT,Type TEXT,Number TEXT,Series TEXT,TrackNumber TEXT,Product INTEGER,Volume REAL,Volume15 REAL,Density REAL,Temperature REAL,Notes TEXT);"
            Cmnd3.ExecuteNonQuery()

            Cmnd3.CommandText = "CREATE UNIQUE INDEX IF NOT EXISTS AA_index ON Bulletin (AA);"
            Cmnd3.ExecuteNonQuery()

            ' One index per Bulletin column, for the filters given to GetFromBulletin.
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS Date_index ON Bulletin (Date);"
            Cmnd3.ExecuteNonQuery()
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS Time_index ON Bulletin (Time);"
            Cmnd3.ExecuteNonQuery()
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS TransNum_index ON Bulletin (TransNum);"
            Cmnd3.ExecuteNonQuery()
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS VAT_index ON Bulletin (VAT);"
            Cmnd3.ExecuteNonQuery()
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS Type_index ON Bulletin (Type);"
            Cmnd3.ExecuteNonQuery()
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS Number_index ON Bulletin (Number);"
            Cmnd3.ExecuteNonQuery()
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS Series_index ON Bulletin (Series);"
            Cmnd3.ExecuteNonQuery()
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS TrackNumber_index ON Bulletin (TrackNumber);"
            Cmnd3.ExecuteNonQuery()
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS Product_index ON Bulletin (Product);"
            Cmnd3.ExecuteNonQuery()
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS Volume_index ON Bulletin (Volume);"
            Cmnd3.ExecuteNonQuery()
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS Volume15_index ON Bulletin (Volume15);"
            Cmnd3.ExecuteNonQuery()
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS Density_index ON Bulletin (Density);"
            Cmnd3.ExecuteNonQuery()
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS Temperature_index ON Bulletin (Temperature);"
            Cmnd3.ExecuteNonQuery()
            Cmnd3.CommandText = "CREATE INDEX IF NOT EXISTS Notes_index ON Bulletin (Notes);"
            Cmnd3.ExecuteNonQuery()

            Dim Cmnd4 As SQLiteCommand = MyConn.CreateCommand()
            ' Person is the one column besides AA declared NOT NULL. AddRecordEvents writes it as
            ' a quoted literal on both of its paths, so rows from that writer do not hold NULL
            ' there. EuromIP is TEXT, while EuromStatus and EuromPort are INTEGER.
            Cmnd4.CommandText = "CREATE TABLE IF NOT EXISTS Event (AA INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT, Date DATE,Time TIME,TransNum INTEGER,TransactionType INTEGER,ID INTEGER,IDTotal INTEGER,Shift INTEGER,ChangePriceType INTEGER,Nozzle INTEGER,ComCommand INTEGER,Tank INTEGER,TankNum INTEGER,Product INTEGER,Volume REAL,Amount REAL,Price REAL,Tax REAL,SumOfVolume REAL,SumOfAmount REAL,Uncertainty REAL,Person INTEGER NOT NULL,EuromStatus INTEGER,EuromIP TEXT,EuromPort INTEGER,ErrorType INTEGER,AlarmType INTEGER,Notes TEXT);"
            Cmnd4.ExecuteNonQuery()

            Cmnd4.CommandText = "CREATE UNIQUE INDEX IF NOT EXISTS AA_index ON Event (AA);"
            Cmnd4.ExecuteNonQuery()

            ' One index per Event column, Person included, so GetFromEvents filters on any one of
            ' them can use an index.
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS Date_index ON Event (Date);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS Time_index ON Event (Time);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS TransNum_index ON Event (TransNum);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS TransactionType_index ON Event (TransactionType);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS ID_index ON Event (ID);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS IDTotal_index ON Event (IDTotal);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS Shift_index ON Event (Shift);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS ChangePriceType_index ON Event (ChangePriceType);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS Nozzle_index ON Event (Nozzle);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS ComCommand_index ON Event (ComCommand);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS Tank_index ON Event (Tank);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS TankNum_index ON Event (TankNum);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS Product_index ON Event (Product);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS Volume_index ON Event (Volume);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS Amount_index ON Event (Amount);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS Price_index ON Event (Price);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS Tax_index ON Event (Tax);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS SumOfVolume_index ON Event (SumOfVolume);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS SumOfAmount_index ON Event (SumOfAmount);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS Uncertainty_index ON Event (Uncertainty);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS Person_index ON Event (Person);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS EuromStatus_index ON Event (EuromStatus);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS EuromIP_index ON Event (EuromIP);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS EuromPort_index ON Event (EuromPort);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS ErrorType_index ON Event (ErrorType);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS AlarmType_index ON Event (AlarmType);"
            Cmnd4.ExecuteNonQuery()
            Cmnd4.CommandText = "CREATE INDEX IF NOT EXISTS Notes_index ON Event (Notes);"
            Cmnd4.ExecuteNonQuery()

            Dim Cmnd5 As SQLiteCommand = MyConn.CreateCommand()
            ' Balance keeps DefSystem and DefBulletin with their 15 and Persent variants, the
            ' average and bulletin temperature and density, and Uncertainty, all as REAL. Product
            ' holds a product AA, as in the other tables.
            Cmnd5.CommandText = "CREATE TABLE IF NOT EXISTS Balance (AA INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT, Date DATE,Time TIME,TransNum INTEGER,Product INTEGER,DefSystem REAL,DefBulletin REAL,DefSystem15 REAL,DefBulletin15 REAL,DefSystemPersent REAL,DefBulletinPersent REAL,DefSystemPersent15 REAL,Uncertainty REAL,DefBulletinPersent15 REAL,AverageTemperature REAL,AverageDensity REAL,BulletinTemperature REAL,BulletinDensity REAL,Notes TEXT);"
            Cmnd5.ExecuteNonQuery()

            Cmnd5.CommandText = "CREATE UNIQUE INDEX IF NOT EXISTS AA_index ON Balance (AA);"
            Cmnd5.ExecuteNonQuery()

            ' One index per Balance column.
            Cmnd5.CommandText = "CREATE INDEX IF NOT EXISTS Date_index ON Balance (Date);"
            Cmnd5.ExecuteNonQuery()
            Cmnd5.CommandText = "CREATE INDEX IF NOT EXISTS Time_index ON Balance (Time);"
            Cmnd5.ExecuteNonQuery()
            Cmnd5.CommandText = "CREATE INDEX IF NOT EXISTS TransNum_index ON Balance (TransNum);"
            Cmnd5.ExecuteNonQuery()
            Cmnd5.CommandText = "CREATE INDEX IF NOT EXISTS Product_index ON Balance (Product);"
            Cmnd5.ExecuteNonQuery()
            Cmnd5.CommandText = "CREATE INDEX IF NOT EXISTS DefSystem_index ON Balance (DefSystem);"
            Cmnd5.ExecuteNonQuery()
            Cmnd5.CommandText = "CREATE INDEX IF NOT EXISTS DefBulletin_index ON Balance (DefBulletin);"
            Cmnd5.ExecuteNonQuery()
            Cmnd5.CommandText = "CREATE INDEX IF NOT EXISTS DefSystem15_index ON Balance (DefSystem15);"
            Cmnd5.ExecuteNonQuery()
            Cmnd5.CommandText = "CREATE INDEX IF NOT EXISTS DefBulletin15_index ON Balance (DefBulletin15);"
            Cmnd5.ExecuteNonQuery()
            Cmnd5.CommandText = "CREATE INDEX IF NOT EXISTS DefSystemPersent_index ON Balance (DefSystemPersent);"
            Cmnd5.ExecuteNonQuery()
            Cmnd5.CommandText = "CREATE INDEX IF NOT EXISTS DefBulletinPersent_index ON Balance (DefBulletinPersent);"
            Cmnd5.ExecuteNonQuery()
            Cmnd5.CommandText = "CREATE INDEX IF NOT EXISTS DefSystemPersent15_index ON Balance (DefSystemPersent15);"
            Cmnd5.ExecuteNonQuery()
            Cmnd5.CommandText = "CREATE INDEX IF NOT EXISTS DefBulletinPersent15_index ON Balance (DefBulletinPersent15);"
            Cmnd5.ExecuteNonQuery()
            Cmnd5.CommandText = "CREATE INDEX IF NOT EXISTS Uncertainty_index ON Balance (Uncertainty);"
            Cmnd5.ExecuteNonQuery()
            Cmnd5.CommandText = "CREATE INDEX IF NOT EXISTS AverageTemperature_index ON Balance (AverageTemperature);"
            Cmnd5.ExecuteNonQuery()
            Cmnd5.CommandText = "CREATE INDEX IF NOT EXISTS AverageDensity_index ON Balance (AverageDensity);"
            Cmnd5.ExecuteNonQuery()
            Cmnd5.CommandText = "CREATE INDEX IF NOT EXISTS BulletinTemperature_index ON Balance (BulletinTemperature);"
            Cmnd5.ExecuteNonQuery()
            Cmnd5.CommandText = "CREATE INDEX IF NOT EXISTS BulletinDensity_index ON Balance (BulletinDensity);"
            Cmnd5.ExecuteNonQuery()
            Cmnd5.CommandText = "CREATE INDEX IF NOT EXISTS Notes_index ON Balance (Notes);"
            Cmnd5.ExecuteNonQuery()

            Dim Cmnd6 As SQLiteCommand = MyConn.CreateCommand()
            ' Each Totalizers row holds a pair of REAL columns, Volume n and Amound n, for n from
            ' 0 to 33. That makes sixty-eight value columns next to the date, transaction number,
            ' CashierType, Shift and Notes.
            Cmnd6.CommandText = "CREATE TABLE IF NOT EXISTS Totalizers (AA INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT, Date DATE,Time TIME,TransNum INTEGER,CashierType INTEGER,Shift INTEGER,Volume0 REAL,Amound0 REAL,Volume1 REAL,Amound1 REAL,Volume2 REAL,Amound2 REAL,Volume3 REAL,Amound3 REAL,Volume4 REAL,Amound4 REAL,Volume5 REAL,Amound5 REAL,Volume6 REAL,Amound6 REAL,Volume7 REAL,Amound7 REAL,Volume8 REAL,Amound8 REAL,Volume9 REAL,Amound9 REAL,Volume10 REAL,Amound10 REAL,Volume11 REAL,Amound11 REAL,Volume12 REAL,Amound12 REAL,Volume13 REAL,Amound13 REAL,Volume14 REAL,Amound14 REAL,Volume15 REAL,Amound15 REAL,Volume16 REAL,Amound16 REAL,Volume17 REAL,Amound17 REAL,Volume18 REAL,Amound18 REAL,Volume19 REAL,Amound19 REAL,Volume20 REAL,Amound20 REAL,Volume21 REAL,Amound21 REAL,Volume22 REAL,Amound22 REAL,Volume23 REAL,Amound23 REAL,Volume24 REAL,Amound24 REAL,Volume25 REAL,Amound25 REAL,Volume26 REAL,Amound26 REAL,Volume27 REAL,Amound27 REAL,Volume28 REAL,Amound28 REAL,Volume29 REAL,Amound29 REAL,Volume30 REAL,Amound30 REAL,Volume31 REAL,Amound31 REAL,Volume32 REAL,Amound32 REAL,Volume33 REAL,Amound33 REAL,Notes TEXT);"
            Cmnd6.ExecuteNonQuery()

            Cmnd6.CommandText = "CREATE UNIQUE INDEX IF NOT EXISTS AA_index ON Totalizers (AA);"
            Cmnd6.ExecuteNonQuery()

            ' Only Date, Time, TransNum, CashierType and Shift are indexed here. The value columns
            ' and Notes have no index, so a filter on them reads the whole table.
            Cmnd6.CommandText = "CREATE INDEX IF NOT EXISTS Date_index ON Totalizers (Date);"
            Cmnd6.ExecuteNonQuery()
            Cmnd6.CommandText = "CREATE INDEX IF NOT EXISTS Time_index ON Totalizers (Time);"
            Cmnd6.ExecuteNonQuery()
            Cmnd6.CommandText = "CREATE INDEX IF NOT EXISTS TransNum_index ON Totalizers (TransNum);"
            Cmnd6.ExecuteNonQuery()
            Cmnd6.CommandText = "CREATE INDEX IF NOT EXISTS CashierType_index ON Totalizers (CashierType);"
            Cmnd6.ExecuteNonQuery()
            Cmnd6.CommandText = "CREATE INDEX IF NOT EXISTS Shift_index ON Totalizers (Shift);"
            Cmnd6.ExecuteNonQuery()

            Dim Cmnd7 As SQLiteCommand = MyConn.CreateCommand()
            ' Deltia rows carry a DeltioType, a FileName and the FileData text. Unlike the other
            ' Deltia columns, FileData gets no index below.
            Cmnd7.CommandText = "CREATE TABLE IF NOT EXISTS Deltia (AA INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT, Date DATE,Time TIME,TransNum INTEGER,DeltioType INTEGER,FileName TEXT,FileData TEXT,Notes TEXT);"
            Cmnd7.ExecuteNonQuery()

            Cmnd7.CommandText = "CREATE UNIQUE INDEX IF NOT EXISTS AA_index ON Deltia (AA);"
            Cmnd7.ExecuteNonQuery()

            Cmnd7.CommandText = "CREATE INDEX IF NOT EXISTS Date_index ON Deltia (Date);"
            Cmnd7.ExecuteNonQuery()
            Cmnd7.CommandText = "CREATE INDEX IF NOT EXISTS Time_index ON Deltia (Time);"
            Cmnd7.ExecuteNonQuery()
            Cmnd7.CommandText = "CREATE INDEX IF NOT EXISTS TransNum_index ON Deltia (TransNum);"
            Cmnd7.ExecuteNonQuery()
            Cmnd7.CommandText = "CREATE INDEX IF NOT EXISTS DeltioType_index ON Deltia (DeltioType);"
            Cmnd7.ExecuteNonQuery()
            Cmnd7.CommandText = "CREATE INDEX IF NOT EXISTS FileName_index ON Deltia (FileName);"
            Cmnd7.ExecuteNonQuery()
            Cmnd7.CommandText = "CREATE INDEX IF NOT EXISTS Notes_index ON Deltia (Notes);"
            Cmnd7.ExecuteNonQuery()

            Dim Cmnd8 As SQLiteCommand = MyConn.CreateCommand()
            ' Each Paralabi_Start row holds LevelNowmm, Temperature, VolumeNow, VolumeNow15 and
            ' Uncertainty as REAL plus Notes. The table has no date or time column, and
            ' AddParalabiStart fills it from a tank object.
            Cmnd8.CommandText = "CREATE TABLE IF NOT EXISTS Paralabi_Start (AA INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT, LevelNowmm REAL,Temperature REAL,VolumeNow REAL,VolumeNow15 REAL,Uncertainty REAL,Notes TEXT);"
            Cmnd8.ExecuteNonQuery()

            Cmnd8.CommandText = "CREATE UNIQUE INDEX IF NOT EXISTS AA_index ON Paralabi_Start (AA);"
            Cmnd8.ExecuteNonQuery()

            Cmnd8.CommandText = "CREATE INDEX IF NOT EXISTS LevelNowmm_index ON Paralabi_Start (LevelNowmm);"
            Cmnd8.ExecuteNonQuery()
            Cmnd8.CommandText = "CREATE INDEX IF NOT EXISTS Temperature_index ON Paralabi_Start (Temperature);"
            Cmnd8.ExecuteNonQuery()
            Cmnd8.CommandText = "CREATE INDEX IF NOT EXISTS VolumeNow_index ON Paralabi_Start (VolumeNow);"
            Cmnd8.ExecuteNonQuery()
            Cmnd8.CommandText = "CREATE INDEX IF NOT EXISTS VolumeNow15_index ON Paralabi_Start (VolumeNow15);"
            Cmnd8.ExecuteNonQuery()
            Cmnd8.CommandText = "CREATE INDEX IF NOT EXISTS Uncertainty_index ON Paralabi_Start (Uncertainty);"
            Cmnd8.ExecuteNonQuery()
            Cmnd8.CommandText = "CREATE INDEX IF NOT EXISTS Notes_index ON Paralabi_Start (Notes);"
            Cmnd8.ExecuteNonQuery()

        End If

        ' A True result means the open and all the CREATE statements succeeded, since a failing
        ' CREATE throws out of the method before this line.
        Return ConnectionSuccess
    End Function

    ''' <summary>
    ''' Closes the shared connection and forces a full garbage collection. Returns True unless Close
    ''' throws. RecoverFromBackup calls it and touches the database file only after a True result.
    ''' </summary>
    Public Function CloseConnection() As Boolean
        Try
            MyConn.Close()
            ' Collecting after the close lets command and reader objects that are no longer
            ' referenced be finalized. That releases file handles they may still hold, so the
            ' database file can be deleted or replaced right afterwards.
            GC.Collect()
            GC.WaitForFullGCComplete()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Tests whether a table can be queried. SELECT * on the given name runs, and its reader is
    ''' closed at once without reading rows. An existing table gives True even when empty. A missing
    ''' table, or a name that does not parse, makes the statement throw and gives False.
    ''' </summary>
    Public Function CheckTable(ByVal strTableName As String) As Boolean
        Dim myCMD As SQLiteCommand = MyConn.CreateCommand()
        myCMD.CommandText = "SELECT * FROM " & strTableName
        Try
            myCMD.ExecuteReader().Close()
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Removes the table itself, structure and indexes included, not just its rows. IF EXISTS makes
    ''' a missing table count as success. Depending on the table, writes to it then fail until the
    ''' constructor, ConnectToDB or CreateVolumetricTable creates it again. A volumetric table must
    ''' be named here with its VT_ prefix.
    ''' </summary>
    Public Function ClearTable(ByVal strTableName As String) As Boolean
        Dim myCMD As SQLiteCommand = MyConn.CreateCommand()
        myCMD.CommandText = "DROP TABLE IF EXISTS " & strTableName
        Try
            myCMD.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Creates an empty volumetric table named VT_ plus the given name, replacing any table of that
    ''' name together with its points. There is no error handling: a failing statement throws to the
    ''' caller, so True comes back only when every statement ran.
    ''' </summary>
    Public Function CreateVolumetricTable(ByVal strVolumetricTableName As String) As Boolean
        Dim myCMDDrop As SQLiteCommand = MyConn.CreateCommand()
        ' Dropping first means the CREATE below always starts from an empty table. Calling this on
        ' an existing name throws away its stored points.
        myCMDDrop.CommandText = "DROP TABLE IF EXISTS VT_" & strVolumetricTableName
        myCMDDrop.ExecuteNonQuery()

        Dim Cmnd9 As SQLiteCommand = MyConn.CreateCommand()

        ' Callers pass the bare name and the VT_ prefix is added here, as in
        ' AddRecordVolumetricData and GetFromVolumetricData; the name T1, for example, gives the
        ' table VT_T1. Height is INTEGER, while Volume and Uncertainty are REAL.
        Cmnd9.CommandText = "CREATE TABLE IF NOT EXISTS VT_" & strVolumetricTableName & " (AA INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT, Height INTEGER,Volume REAL,Uncertainty REAL,Notes TEXT);"
        Cmnd9.ExecuteNonQuery()

        Cmnd9.CommandText = "CREATE UNIQUE INDEX IF NOT EXISTS AA_index ON VT_" & strVolumetricTableName & " (AA);"
        Cmnd9.ExecuteNonQuery()

        Cmnd9.CommandText = "CREATE INDEX IF NOT EXISTS Height_index ON VT_" & strVolumetricTableName & " (Height);"
        Cmnd9.ExecuteNonQuery()
        Cmnd9.CommandText = "CREATE INDEX IF NOT EXISTS Volume_index ON VT_" & strVolumetricTableName & " (Volume);"
        Cmnd9.ExecuteNonQuery()
        Cmnd9.CommandText = "CREATE INDEX IF NOT EXISTS Uncertainty_index ON VT_" & strVolumetricTableName & " (Uncertainty);"
        Cmnd9.ExecuteNonQuery()
        Cmnd9.CommandText = "CREATE INDEX IF NOT EXISTS Notes_index ON VT_" & strVolumetricTableName & " (Notes);"
        Cmnd9.ExecuteNonQuery()

        Return True
    End Function

    'Doubles the single quotes of a text value so that it stays inside its SQL literal
    Private Shared Function SqlText(ByVal value As String) As String
        ' For example, it's becomes it''s, which SQLite reads back as it's. Values that are not
        ' strings are turned into text first. An empty or Nothing value ends up as '' in the
        ' statement, so this path never writes SQL NULL.
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Saves a list of volumetric points into VT_ plus the given name in one transaction. Points
    ''' with F_AA 0 are inserted; the others update the row with their AA. A failing insert or
    ''' update rolls the batch back and returns False. Otherwise the result is the outcome of the
    ''' final commit, and an empty list just begins and ends the transaction.
    ''' </summary>
    Public Function AddRecordVolumetricData(ByVal strVolumetricTableName As String, ByVal topicVolumetricPoints As List(Of AllPublics.clsVolumatricPoint)) As Boolean
        Dim myCMD As SQLiteCommand = MyConn.CreateCommand()

        ' A plain BEGIN turns off autocommit on the shared connection. The writes below then form
        ' one transaction that END commits or ROLLBACK discards, and the file is synced once for
        ' the batch rather than once per row.
        myCMD.CommandText = "begin"
        Try
            ' The count from BEGIN is stored in the function's result, but later statements
            ' overwrite it. If BEGIN fails, nothing has been written yet and False is returned.
            AddRecordVolumetricData = myCMD.ExecuteNonQuery()
        Catch ex As Exception
            If myCMD.Transaction IsNot Nothing Then myCMD.Transaction.Rollback()
            Return False
        End Try

        For i As Integer = 0 To topicVolumetricPoints.Count - 1
            ' AUTOINCREMENT keys start at 1, so F_AA 0 marks a point that is not stored yet. A
            ' nonzero F_AA is treated as the AA of an existing row.
            If topicVolumetricPoints.Item(i).F_AA = 0 Then
                ' Worked example: in a culture with a decimal comma, F_Litra 1234,5 prints as
                ' 1234,5, and the Replace turns it into '1234.5'. The REAL column stores that as
                ' the number 1234.5; left as '1234,5', it would stay text and compare and sort as
                ' text. F_Xiliosta goes into the INTEGER Height column unchanged.
                myCMD.CommandText = "INSERT INTO VT_" & strVolumetricTableName & " (Height,Volume,Uncertainty,Notes ) " & _
                                    "VALUES ('" & topicVolumetricPoints.Item(i).F_Xiliosta & _
                                    "','" & topicVolumetricPoints.Item(i).F_Litra.ToString.Replace(",", ".") & _
                                    "','" & topicVolumetricPoints.Item(i).F_Avevaiothta.ToString.Replace(",", ".") & _
                                    "','" & SqlText(topicVolumetricPoints.Item(i).F_Notes) & _
                                    "')"
            Else
                ' An update for an AA that has no row in this table changes nothing and reports 0
                ' without throwing. The loop then goes on, and the batch is still committed.
                myCMD.CommandText = "UPDATE VT_" & strVolumetricTableName & " SET " & _
                                    "Height = '" & topicVolumetricPoints.Item(i).F_Xiliosta & _
                                    "', Volume = '" & topicVolumetricPoints.Item(i).F_Litra.ToString.Replace(",", ".") & _
                                    "', Uncertainty = '" & topicVolumetricPoints.Item(i).F_Avevaiothta.ToString.Replace(",", ".") & _
                                    "', Notes = '" & SqlText(topicVolumetricPoints.Item(i).F_Notes) & _
                                    "' WHERE AA =" & topicVolumetricPoints.Item(i).F_AA

            End If


            Try
                ' The row count of each statement is kept as the result, but only an exception
                ' stops the loop.
                AddRecordVolumetricData = myCMD.ExecuteNonQuery
            Catch ex As Exception
                ' ROLLBACK is issued only while autocommit is off, that is, while the BEGIN above
                ' is still open. When SQLite has already ended the transaction itself after an
                ' error, a ROLLBACK would fail. Example: if the third of five points fails, the
                ' first two writes are undone and False is returned.
                myCMD.CommandText = "rollback"
                If Not MyConn.AutoCommit Then myCMD.ExecuteNonQuery()
                Return False
            End Try


        Next

        ' END is SQLite's synonym for COMMIT, so the points become durable and visible to other
        ' connections only here. The function's result is this statement's count turned into a
        ' Boolean.
        myCMD.CommandText = "end"
        Try
            AddRecordVolumetricData = myCMD.ExecuteNonQuery
        Catch ex As Exception
            ' If the commit fails, the transaction is rolled back while it is still open, and
            ' False is returned.
            myCMD.CommandText = "rollback"
            If Not MyConn.AutoCommit Then myCMD.ExecuteNonQuery()
            AddRecordVolumetricData = False
        End Try

    End Function

    ''' <summary>
    ''' Writes only ChangeTime and Bonus. With AA 0 it inserts a new Customers row whose other
    ''' columns are NULL. With a nonzero AA it updates those two columns of that row and leaves the
    ''' rest as they are. The result is True when at least one row changed, and False on an error or
    ''' when no row has that AA.
    ''' </summary>
    Public Function RecordBonusCustomer(ByVal topicCustomer As AllPublics.structCustomers) As Boolean
        Dim myCMD As SQLiteCommand = MyConn.CreateCommand()


        If topicCustomer.AA = 0 Then
            myCMD.CommandText = "INSERT INTO Customers (ChangeTime,Bonus ) " & _
                                    "VALUES ('" & topicCustomer.ChangeTime & _
                                    "','" & SqlText(topicCustomer.Bonus) & _
                                    "')"
        Else
            myCMD.CommandText = "UPDATE Customers SET " & _
                                    "ChangeTime = '" & topicCustomer.ChangeTime & _
                                    "', Bonus = '" & SqlText(topicCustomer.Bonus) & _
                                    "' WHERE AA =" & topicCustomer.AA
        End If


        Try
            ' ExecuteNonQuery returns the number of rows changed. Returning it from a Boolean
            ' function turns 0 into False and any other count into True, and the writers below
            ' report success the same way.
            Return myCMD.ExecuteNonQuery
        Catch ex As Exception
            If myCMD.Transaction IsNot Nothing Then myCMD.Transaction.Rollback()
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Writes a full Customers row: an insert when AA is 0, otherwise an update of every column of
    ''' the row with that AA. Text fields pass through SqlText. WinLimit, WinPercent, DaylyLimit and
    ''' DaylyLiters are printed with a point as decimal separator, and the other numbers go in as
    ''' they print. True means at least one row changed.
    ''' </summary>
    Public Function AddRecordCustomers(ByVal topicCustomer As AllPublics.structCustomers) As Boolean
        Dim myCMD As SQLiteCommand = MyConn.CreateCommand()

        If topicCustomer.AA = 0 Then
            ' The column list and the value list must stay in the same order, because SQLite pairs
            ' them by position. For example, WinPercent 2,5 in a comma culture is written as '2.5'
            ' in the fourteenth place and stored as the REAL 2.5 in WinPercent.
            myCMD.CommandText = "INSERT INTO Customers (RecTime,ChangeTime,RFID,CarNumber,Name,Surname,Phone,Address,Email,Bonus,Liters,Amount,WinLimit,WinPercent,DaylyLimit,DaylyTime,DaylyLiters,Outputs,Notes ) " & _
                                    "VALUES ('" & topicCustomer.RecTime & _
                                    "','" & topicCustomer.ChangeTime & _
                                    "','" & SqlText(topicCustomer.RFID) & _
                                    "','" & SqlText(topicCustomer.CarNumber) & _
                                    "','" & SqlText(topicCustomer.Name) & _
                                    "','" & SqlText(topicCustomer.Surname) & _
                                    "','" & SqlText(topicCustomer.Phone) & _
                                    "','" & SqlText(topicCustomer.Address) & _
                                    "','" & SqlText(topicCustomer.Email) & _
                                    "','" & SqlText(topicCustomer.Bonus) & _
                                    "','" & topicCustomer.Liters & _
                                    "','" & topicCustomer.Amount & _
                                    "','" & topicCustomer.WinLimit.ToString.Replace(",", ".") & _
                                    "','" & topicCustomer.WinPercent.ToString.Replace(",", ".") & _
                                    "','" & topicCustomer.DaylyLimit.ToString.Replace(",", ".") & _
                                    "','" & topicCustomer.DaylyTime & _
                                    "','" & topicCustomer.DaylyLiters.ToString.Replace(",", ".") & _
                                    "','" & SqlText(topicCustomer.Outputs) & _
                                    "','" & SqlText(topicCustomer.Notes) & _
                                    "')"
        Else
            ' The update rewrites RecTime as well, so a caller that wants to keep the stored
            ' RecTime must pass it back in the record. RecordBonusCustomer changes only ChangeTime
            ' and Bonus.
            myCMD.CommandText = "UPDATE Customers SET " & _
                                    "RecTime = '" & topicCustomer.RecTime & _
                                    "', ChangeTime = '" & topicCustomer.ChangeTime & _
                                    "', RFID = '" & SqlText(topicCustomer.RFID) & _
                                    "', CarNumber = '" & SqlText(topicCustomer.CarNumber) & _
                                    "', Name = '" & SqlText(topicCustomer.Name) & _
                                    "', Surname = '" & SqlText(topicCustomer.Surname) & _
                                    "', Phone = '" & SqlText(topicCustomer.Phone) & _
                                    "', Address = '" & SqlText(topicCustomer.Address) & _
                                    "', Email = '" & SqlText(topicCustomer.Email) & _
                                    "', Bonus = '" & SqlText(topicCustomer.Bonus) & _
                                    "', Liters = '" & topicCustomer.Liters & _
                                    "', Amount = '" & topicCustomer.Amount & _
                                    "', WinLimit = '" & topicCustomer.WinLimit.ToString.Replace(",", ".") & _
                                    "', WinPercent = '" & topicCustomer.WinPercent.ToString.Replace(",", ".") & _
                                    "', DaylyLimit = '" & topicCustomer.DaylyLimit.ToString.Replace(",", ".") & _
                                    "', DaylyTime = '" & topicCustomer.DaylyTime & _
                                    "', DaylyLiters = '" & topicCustomer.DaylyLiters.ToString.Replace(",", ".") & _
                                    "', Outputs = '" & SqlText(topicCustomer.Outputs) & _
                                    "', Notes = '" & SqlText(topicCustomer.Notes) & _
                                    "' WHERE AA =" & topicCustomer.AA
        End If

        Try
            Return myCMD.ExecuteNonQuery
        Catch ex As Exception
            If myCMD.Transaction IsNot Nothing Then myCMD.Transaction.Rollback()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same insert-or-update rule, applied to DBTransaction. True means at least one row changed;
    ''' errors return False with no message.
    ''' </summary>
    Public Function AddRecordDBTransaction(ByVal topicTransaction As AllPublics.structDBTransaction) As Boolean
        Dim myCMD As SQLiteCommand = MyConn.CreateCommand()

        If topicTransaction.AA = 0 Then
            ' CustomerName, User and Notes are quote-doubled through SqlText, while dbTime and the
            ' numeric fields are concatenated as they print.
            myCMD.CommandText = "INSERT INTO DBTransaction (DBTime,CustomerAA,CustomerName,ClearPaid,PaidBonus,RemainBonus,User,Notes ) " & _
                                    "VALUES ('" & topicTransaction.dbTime & _
                                    "','" & topicTransaction.CustomerAA & _
                                    "','" & SqlText(topicTransaction.CustomerName) & _
                                    "','" & topicTransaction.ClearPaid & _
                                    "','" & topicTransaction.PaidBonus & _
                                    "','" & topicTransaction.RemainBonus & _
                                    "','" & SqlText(topicTransaction.User) & _
                                    "','" & SqlText(topicTransaction.Notes) & _
                                    "')"
        Else
            ' The update rewrites all eight value columns of the row with the given AA.
            myCMD.CommandText = "UPDATE DBTransaction SET " & _
                                    "DBTime = '" & topicTransaction.dbTime & _
                                    "', CustomerAA = '" & topicTransaction.CustomerAA & _
                                    "', CustomerName = '" & SqlText(topicTransaction.CustomerName) & _
                                    "', ClearPaid = '" & topicTransaction.ClearPaid & _
                                    "', PaidBonus = '" & topicTransaction.PaidBonus & _
                                    "', RemainBonus = '" & topicTransaction.RemainBonus & _
                                    "', User = '" & SqlText(topicTransaction.User) & _
                                    "', Notes = '" & SqlText(topicTransaction.Notes) & _
                                    "' WHERE AA =" & topicTransaction.AA
        End If

        Try
            Return myCMD.ExecuteNonQuery
        Catch ex As Exception
            If myCMD.Transaction IsNot Nothing Then myCMD.Transaction.Rollback()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Insert-or-update for DBregistration, with the same AA rule and Boolean result as the other
    ''' writers.
    ''' </summary>
    Public Function AddRecordDBregistration(ByVal topicRegistration As AllPublics.structDBregistration) As Boolean
        Dim myCMD As SQLiteCommand = MyConn.CreateCommand()

        If topicRegistration.AA = 0 Then
            ' Eleven values follow in the same order as the eleven column names. RegTime, Exp_Time
            ' and Enable are concatenated as they print; the text fields go through SqlText.
            myCMD.CommandText = "INSERT INTO DBregistration (RegTime,Exp_Time,Processor,HardDisk,Motherboard,PC_ID,Register_key,Customer,Enable,MAC,Notes ) " & _
                                    "VALUES ('" & topicRegistration.RegTime & _
                                    "','" & topicRegistration.Exp_Time & _
                                    "','" & SqlText(topicRegistration.Processor) & _
                                    "','" & SqlText(topicRegistration.HardDisk) & _
                                    "','" & SqlText(topicRegistration.Motherboard) & _
                                    "','" & SqlText(topicRegistration.PC_ID) & _
                                    "','" & SqlText(topicRegistration.Register_key) & _
                                    "','" & SqlText(topicRegistration.Customer) & _
                                    "','" & topicRegistration.Enable & _
                                    "','" & SqlText(topicRegistration.MAC) & _
                                    "','" & SqlText(topicRegistration.Notes) & _
                                    "')"
        Else
            myCMD.CommandText = "UPDATE DBregistration SET " & _
                                    "RegTime = '" & topicRegistration.RegTime & _
                                    "', Exp_Time = '" & topicRegistration.Exp_Time & _
                                    "', Processor = '" & SqlText(topicRegistration.Processor) & _
                                    "', HardDisk = '" & SqlText(topicRegistration.HardDisk) & _
                                    "', Motherboard = '" & SqlText(topicRegistration.Motherboard) & _
                                    "', PC_ID = '" & SqlText(topicRegistration.PC_ID) & _
                                    "', Register_key = '" & SqlText(topicRegistration.Register_key) & _
                                    "', Customer = '" & SqlText(topicRegistration.Customer) & _
                                    "', Enable = '" & topicRegistration.Enable & _
                                    "', MAC = '" & SqlText(topicRegistration.MAC) & _
                                    "', Notes = '" & SqlText(topicRegistration.Notes) & _
                                    "' WHERE AA =" & topicRegistration.AA
        End If

        Try
            Return myCMD.ExecuteNonQuery
        Catch ex As Exception
            If myCMD.Transaction IsNot Nothing Then myCMD.Transaction.Rollback()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Insert-or-update for Receipt. dbDate and dbTime are written as given, quote-doubled but not
    ''' reformatted, so the caller decides their layout. Errors return False with no message. The
    ''' write is a single statement, so it applies completely or not at all.
    ''' </summary>
    Public Function AddRecordReceipt(ByVal topicReceipt As AllPublics.structReceipt) As Boolean
        Dim myCMD As SQLiteCommand = MyConn.CreateCommand()

        If topicReceipt.AA = 0 Then
            ' Product, Tank and Bulletin contribute only their AA numbers. RealLevel goes into
            ' RealLevelOfTank and ReceiptType into ReceiptionType.
            myCMD.CommandText = "INSERT INTO Receipt (Date,Time,TransNum,Product,Tank,BulletinAA,ReceiptionStatus,ReceiptionType,ReceiptionValue,ReceiptionValue15,LogRestOfTank,RealLevelOfTank,RealRestOfTank,RealRestOfTank15,Uncertainty,Temperature,Density,Notes ) " & _
                                    "VALUES ('" & SqlText(topicReceipt.dbDate) & _
                                    "','" & SqlText(topicReceipt.dbTime) & _
                                    "','" & topicReceipt.TransNumber & _
                                    "','" & topicReceipt.Product.AA & _
                                    "','" & topicReceipt.Tank.AA & _
                                    "','" & topicReceipt.Bulletin.AA & _
                                    "','" & topicReceipt.ReceiptionStatus & _
                                    "','" & topicReceipt.ReceiptType & _
                                    "','" & topicReceipt.ReceiptionValue & _
                                    "','" & topicReceipt.ReceiptionValue15 & _
                                    "','" & topicReceipt.LogRestOfTank.ToString.Replace(",", ".") & _
                                    "','" & topicReceipt.RealLevel.ToString.Replace(",", ".") & _
                                    "','" & topicReceipt.RealRestOfTank.ToString.Replace(",", ".") & _
                                    "','" & topicReceipt.RealRestOfTank15.ToString.Replace(",", ".") & _
                                    "','" & topicReceipt.Uncertainty.ToString.Replace(",", ".") & _
                                    "','" & topicReceipt.Temperature.ToString.Replace(",", ".") & _
                                    "','" & topicReceipt.Density.ToString.Replace(",", ".") & _
                                    "','" & SqlText(topicReceipt.Notes) & _
                                    "')"
        Else
            ' The update rewrites all eighteen value columns of the row with the given AA, in the
            ' same pairing as the insert.
            myCMD.CommandText = "UPDATE Receipt SET " & _
                                    "Date = '" & SqlText(topicReceipt.dbDate) & _
                                    "', Time = '" & SqlText(topicReceipt.dbTime) & _
                                    "', TransNum = '" & topicReceipt.TransNumber & _
                                    "', Product = '" & topicReceipt.Product.AA & _
                                    "', Tank = '" & topicReceipt.Tank.AA & _
                                    "', BulletinAA = '" & topicReceipt.Bulletin.AA & _
                                    "', ReceiptionStatus = '" & topicReceipt.ReceiptionStatus & _
                                    "', ReceiptionType = '" & topicReceipt.ReceiptType & _
                                    "', ReceiptionValue = '" & topicReceipt.ReceiptionValue.ToString.Replace(",", ".") & _
                                    "', ReceiptionValue15 = '" & topicReceipt.ReceiptionValue15.ToString.Replace(",", ".") & _
                                    "', LogRestOfTank = '" & topicReceipt.LogRestOfTank.ToString.Replace(",", ".") & _
                                    "', RealLevelOfTank = '" & topicReceipt.RealLevel.ToString.Replace(",", ".") & _
                                    "', RealRestOfTank = '" & topicReceipt.RealRestOfTank.ToString.Replace(",", ".") & _
                                    "', RealRestOfTank15 = '" & topicReceipt.RealRestOfTank15.ToString.Replace(",", ".") & _
                                    "', Uncertainty = '" & topicReceipt.Uncertainty.ToString.Replace(",", ".") & _
                                    "', Temperature = '" & topicReceipt.Temperature.ToString.Replace(",", ".") & _
                                    "', Density = '" & topicReceipt.Density.ToString.Replace(",", ".") & _
                                    "', Notes = '" & SqlText(topicReceipt.Notes) & _
                                    "' WHERE AA =" & topicReceipt.AA
        End If

        Try
            Return myCMD.ExecuteNonQuery
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Insert-or-update for Bulletin. The product is stored by its AA, and the REAL values are
    ''' printed with a point as decimal separator.
    ''' </summary>
    Public Function AddRecordBulletin(ByVal topicBulletin As AllPublics.structBulletinData) As Boolean
        Dim myCMD As SQLiteCommand = MyConn.CreateCommand()

        If topicBulletin.AA = 0 Then
            ' The five identifier texts go through SqlText into TEXT columns, so a Number such as
            ' 00123 keeps its leading zeros.
            myCMD.CommandText = "INSERT INTO Bulletin (Date,Time,TransNum,VAT,Type,Number,Series,TrackNumber,Product,Volume,Volume15,Density,Temperature,Notes ) " & _
                                    "VALUES ('" & SqlText(topicBulletin.dbDate) & _
                                    "','" & SqlText(topicBulletin.dbTime) & _
                                    "','" & topicBulletin.TransNumber & _
                                    "','" & SqlText(topicBulletin.VAT) & _
                                    "','" & SqlText(topicBulletin.Type) & _
                                    "','" & SqlText(topicBulletin.Number) & _
                                    "','" & SqlText(topicBulletin.Series) & _
                                    "','" & SqlText(topicBulletin.TrackNumber) & _
                                    "','" & topicBulletin.Product.AA & _
                                    "','" & topicBulletin.Volume.ToString.Replace(",", ".") & _
                                    "','" & topicBulletin.Volume15.ToString.Replace(",", ".") & _
                                    "','" & topicBulletin.Density.ToString.Replace(",", ".") & _
                                    "','" & topicBulletin.Temperature.ToString.Replace(",", ".") & _
                                    "','" & SqlText(topicBulletin.Notes) & _
                                    "')"
        Else
            myCMD.CommandText = "UPDATE Bulletin SET " & _
                                    "Date = '" & SqlText(topicBulletin.dbDate) & _
                                    "', Time = '" & SqlText(topicBulletin.dbTime) & _
                                    "', TransNum = '" & topicBulletin.TransNumber & _
                                    "', VAT = '" & SqlText(topicBulletin.VAT) & _
                                    "', Type = '" & SqlText(topicBulletin.Type) & _
                                    "', Number = '" & SqlText(topicBulletin.Number) & _
                                    "', Series = '" & SqlText(topicBulletin.Series) & _
                                    "', TrackNumber = '" & SqlText(topicBulletin.TrackNumber) & _
                                    "', Product = '" & topicBulletin.Product.AA & _
                                    "', Volume = '" & topicBulletin.Volume.ToString.Replace(",", ".") & _
                                    "', Volume15 = '" & topicBulletin.Volume15.ToString.Replace(",", ".") & _
                                    "', Density = '" & topicBulletin.Density.ToString.Replace(",", ".") & _
                                    "', Temperature = '" & topicBulletin.Temperature.ToString.Replace(",", ".") & _
                                    "', Notes = '" & SqlText(topicBulletin.Notes) & _
                                    "' WHERE AA =" & topicBulletin.AA
        End If

        Try
            Return myCMD.ExecuteNonQuery
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Insert-or-update for Event. Before writing, it stamps the record with the current date and
    ''' time, so the stored Date and Time describe when this call ran, also on an update.
    ''' </summary>
    Public Function AddRecordEvents(ByVal topicEvents As AllPublics.structEvents) As Boolean
        Dim myCMD As SQLiteCommand = MyConn.CreateCommand()

        ' Date is year-first with a zero-padded month and day, and Time carries the full date as
        ' well, so both texts sort in time order as plain strings. In these patterns MM is the
        ' month and mm the minutes.
        topicEvents.dbDate = Format(Now, "yyyy-MM-dd")
        topicEvents.dbTime = Format(Now, "yyyy-MM-dd HH:mm:ss")

        If topicEvents.AA = 0 Then
            ' Nozzle feeds two columns: its ID goes into ID and its AA into Nozzle. Tank.AA and
            ' Product.AA go into Tank and Product, and TankNumber into TankNum. TAX, SumVolume and
            ' SumAmount fill Tax, SumOfVolume and SumOfAmount. GetFromEvents reverses this mapping
            ' field for field.
            myCMD.CommandText = "INSERT INTO Event (Date,Time,TransNum,TransactionType,ID,IDTotal,Shift,ChangePriceType,Nozzle,ComCommand,Tank,TankNum,Product,Volume,Amount,Price,Tax,SumOfVolume,SumOfAmount,Uncertainty,Person,EuromStatus,EuromIP,EuromPort,ErrorType,AlarmType,Notes ) " & _
                                    "VALUES ('" & topicEvents.dbDate & _
                                    "','" & topicEvents.dbTime & _
                                    "','" & topicEvents.TransNumber & _
                                    "','" & topicEvents.TransactionType & _
                                    "','" & topicEvents.Nozzle.ID & _
                                    "','" & topicEvents.IDTotal & _
                                    "','" & topicEvents.Shift & _
                                    "','" & topicEvents.ChangePriceType & _
                                    "','" & topicEvents.Nozzle.AA & _
                                    "','" & topicEvents.ComCommand & _
                                    "','" & topicEvents.Tank.AA & _
                                    "','" & topicEvents.TankNumber & _
                                    "','" & topicEvents.Product.AA & _
                                    "','" & topicEvents.Volume.ToString.Replace(",", ".") & _
                                    "','" & topicEvents.Amount.ToString.Replace(",", ".") & _
                                    "','" & topicEvents.Price.ToString.Replace(",", ".") & _
                                    "','" & topicEvents.TAX.ToString.Replace(",", ".") & _
                                    "','" & topicEvents.SumVolume.ToString.Replace(",", ".") & _
                                    "','" & topicEvents.SumAmount.ToString.Replace(",", ".") & _
                                    "','" & topicEvents.Uncertainty.ToString.Replace(",", ".") & _
                                    "','" & topicEvents.Person & _
                                    "','" & topicEvents.EuromatStatus & _
                                    "','" & SqlText(topicEvents.EuromatIP) & _
                                    "','" & topicEvents.EuromatPort & _
                                    "','" & topicEvents.ErrorType & _
                                    "','" & topicEvents.AlarmType & _
                                    "','" & SqlText(topicEvents.Notes) & _
                                    "')"
        Else
            ' The update rewrites all twenty-seven columns of the row with the given AA, Date and
            ' Time included.
            myCMD.CommandText = "UPDATE Event SET " & _
                                    "Date = '" & topicEvents.dbDate & _
                                    "', Time = '" & topicEvents.dbTime & _
                                    "', TransNum = '" & topicEvents.TransNumber & _
                                    "', TransactionType = '" & topicEvents.TransactionType & _
                                    "', ID = '" & topicEvents.Nozzle.ID & _
                                    "', IDTotal = '" & topicEvents.IDTotal & _
                                    "', Shift = '" & topicEvents.Shift & _
                                    "', ChangePriceType = '" & topicEvents.ChangePriceType & _
                                    "', Nozzle = '" & topicEvents.Nozzle.AA & _
                                    "', ComCommand = '" & topicEvents.ComCommand & _
                                    "', Tank = '" & topicEvents.Tank.AA & _
                                    "', TankNum = '" & topicEvents.TankNumber & _
                                    "', Product = '" & topicEvents.Product.AA & _
                                    "', Volume = '" & topicEvents.Volume.ToString.Replace(",", ".") & _
                                    "', Amount = '" & topicEvents.Amount.ToString.Replace(",", ".") & _
                                    "', Price = '" & topicEvents.Price.ToString.Replace(",", ".") & _
                                    "', Tax = '" & topicEvents.TAX.ToString.Replace(",", ".") & _
                                    "', SumOfVolume = '" & topicEvents.SumVolume.ToString.Replace(",", ".") & _
                                    "', SumOfAmount = '" & topicEvents.SumAmount.ToString.Replace(",", ".") & _
                                    "', Uncertainty = '" & topicEvents.Uncertainty.ToString.Replace(",", ".") & _
                                    "', Person = '" & topicEvents.Person & _
                                    "', EuromStatus = '" & topicEvents.EuromatStatus & _
                                    "', EuromIP = '" & SqlText(topicEvents.EuromatIP) & _
                                    "', EuromPort = '" & topicEvents.EuromatPort & _
                                    "', ErrorType = '" & topicEvents.ErrorType & _
                                    "', AlarmType = '" & topicEvents.AlarmType & _
                                    "', Notes = '" & SqlText(topicEvents.Notes) & _
                                    "' WHERE AA =" & topicEvents.AA
        End If

        Try
            Return myCMD.ExecuteNonQuery
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Insert-or-update for Balance. The REAL values are printed with a point, the product is
    ''' stored by its AA, and dbDate and dbTime are written as the caller set them.
    ''' </summary>
    Public Function AddRecordBallances(ByVal topicBalances As AllPublics.structBalance) As Boolean
        Dim myCMD As SQLiteCommand = MyConn.CreateCommand()

        If topicBalances.AA = 0 Then
            ' For example, DefSystemPersent -0,35 in a comma culture is written as '-0.35' and
            ' stored as a number. AverTemperature, AverDensity and BulletinTemp fill
            ' AverageTemperature, AverageDensity and BulletinTemperature.
            myCMD.CommandText = "INSERT INTO Balance (Date,Time,TransNum,Product,DefSystem,DefBulletin,DefSystem15,DefBulletin15,DefSystemPersent,DefBulletinPersent,DefSystemPersent15,DefBulletinPersent15,Uncertainty,AverageTemperature,AverageDensity,BulletinTemperature,BulletinDensity,Notes ) " & _
                                    "VALUES ('" & SqlText(topicBalances.dbDate) & _
                                    "','" & SqlText(topicBalances.dbTime) & _
                                    "','" & topicBalances.TransNumber & _
                                    "','" & topicBalances.Product.AA & _
                                    "','" & topicBalances.DefSystem.ToString.Replace(",", ".") & _
                                    "','" & topicBalances.DefBulletin.ToString.Replace(",", ".") & _
                                    "','" & topicBalances.DefSystem15.ToString.Replace(",", ".") & _
                                    "','" & topicBalances.DefBulletin15.ToString.Replace(",", ".") & _
                                    "','" & topicBalances.DefSystemPersent.ToString.Replace(",", ".") & _
                                    "','" & topicBalances.DefBulletinPersent.ToString.Replace(",", ".") & _
                                    "','" & topicBalances.DefSystemPersent15.ToString.Replace(",", ".") & _
                                    "','" & topicBalances.DefBulletinPersent15.ToString.Replace(",", ".") & _
                                    "','" & topicBalances.Uncertainty.ToString.Replace(",", ".") & _
                                    "','" & topicBalances.AverTemperature.ToString.Replace(",", ".") & _
                                    "','" & topicBalances.AverDensity.ToString.Replace(",", ".") & _
                                    "','" & topicBalances.BulletinTemp.ToString.Replace(",", ".") & _
                                    "','" & topicBalances.BulletinDensity.ToString.Replace(",", ".") & _
                                    "','" & SqlText(topicBalances.Notes) & _
                                    "')"
        Else
            myCMD.CommandText = "UPDATE Balance SET " & _
                                    "Date = '" & SqlText(topicBalances.dbDate) & _
                                    "', Time = '" & SqlText(topicBalances.dbTime) & _
                                    "', TransNum = '" & topicBalances.TransNumber & _
                                    "', Product = '" & topicBalances.Product.AA & _
                                    "', DefSystem = '" & topicBalances.DefSystem.ToString.Replace(",", ".") & _
                                    "', DefBulletin = '" & topicBalances.DefBulletin.ToString.Replace(",", ".") & _
                                    "', DefSystem15 = '" & topicBalances.DefSystem15.ToString.Replace(",", ".") & _
                                    "', DefBulletin15 = '" & topicBalances.DefBulletin15.ToString.Replace(",", ".") & _
                                    "', DefSystemPersent = '" & topicBalances.DefSystemPersent.ToString.Replace(",", ".") & _
                                    "', DefBulletinPersent = '" & topicBalances.DefBulletinPersent.ToString.Replace(",", ".") & _
                                    "', DefSystemPersent15 = '" & topicBalances.DefSystemPersent15.ToString.Replace(",", ".") & _
                                    "', DefBulletinPersent15 = '" & topicBalances.DefBulletinPersent15.ToString.Replace(",", ".") & _
                                    "', Uncertainty = '" & topicBalances.Uncertainty.ToString.Replace(",", ".") & _
                                    "', AverageTemperature = '" & topicBalances.AverTemperature.ToString.Replace(",", ".") & _
                                    "', AverageDensity = '" & topicBalances.AverDensity.ToString.Replace(",", ".") & _
                                    "', BulletinTemperature = '" & topicBalances.BulletinTemp.ToString.Replace(",", ".") & _
                                    "', BulletinDensity = '" & topicBalances.BulletinDensity.ToString.Replace(",", ".") & _
                                    "', Notes = '" & SqlText(topicBalances.Notes) & _
                                    "' WHERE AA =" & topicBalances.AA
        End If

        Try
            Return myCMD.ExecuteNonQuery
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Insert-or-update for Totalizers with the same AA rule. The volumes come from the record's
    ''' default indexed value and the amounts from its Amound values.
    ''' </summary>
    Public Function AddRecordTotalizers(ByVal topicTotalizers As AllPublics.clsTotalizer) As Boolean
        Dim myCMD As SQLiteCommand = MyConn.CreateCommand()

        If topicTotalizers.AA = 0 Then
            ' For i from 0 to 32, topicTotalizers(i) fills Volume i and Amound(i) fills Amound i,
            ' so the pairs reach index 32 and Volume33 and Amound33 are not part of this
            ' statement. Names and values must keep the same order, because SQLite pairs them by
            ' position.
            myCMD.CommandText = "INSERT INTO Totalizers (Date,Time,TransNum,CashierType,Shift,Volume0,Amound0,Volume1,Amound1,Volume2,Amound2,Volume3,Amound3,Volume4,Amound4,Volume5,Amound5,Volume6,Amound6,Volume7,Amound7,Volume8,Amound8,Volume9,Amound9,Volume10,Amound10,Volume11,Amound11,Volume12,Amound12,Volume13,Amound13,Volume14,Amound14,Volume15,Amound15,Volume16,Amound16,Volume17,Amound17,Volume18,Amound18,Volume19,Amound19,Volume20,Amound20,Volume21,Amound21,Volume22,Amound22,Volume23,Amound23,Volume24,Amound24,Volume25,Amound25,Volume26,Amound26,Volume27,Amound27,Volume28,Amound28,Volume29,Amound29,Volume30,Amound30,Volume31,Amound31,Volume32,Amound32,Notes ) " & _
                                "VALUES ('" & SqlText(topicTotalizers.dbDate) & _
                                "','" & SqlText(topicTotalizers.dbTime) & _
                                "','" & topicTotalizers.TransNumber & _
                                "','" & topicTotalizers.CashierType & _
                                "','" & topicTotalizers.Shift & _
                                "','" & topicTotalizers(0).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(0).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(1).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(1).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(2).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(2).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(3).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(3).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(4).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(4).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(5).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(5).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(6).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(6).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(7).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(7).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(8).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(8).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(9).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(9).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(10).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(10).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(11).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(11).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(12).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(12).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(13).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(13).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(14).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(14).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(15).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(15).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(16).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(16).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(17).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(17).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(18).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(18).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(19).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(19).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(20).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(20).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(21).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(21).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(22).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(22).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(23).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(23).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(24).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(24).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(25).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(25).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(26).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(26).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(27).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(27).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(28).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(28).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(29).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(29).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(30).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(30).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(31).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(31).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers(32).ToString.Replace(",", ".") & _
                                "','" & topicTotalizers.Amound(32).ToString.Replace(",", ".") & _
                                "','" & SqlText(topicTotalizers.Notes) & _
                                "')"
        Else
            ' The update writes the same sixty-six value columns, plus date, time, transaction
            ' number, CashierType, Shift and Notes, for the row with the given AA.
            myCMD.CommandText = "UPDATE Totalizers SET " & _
                                "Date = '" & SqlText(topicTotalizers.dbDate) & _
                                "', Time = '" & SqlText(topicTotalizers.dbTime) & _
                                "', TransNum = '" & topicTotalizers.TransNumber & _
                                "', CashierType = '" & topicTotalizers.CashierType & _
                                "', Shift = '" & topicTotalizers.Shift & _
                                "', Volume0 = '" & topicTotalizers(0).ToString.Replace(",", ".") & _
                                "', Amound0 = '" & topicTotalizers.Amound(0).ToString.Replace(",", ".") & _
                                "', Volume1 = '" & topicTotalizers(1).ToString.Replace(",", ".") & _
                                "', Amound1 = '" & topicTotalizers.Amound(1).ToString.Replace(",", ".") & _
                                "', Volume2 = '" & topicTotalizers(2).ToString.Replace(",", ".") & _
                                "', Amound2 = '" & topicTotalizers.Amound(2).ToString.Replace(",", ".") & _
                                "', Volume3 = '" & topicTotalizers(3).ToString.Replace(",", ".") & _
                                "', Amound3 = '" & topicTotalizers.Amound(3).ToString.Replace(",", ".") & _
                                "', Volume4 = '" & topicTotalizers(4).ToString.Replace(",", ".") & _
                                "', Amound4 = '" & topicTotalizers.Amound(4).ToString.Replace(",", ".") & _
                                "', Volume5 = '" & topicTotalizers(5).ToString.Replace(",", ".") & _
                                "', Amound5 = '" & topicTotalizers.Amound(5).ToString.Replace(",", ".") & _
                                "', Volume6 = '" & topicTotalizers(6).ToString.Replace(",", ".") & _
                                "', Amound6 = '" & topicTotalizers.Amound(6).ToString.Replace(",", ".") & _
                                "', Volume7 = '" & topicTotalizers(7).ToString.Replace(",", ".") & _
                                "', Amound7 = '" & topicTotalizers.Amound(7).ToString.Replace(",", ".") & _
                                "', Volume8 = '" & topicTotalizers(8).ToString.Replace(",", ".") & _
                                "', Amound8 = '" & topicTotalizers.Amound(8).ToString.Replace(",", ".") & _
                                "', Volume9 = '" & topicTotalizers(9).ToString.Replace(",", ".") & _
                                "', Amound9 = '" & topicTotalizers.Amound(9).ToString.Replace(",", ".") & _
                                "', Volume10 = '" & topicTotalizers(10).ToString.Replace(",", ".") & _
                                "', Amound10 = '" & topicTotalizers.Amound(10).ToString.Replace(",", ".") & _
                                "', Volume11 = '" & topicTotalizers(11).ToString.Replace(",", ".") & _
                                "', Amound11 = '" & topicTotalizers.Amound(11).ToString.Replace(",", ".") & _
                                "', Volume12 = '" & topicTotalizers(12).ToString.Replace(",", ".") & _
                                "', Amound12 = '" & topicTotalizers.Amound(12).ToString.Replace(",", ".") & _
                                "', Volume13 = '" & topicTotalizers(13).ToString.Replace(",", ".") & _
                                "', Amound13 = '" & topicTotalizers.Amound(13).ToString.Replace(",", ".") & _
                                "', Volume14 = '" & topicTotalizers(14).ToString.Replace(",", ".") & _
                                "', Amound14 = '" & topicTotalizers.Amound(14).ToString.Replace(",", ".") & _
                                "', Volume15 = '" & topicTotalizers(15).ToString.Replace(",", ".") & _
                                "', Amound15 = '" & topicTotalizers.Amound(15).ToString.Replace(",", ".") & _
                                "', Volume16 = '" & topicTotalizers(16).ToString.Replace(",", ".") & _
                                "', Amound16 = '" & topicTotalizers.Amound(16).ToString.Replace(",", ".") & _
                                "', Volume17 = '" & topicTotalizers(17).ToString.Replace(",", ".") & _
                                "', Amound17 = '" & topicTotalizers.Amound(17).ToString.Replace(",", ".") & _
                                "', Volume18 = '" & topicTotalizers(18).ToString.Replace(",", ".") & _
                                "', Amound18 = '" & topicTotalizers.Amound(18).ToString.Replace(",", ".") & _
                                "', Volume19 = '" & topicTotalizers(19).ToString.Replace(",", ".") & _
                                "', Amound19 = '" & topicTotalizers.Amound(19).ToString.Replace(",", ".") & _
                                "', Volume20 = '" & topicTotalizers(20).ToString.Replace(",", ".") & _
                                "', Amound20 = '" & topicTotalizers.Amound(20).ToString.Replace(",", ".") & _
                                "', Volume21 = '" & topicTotalizers(21).ToString.Replace(",", ".") & _
                                "', Amound21 = '" & topicTotalizers.Amound(21).ToString.Replace(",", ".") & _
                                "', Volume22 = '" & topicTotalizers(22).ToString.Replace(",", ".") & _
                                "', Amound22 = '" & topicTotalizers.Amound(22).ToString.Replace(",", ".") & _
                                "', Volume23 = '" & topicTotalizers(23).ToString.Replace(",", ".") & _
                                "', Amound23 = '" & topicTotalizers.Amound(23).ToString.Replace(",", ".") & _
                                "', Volume24 = '" & topicTotalizers(24).ToString.Replace(",", ".") & _
                                "', Amound24 = '" & topicTotalizers.Amound(24).ToString.Replace(",", ".") & _
                                "', Volume25 = '" & topicTotalizers(25).ToString.Replace(",", ".") & _
                                "', Amound25 = '" & topicTotalizers.Amound(25).ToString.Replace(",", ".") & _
                                "', Volume26 = '" & topicTotalizers(26).ToString.Replace(",", ".") & _
                                "', Amound26 = '" & topicTotalizers.Amound(26).ToString.Replace(",", ".") & _
                                "', Volume27 = '" & topicTotalizers(27).ToString.Replace(",", ".") & _
                                "', Amound27 = '" & topicTotalizers.Amound(27).ToString.Replace(",", ".") & _
                                "', Volume28 = '" & topicTotalizers(28).ToString.Replace(",", ".") & _
                                "', Amound28 = '" & topicTotalizers.Amound(28).ToString.Replace(",", ".") & _
                                "', Volume29 = '" & topicTotalizers(29).ToString.Replace(",", ".") & _
                                "', Amound29 = '" & topicTotalizers.Amound(29).ToString.Replace(",", ".") & _
                                "', Volume30 = '" & topicTotalizers(30).ToString.Replace(",", ".") & _
                                "', Amound30 = '" & topicTotalizers.Amound(30).ToString.Replace(",", ".") & _
                                "', Volume31 = '" & topicTotalizers(31).ToString.Replace(",", ".") & _
                                "', Amound31 = '" & topicTotalizers.Amound(31).ToString.Replace(",", ".") & _
                                "', Volume32 = '" & topicTotalizers(32).ToString.Replace(",", ".") & _
                                "', Amound32 = '" & topicTotalizers.Amound(32).ToString.Replace(",", ".") & _
                                "', Notes = '" & SqlText(topicTotalizers.Notes) & _
                                "' WHERE AA =" & topicTotalizers.AA

        End If

        Try
            Return myCMD.ExecuteNonQuery
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Insert-or-update for Deltia. FileData is written inline like the other texts, with its
    ''' quotes doubled, so its whole content becomes part of the SQL statement text.
    ''' </summary>
    Public Function AddRecordDeltio(ByVal topicDeltio As AllPublics.structDeltia) As Boolean
        Dim myCMD As SQLiteCommand = MyConn.CreateCommand()

        If topicDeltio.AA = 0 Then
            myCMD.CommandText = "INSERT INTO Deltia (Date,Time,TransNum,DeltioType,FileName,FileData,Notes ) " & _
                                    "VALUES ('" & SqlText(topicDeltio.dbDate) & _
                                    "','" & SqlText(topicDeltio.dbTime) & _
                                    "','" & topicDeltio.TransNumber & _
                                    "','" & topicDeltio.DeltioType & _
                                    "','" & SqlText(topicDeltio.FileName) & _
                                    "','" & SqlText(topicDeltio.FileData) & _
                                    "','" & SqlText(topicDeltio.Notes) & _
                                    "')"
        Else
            ' The update rewrites all seven value columns of the row with the given AA.
            myCMD.CommandText = "UPDATE Deltia SET " & _
                                    "Date = '" & SqlText(topicDeltio.dbDate) & _
                                    "', Time = '" & SqlText(topicDeltio.dbTime) & _
                                    "', TransNum = '" & topicDeltio.TransNumber & _
                                    "', DeltioType = '" & topicDeltio.DeltioType & _
                                    "', FileName = '" & SqlText(topicDeltio.FileName) & _
                                    "', FileData = '" & SqlText(topicDeltio.FileData) & _
                                    "', Notes = '" & SqlText(topicDeltio.Notes) & _
                                    "' WHERE AA =" & topicDeltio.AA
        End If

        Try
            Return myCMD.ExecuteNonQuery
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Stores a tank reading in Paralabi_Start. LevelNowmm and Temperature come from the tank's
    ''' Verga member; VolumeNow, VolumeNow15 and Uncertainty come from the tank itself. The tank's
    ''' AA picks insert or update here, so a nonzero AA must be the number of a Paralabi_Start row.
    ''' Any other number updates whatever row has it, or none.
    ''' </summary>
    Public Function AddParalabiStart(ByVal topicTank As AllPublics.clsTank) As Boolean
        Dim myCMD As SQLiteCommand = MyConn.CreateCommand()

        If topicTank.AA = 0 Then
            myCMD.CommandText = "INSERT INTO Paralabi_Start (LevelNowmm,Temperature,VolumeNow,VolumeNow15,Uncertainty,Notes ) " & _
                                    "VALUES ('" & topicTank.Verga.Product_mm.ToString.Replace(",", ".") & _
                                    "','" & topicTank.Verga.Temperature.ToString.Replace(",", ".") & _
                                    "','" & topicTank.VolumeNow.ToString.Replace(",", ".") & _
                                    "','" & topicTank.VolumeNow15.ToString.Replace(",", ".") & _
                                    "','" & topicTank.Uncertainty.ToString.Replace(",", ".") & _
                                    "','" & SqlText(topicTank.Notes) & _
                                    "')"
        Else
            myCMD.CommandText = "UPDATE Paralabi_Start SET " & _
                                  "LevelNowmm = '" & topicTank.Verga.Product_mm.ToString.Replace(",", ".") & _
                                    "', Temperature = '" & topicTank.Verga.Temperature.ToString.Replace(",", ".") & _
                                    "', VolumeNow = '" & topicTank.VolumeNow.ToString.Replace(",", ".") & _
                                    "', VolumeNow15 = '" & topicTank.VolumeNow15.ToString.Replace(",", ".") & _
                                    "', Uncertainty = '" & topicTank.Uncertainty.ToString.Replace(",", ".") & _
                                    "', Notes = '" & SqlText(topicTank.Notes) & _
                                    "' WHERE AA =" & topicTank.AA
        End If

        Try
            Return myCMD.ExecuteNonQuery
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Runs SELECT * FROM DBregistration followed by topicFilter. The filter must be empty or a
    ''' clause that can follow a table name, such as WHERE Enable = 1 or ORDER BY RegTime. On
    ''' success, the ByRef list is replaced by a new one holding a record per readable row. If the
    ''' query itself fails, a message is shown, False is returned and the caller's list is left as
    ''' it was.
    ''' </summary>
    Public Function GetFromDBregistration(ByVal topicFilter As String, ByRef dbRegistrationList As List(Of AllPublics.structDBregistration)) As Boolean
        Dim myReader As SQLiteDataReader
        Dim myCMD As SQLiteCommand = MyConn.CreateCommand()
        myCMD.CommandText = "SELECT * FROM DBregistration " & topicFilter
        Dim intcounter As Integer
        Try
            myReader = myCMD.ExecuteReader
            ' Success is set before reading, so zero matching rows still return True with an empty
            ' list. A row that fails below turns the result to False.
            GetFromDBregistration = True

            Dim NewDBregistration As AllPublics.structDBregistration
            dbRegistrationList = New List(Of AllPublics.structDBregistration)

            While myReader.Read
                NewDBregistration = New AllPublics.structDBregistration(True)
                intcounter += 1

                ' If an assignment throws, for example when a column holds NULL that the target
                ' field cannot take, the error is shown and that row is left out of the list. The
                ' result becomes False, while the loop goes on with the next row.
                Try
                    NewDBregistration.AA = myReader("AA")

                    NewDBregistration.RegTime = myReader("RegTime")
                    NewDBregistration.Exp_Time = myReader("Exp_Time")
                    NewDBregistration.Processor = myReader("Processor")
                    NewDBregistration.HardDisk = myReader("HardDisk")
                    NewDBregistration.Motherboard = myReader("Motherboard")
                    NewDBregistration.PC_ID = myReader("PC_ID")
                    NewDBregistration.Register_key = myReader("Register_key")
                    NewDBregistration.Customer = myReader("Customer")
                    NewDBregistration.Enable = myReader("Enable")
                    NewDBregistration.MAC = myReader("MAC")

                    NewDBregistration.Notes = myReader("Notes")

                    dbRegistrationList.Add(NewDBregistration)


                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
                    GetFromDBregistration = False
                End Try
            End While
            myReader.Close()

        Catch ex As Exception
            GetFromDBregistration = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Function

    ''' <summary>
    ''' Reads DBTransaction rows the same way as GetFromDBregistration. topicFilter is appended to
    ''' the SELECT, the ByRef list is replaced once the query has run, and a failing row is
    ''' reported, skipped and makes the result False. The DBTime column comes back into the record's
    ''' dbTime.
    ''' </summary>
    Public Function GetFromDBTransaction(ByVal topicFilter As String, ByRef dbTransactionList As List(Of AllPublics.structDBTransaction)) As Boolean
        Dim myReader As SQLiteDataReader
        Dim myCMD As SQLiteCommand = MyConn.CreateCommand()
        myCMD.CommandText = "SELECT * FROM DBTransaction " & topicFilter
        Dim intcounter As Integer
        Try
            myReader = myCMD.ExecuteReader
            GetFromDBTransaction = True

            Dim NewDBTransaction As AllPublics.structDBTransaction
            dbTransactionList = New List(Of AllPublics.structDBTransaction)

            While myReader.Read
                NewDBTransaction = New AllPublics.structDBTransaction(True)
                intcounter += 1

                Try
                    NewDBTransaction.AA = myReader("AA")

                    NewDBTransaction.dbTime = myReader("DBTime")
                    NewDBTransaction.CustomerName = myReader("CustomerName")
                    NewDBTransaction.CustomerAA = myReader("CustomerAA")
                    NewDBTransaction.ClearPaid = myReader("ClearPaid")
                    NewDBTransaction.PaidBonus = myReader("PaidBonus")
                    NewDBTransaction.RemainBonus = myReader("RemainBonus")
                    NewDBTransaction.User = myReader("User")
                    NewDBTransaction.Notes = myReader("Notes")

                    dbTransactionList.Add(NewDBTransaction)


                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
                    GetFromDBTransaction = False
                End Try
            End While
            myReader.Close()

        Catch ex As Exception
            GetFromDBTransaction = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Function

    ''' <summary>
    ''' Reads Customers rows with the same filter, list and error rules as the other readers.
    ''' Outputs is the one column guarded against NULL; any other NULL that its field cannot take
    ''' sends that row to the catch below.
    ''' </summary>
    Public Function GetFromCustomers(ByVal topicFilter As String, ByRef dbCustomersList As List(Of AllPublics.structCustomers)) As Boolean
        Dim localCulture As CultureInfo = CultureInfo.InvariantCulture
        Dim myReader As SQLiteDataReader
        Dim myCMD As SQLiteCommand = MyConn.CreateCommand()
        myCMD.CommandText = "SELECT * FROM Customers " & topicFilter
        Dim intcounter As Integer
        Try
            myReader = myCMD.ExecuteReader
            GetFromCustomers = True

            Dim NewCustomer As AllPublics.structCustomers
            dbCustomersList = New List(Of AllPublics.structCustomers)

            While myReader.Read
                NewCustomer = New AllPublics.structCustomers(True)
                intcounter += 1

                Try
                    NewCustomer.AA = myReader("AA")


                    NewCustomer.RecTime = myReader("RecTime")
                    NewCustomer.ChangeTime = myReader("ChangeTime")
                    NewCustomer.CarNumber = myReader("CarNumber")
                    NewCustomer.RFID = myReader("RFID")
                    NewCustomer.Name = myReader("Name")
                    NewCustomer.Surname = myReader("Surname")
                    NewCustomer.Phone = myReader("Phone")
                    NewCustomer.Address = myReader("Address")
                    NewCustomer.Email = myReader("Email")
                    NewCustomer.Bonus = myReader("Bonus")
                    NewCustomer.Liters = myReader("Liters")
                    NewCustomer.Amount = myReader("Amount")
                    NewCustomer.WinLimit = myReader("WinLimit")
                    NewCustomer.WinPercent = myReader("WinPercent")
                    NewCustomer.DaylyLimit = myReader("DaylyLimit")
                    NewCustomer.DaylyTime = myReader("DaylyTime")
                    NewCustomer.DaylyLiters = myReader("DaylyLiters")
                    ' A NULL Outputs leaves the value that New structCustomers(True) gave the
                    ' record, instead of failing the row.
                    If Not IsDBNull(myReader("Outputs")) Then
                        NewCustomer.Outputs = myReader("Outputs")
                    End If

                    NewCustomer.Notes = myReader("Notes")

                    dbCustomersList.Add(NewCustomer)


                Catch ex As Exception

                    MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
                    GetFromCustomers = False
                End Try
            End While
            myReader.Close()

        Catch ex As Exception
            GetFromCustomers = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Function

    ''' <summary>
    ''' Reads Receipt rows with the same filter, list and error rules as GetFromDBregistration. The
    ''' nested Product, Tank and Bulletin values get only their AA, and the rest of them stay as New
    ''' structReceipt(True) made them.
    ''' </summary>
    Public Function GetFromReceipt(ByVal topicFilter As String, ByRef dbReceiptList As List(Of AllPublics.structReceipt)) As Boolean
        Dim myReader As SQLiteDataReader
        Dim myCMD As SQLiteCommand = MyConn.CreateCommand()
        myCMD.CommandText = "SELECT * FROM Receipt " & topicFilter
        Dim intcounter As Integer
        Try
            myReader = myCMD.ExecuteReader
            GetFromReceipt = True

            Dim NewReceipt As AllPublics.structReceipt
            dbReceiptList = New List(Of AllPublics.structReceipt)

            While myReader.Read
                NewReceipt = New AllPublics.structReceipt(True)
                intcounter += 1

                Try
                    NewReceipt.AA = myReader("AA")
                    ' System.Data.SQLite returns columns declared DATE or TIME as DateTime values,
                    ' which Format prints day first. After a read, dbDate holds dd/MM/yyyy and
                    ' dbTime holds dd/MM/yyyy HH:mm:ss.
                    NewReceipt.dbDate = Format(myReader("Date"), "dd/MM/yyyy")
                    NewReceipt.dbTime = Format(myReader("Time"), "dd/MM/yyyy HH:mm:ss")
                    NewReceipt.TransNumber = myReader("TransNum")
                    NewReceipt.Product.AA = myReader("Product")
                    NewReceipt.Tank.AA = myReader("Tank")
                    NewReceipt.Bulletin.AA = myReader("BulletinAA")
                    NewReceipt.ReceiptionStatus = myReader("ReceiptionStatus")
                    NewReceipt.ReceiptType = myReader("ReceiptionType")
                    NewReceipt.ReceiptionValue = myReader("ReceiptionValue")
                    NewReceipt.ReceiptionValue15 = myReader("ReceiptionValue15")
                    NewReceipt.LogRestOfTank = myReader("LogRestOfTank")
                    NewReceipt.RealLevel = myReader("RealLevelOfTank")
                    NewReceipt.RealRestOfTank = myReader("RealRestOfTank")
                    NewReceipt.RealRestOfTank15 = myReader("RealRestOfTank15")
                    NewReceipt.Uncertainty = myReader("Uncertainty")
                    NewReceipt.Temperature = myReader("Temperature")
                    NewReceipt.Density = myReader("Density")
                    NewReceipt.Notes = myReader("Notes")

                    dbReceiptList.Add(NewReceipt)


                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
                    GetFromReceipt = False
                End Try
            End While
            myReader.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GetFromReceipt = False
        End Try
    End Function

    ''' <summary>
    ''' Reads Bulletin rows with the same rules as GetFromReceipt, including the day-first Date and
    ''' Time texts and a product that gets only its AA.
    ''' </summary>
    Public Function GetFromBulletin(ByVal topicFilter As String, ByRef dbBulletinList As List(Of AllPublics.structBulletinData)) As Boolean
        Dim myReader As SQLiteDataReader
        Dim myCMD As SQLiteCommand = MyConn.CreateCommand()
        myCMD.CommandText = "SELECT * FROM Bulletin " & topicFilter
        Dim intcounter As Integer
        Try
            myReader = myCMD.ExecuteReader
            GetFromBulletin = True

            Dim NewBulletin As AllPublics.structBulletinData
            dbBulletinList = New List(Of AllPublics.structBulletinData)

            While myReader.Read
                NewBulletin = New AllPublics.structBulletinData(True)
                intcounter += 1

                Try
                    NewBulletin.AA = myReader("AA")
                    NewBulletin.dbDate = Format(myReader("Date"), "dd/MM/yyyy")
                    NewBulletin.dbTime = Format(myReader("Time"), "dd/MM/yyyy HH:mm:ss")
                    NewBulletin.TransNumber = myReader("TransNum")
                    NewBulletin.VAT = myReader("VAT")
                    NewBulletin.Type = myReader("Type")
                    NewBulletin.Number = myReader("Number")
                    NewBulletin.Series = myReader("Series")
                    NewBulletin.TrackNumber = myReader("TrackNumber")
                    NewBulletin.Product.AA = myReader("Product")
                    NewBulletin.Volume = myReader("Volume")
                    NewBulletin.Volume15 = myReader("Volume15")
                    NewBulletin.Density = myReader("Density")
                    NewBulletin.Temperature = myReader("Temperature")
                    NewBulletin.Notes = myReader("Notes")

                    dbBulletinList.Add(NewBulletin)


                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
                    GetFromBulletin = False
                End Try
            End While
            myReader.Close()

        Catch ex As Exception
            GetFromBulletin = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Function

    ''' <summary>
    ''' Reads Event rows with the shared reader rules. The column-to-field mapping is the reverse of
    ''' the one in AddRecordEvents.
    ''' </summary>
    Public Function GetFromEvents(ByVal topicFilter As String, ByRef dbEventsList As List(Of AllPublics.structEvents)) As Boolean
        Dim myReader As SQLiteDataReader
        Dim myCMD As SQLiteCommand = MyConn.CreateCommand()
        myCMD.CommandText = "SELECT * FROM Event " & topicFilter
        Dim intcounter As Integer
        Try
            myReader = myCMD.ExecuteReader
            GetFromEvents = True

            Dim NewEvents As AllPublics.structEvents
            dbEventsList = New List(Of AllPublics.structEvents)

            While myReader.Read
                NewEvents = New AllPublics.structEvents(True)
                intcounter += 1

                Try
                    NewEvents.AA = myReader("AA")
                    NewEvents.dbDate = Format(myReader("Date"), "dd/MM/yyyy")
                    NewEvents.dbTime = Format(myReader("Time"), "dd/MM/yyyy HH:mm:ss")
                    NewEvents.TransNumber = myReader("TransNum")
                    NewEvents.TransactionType = myReader("TransactionType")
                    ' The ID column goes back into Nozzle.ID and the Nozzle column into Nozzle.AA,
                    ' matching how AddRecordEvents split the nozzle over two columns.
                    NewEvents.Nozzle.ID = myReader("ID")
                    NewEvents.IDTotal = myReader("IDTotal")
                    NewEvents.Shift = myReader("Shift")
                    NewEvents.ChangePriceType = myReader("ChangePriceType")
                    NewEvents.Nozzle.AA = myReader("Nozzle")
                    NewEvents.ComCommand = myReader("ComCommand")
                    NewEvents.Tank.AA = myReader("Tank")
                    NewEvents.TankNumber = myReader("TankNum")
                    NewEvents.Product.AA = myReader("Product")
                    NewEvents.Volume = myReader("Volume")
                    NewEvents.Amount = myReader("Amount")
                    NewEvents.Price = myReader("Price")
                    NewEvents.TAX = myReader("Tax")
                    NewEvents.SumVolume = myReader("SumOfVolume")
                    NewEvents.SumAmount = myReader("SumOfAmount")
                    NewEvents.Uncertainty = myReader("Uncertainty")
                    NewEvents.Person = myReader("Person")
                    NewEvents.EuromatStatus = myReader("EuromStatus")
                    NewEvents.EuromatIP = myReader("EuromIP")
                    NewEvents.EuromatPort = myReader("EuromPort")
                    NewEvents.ErrorType = myReader("ErrorType")
                    NewEvents.AlarmType = myReader("AlarmType")
                    NewEvents.Notes = myReader("Notes")

                    dbEventsList.Add(NewEvents)


                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
                    GetFromEvents = False
                End Try
            End While
            myReader.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GetFromEvents = False
        End Try
    End Function

    ''' <summary>
    ''' Reads Balance rows with the shared reader rules. AverageTemperature, AverageDensity and
    ''' BulletinTemperature come back into AverTemperature, AverDensity and BulletinTemp.
    ''' </summary>
    Public Function GetFromBalances(ByVal topicFilter As String, ByRef dbBalancesList As List(Of AllPublics.structBalance)) As Boolean
        Dim myReader As SQLiteDataReader
        Dim myCMD As SQLiteCommand = MyConn.CreateCommand()
        myCMD.CommandText = "SELECT * FROM Balance " & topicFilter
        Dim intcounter As Integer
        Try
            myReader = myCMD.ExecuteReader
            GetFromBalances = True

            Dim NewBalance As AllPublics.structBalance
            dbBalancesList = New List(Of AllPublics.structBalance)

            While myReader.Read
                NewBalance = New AllPublics.structBalance(True)
                intcounter += 1

                Try
                    NewBalance.AA = myReader("AA")
                    NewBalance.dbDate = Format(myReader("Date"), "dd/MM/yyyy")
                    NewBalance.dbTime = Format(myReader("Time"), "dd/MM/yyyy HH:mm:ss")
                    NewBalance.TransNumber = myReader("TransNum")
                    NewBalance.Product.AA = myReader("Product")
                    NewBalance.DefSystem = myReader("DefSystem")
                    NewBalance.DefBulletin = myReader("DefBulletin")
                    NewBalance.DefSystem15 = myReader("DefSystem15")
                    NewBalance.DefBulletin15 = myReader("DefBulletin15")
                    NewBalance.DefSystemPersent = myReader("DefSystemPersent")
                    NewBalance.DefBulletinPersent = myReader("DefBulletinPersent")
                    NewBalance.DefSystemPersent15 = myReader("DefSystemPersent15")
                    NewBalance.DefBulletinPersent15 = myReader("DefBulletinPersent15")
                    NewBalance.Uncertainty = myReader("Uncertainty")
                    NewBalance.AverTemperature = myReader("AverageTemperature")
                    NewBalance.AverDensity = myReader("AverageDensity")
                    NewBalance.BulletinTemp = myReader("BulletinTemperature")
                    NewBalance.BulletinDensity = myReader("BulletinDensity")
                    NewBalance.Notes = myReader("Notes")

                    dbBalancesList.Add(NewBalance)


                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
                    GetFromBalances = False
                End Try
            End While
            myReader.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GetFromBalances = False
        End Try
    End Function

    ''' <summary>
    ''' Reads Deltia rows with the shared reader rules, FileData included. A filter that matches
    ''' many rows therefore loads all of their file texts into memory at once.
    ''' </summary>
    Public Function GetFromDeltia(ByVal topicFilter As String, ByRef dbDeltiaList As List(Of AllPublics.structDeltia)) As Boolean
        Dim myReader As SQLiteDataReader
        Dim myCMD As SQLiteCommand = MyConn.CreateCommand()
        myCMD.CommandText = "SELECT * FROM Deltia " & topicFilter
        Dim intcounter As Integer
        Try
            myReader = myCMD.ExecuteReader
            GetFromDeltia = True

            Dim NewDeltio As AllPublics.structDeltia
            dbDeltiaList = New List(Of AllPublics.structDeltia)

            While myReader.Read
                NewDeltio = New AllPublics.structDeltia(True)
                intcounter += 1

                Try
                    NewDeltio.AA = myReader("AA")
                    NewDeltio.dbDate = Format(myReader("Date"), "dd/MM/yyyy")
                    NewDeltio.dbTime = Format(myReader("Time"), "dd/MM/yyyy HH:mm:ss")
                    NewDeltio.TransNumber = myReader("TransNum")
                    NewDeltio.DeltioType = myReader("DeltioType")
                    NewDeltio.FileName = myReader("FileName")
                    NewDeltio.FileData = myReader("FileData")

                    NewDeltio.Notes = myReader("Notes")

                    dbDeltiaList.Add(NewDeltio)


                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
                    GetFromDeltia = False
                End Try
            End While
            myReader.Close()

        Catch ex As Exception
            GetFromDeltia = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Function

    ''' <summary>
    ''' Reads Paralabi_Start rows into new tank objects and puts LevelNowmm and Temperature back
    ''' into the tank's Verga member. Filter, list and error rules are those of the other readers.
    ''' </summary>
    Public Function GetFromParalabiStart(ByVal topicFilter As String, ByRef dbTankList As List(Of AllPublics.clsTank)) As Boolean
        Dim myReader As SQLiteDataReader
        Dim myCMD As SQLiteCommand = MyConn.CreateCommand()
        myCMD.CommandText = "SELECT * FROM Paralabi_Start " & topicFilter
        Dim intcounter As Integer
        Try
            myReader = myCMD.ExecuteReader
            GetFromParalabiStart = True

            Dim NewTank As AllPublics.clsTank
            dbTankList = New List(Of AllPublics.clsTank)

            While myReader.Read
                NewTank = New AllPublics.clsTank
                intcounter += 1

                Try
                    NewTank.AA = myReader("AA")

                    NewTank.Verga.Product_mm = myReader("LevelNowmm")
                    NewTank.Verga.Temperature = myReader("Temperature")
                    NewTank.VolumeNow = myReader("VolumeNow")
                    NewTank.VolumeNow15 = myReader("VolumeNow15")
                    NewTank.Uncertainty = myReader("Uncertainty")

                    NewTank.Notes = myReader("Notes")

                    dbTankList.Add(NewTank)


                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
                    GetFromParalabiStart = False
                End Try
            End While
            myReader.Close()

        Catch ex As Exception
            GetFromParalabiStart = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Function

    ''' <summary>
    ''' Reads the points of VT_ plus the given name, with topicFilter appended, for example ORDER BY
    ''' Height. Unlike the other readers, a failing query, such as one on a VT_ table that does not
    ''' exist yet, returns False without a message. The caller's list is then left as it was.
    ''' </summary>
    Public Function GetFromVolumetricData(ByVal strVolumetricTableName As String, ByVal topicFilter As String, ByRef topicVolumetricPoints As List(Of AllPublics.clsVolumatricPoint)) As Boolean
        Dim myReader As SQLiteDataReader
        Dim myCMD As SQLiteCommand = MyConn.CreateCommand()
        myCMD.CommandText = "SELECT * FROM VT_" & strVolumetricTableName & " " & topicFilter
        Dim intcounter As Integer
        Try
            myReader = myCMD.ExecuteReader
            GetFromVolumetricData = True

            topicVolumetricPoints = New List(Of AllPublics.clsVolumatricPoint)
            While myReader.Read
                intcounter += 1

                Try
                    Dim myVolumetricPoint As New AllPublics.clsVolumatricPoint

                    ' F_AA is filled from the row, so points passed back to
                    ' AddRecordVolumetricData update their own rows instead of being inserted
                    ' again.
                    myVolumetricPoint.F_AA = myReader("AA")
                    myVolumetricPoint.F_Xiliosta = myReader("Height")
                    myVolumetricPoint.F_Litra = myReader("Volume")
                    myVolumetricPoint.F_Avevaiothta = myReader("Uncertainty")
                    myVolumetricPoint.F_Notes = myReader("Notes")

                    topicVolumetricPoints.Add(myVolumetricPoint)


                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
                    GetFromVolumetricData = False
                End Try
            End While
            myReader.Close()

        Catch ex As Exception
            GetFromVolumetricData = False
        End Try
    End Function


    ''' <summary>
    ''' Copies Customers.db from the fixed database folder into a backup folder, replacing the
    ''' previous backup. Returns True when the copy call completes and False when it throws.
    ''' </summary>
    Public Function BackupDataBase() As Boolean
        ' The backup folder lies under the current user's local application data. The source is
        ' Customers.db in the folder the constructor creates, and dbPath plays no part here.
        Dim dbBackup As String = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Seltatro\_bup"
        Dim dbConsole As String = "c:\bonus_point\MyDB"

        If Not IO.Directory.Exists(dbBackup) Then
            IO.Directory.CreateDirectory(dbBackup)
        End If
        Try
            ' The old backup is sent to the recycle bin first, so the copy below does not meet an
            ' existing file. Errors, such as there being no backup yet, are swallowed.
            My.Computer.FileSystem.DeleteFile(dbBackup & "\Customers.db", _
         Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, _
         Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, _
         Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
        Catch ex As Exception

        End Try

        Try
            ' The copy shows the shell's dialogs. With UICancelOption.DoNothing, a cancel by the
            ' user returns without an exception, so True is returned even though no file was
            ' copied.
            My.Computer.FileSystem.CopyFile( _
       dbConsole & "\Customers.db", dbBackup & "\Customers.db", Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Replaces Customers.db in the fixed database folder with the backup copy. The shared
    ''' connection is closed first and is not reopened, so afterwards the caller must open a
    ''' database again, for example with ConnectToDB, before using the other database methods.
    ''' </summary>
    Public Function RecoverFromBackup() As Boolean
        Dim dbBackup As String = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Seltatro\_bup"
        Dim dbConsole As String = "c:\bonus_point\MyDB"

        ' A file in use cannot be replaced, so nothing is touched unless the connection closed; a
        ' failed close returns False at once.
        If CloseConnection() Then
            Try
                ' The live file goes to the recycle bin rather than being deleted outright. A
                ' delete error is swallowed, and the copy is still tried.
                My.Computer.FileSystem.DeleteFile(dbConsole & "\Customers.db", _
             Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, _
             Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, _
             Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
            Catch ex As Exception

            End Try


            Try
                ' If the backup file is missing, the copy throws and False is returned, by which
                ' point the live file has already been moved to the recycle bin. A cancel in the
                ' copy dialog returns without an exception, as in BackupDataBase.
                My.Computer.FileSystem.CopyFile( _
           dbBackup & "\Customers.db", dbConsole & "\Customers.db", Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                Return True
            Catch ex As Exception
                Return False
            End Try
        Else
            Return False
        End If


    End Function


End Class
