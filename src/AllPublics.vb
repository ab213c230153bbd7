' Holds the shared state, enumerations and data shapes that the rest of the program uses, plus a
' few calculation helpers. Messages for the OPT side travel in clsOPTRequest and clsOPTResponce.
' clsProduct, clsVerga, clsTank and clsNozzle describe configured equipment and can be copied with
' Clone. The Structure records get their defaults from Sub New(True), which stamps them with
' TimeToUnix(Now) or with formatted text of the current moment. The nested cls* report classes are
' built as trees of lists that their constructors or initializers create empty. ElvisFile records
' build up in ElvisQueue through Enqueue_Elvis_File, and CheckExpiration gates on the shared
' Publish flag.
Imports System.Xml.Serialization

Public Module AllPublics

    ''' <summary>
    ''' As a Const, the path is compiled into every place that uses it, so changing it means
    ''' rebuilding, not editing a setting.
    ''' </summary>
    Public Const DB_Folder As String = "c:\bonus_point"
    ''' <summary>
    ''' Folder_transactions starts as Nothing and nothing in this module assigns it, so readers must
    ''' allow for Nothing until other code sets it.
    ''' </summary>
    Public Folder_transactions As String
    ''' <summary>
    ''' Starts as Nothing and is not assigned in this module.
    ''' </summary>
    Public hwid As String
    ''' <summary>
    ''' Starts False and nothing in this module sets it True. While it stays False, every call to
    ''' CheckExpiration opens the registration form and returns False.
    ''' </summary>
    Public Publish As Boolean = False
    ''' <summary>
    ''' The queue is the non-generic Queue, so each ElvisFile is stored boxed as Object. Code that
    ''' dequeues must cast back to ElvisFile, and records leave in the order Enqueue_Elvis_File
    ''' added them.
    ''' </summary>
    Public ElvisQueue As New Queue

    ''' <summary>
    ''' ElvisFile is a Structure, so the queue receives a boxed copy. Later changes to the caller's
    ''' variable do not reach the queued record.
    ''' </summary>
    Public Sub Enqueue_Elvis_File(Record As ElvisFile)
        ElvisQueue.Enqueue(Record)
    End Sub
    ''' <summary>
    ''' Only the negative value marks a failure. clsOPTResponce defaults ResponceCode to
    ''' _CORRECT_CALL, so a syntax error must be set explicitly.
    ''' </summary>
    Public Enum enResponceCode
        _SYNTAX_ERROR = -1
        _CORRECT_CALL = 0
    End Enum
    ''' <summary>
    ''' The members are fixed codes, not positions, and are declared out of numeric order: 10 to 13
    ''' come after 32, and 40 and 99 come last. Stored values must be compared by number. NO_FUEL
    ''' (0) is the default in clsProduct, clsFuel_Type and clsTankSettings.
    ''' </summary>
    Public Enum enGovProductType
        NO_FUEL = 0
        PETR_KIN_20 = 20
        PETR_KIN_21 = 21
        PETR_THERM_30 = 30
        PETR_THERM_31 = 31
        PETR_THERM_32 = 32
        AMOL_95_10 = 10
        AMOL_95_11 = 11
        AMOL_100_12 = 12
        LRP_13 = 13
        LPG_40 = 40
        MIGMA_EPANADIYLISI_99 = 99
    End Enum
    Public Enum enGovTankType
        No_Tank = 0
        Desxamenes = 1
        Lybas = 2
    End Enum
    ''' <summary>
    '''  66  ZENITHAL
    '''70  STANDARD
    '''85  TATSUNO
    '''86  FUEL ENGINEERING
    '''87  entech
    ''' </summary>
    Public Enum enGovPumpType
        ''' <summary>
        ''' The values start at 66 and have gaps, and there is no zero member. A default-initialised
        ''' variable of this type therefore holds 0, which matches no name, and casting any other
        ''' integer gives an unnamed value.
        ''' </summary>
        ZENITHAL = 66
        STANDARD = 70
        TATSUNO = 85
        FUEL_ENGINEEING = 86
        ENTECH = 87
    End Enum
    ''' <summary>
    ''' clsVerga starts every probe at UNCONNECTED (0).
    ''' </summary>
    Public Enum enVergaStatus
        UNCONNECTED = 0
        ANSWER_OK = 1
        ERROR_ANSWER = 2
        LOW_LIMIT = 3
        CONNECTING = 4
    End Enum
    Public Enum enInstallerCode
        NO_INSTALLER = 0
        SYNERGEIO_EGATSATASIS = 1
        SYNERGEIO_OGOMETRISIS = 2
        SYNERGEIO_VERGON = 3
        SYNERGEIO_ANTLION = 4
        SYNERGEIO_LOGISMIKOY = 5
        YPERGOLAVOS = 6
    End Enum
    Public Enum enPoolInd
        NO_IDICATION = 0
        YPERGEIA = 1
        YPOGEIA = 2
        KINITH = 3
    End Enum
    ''' <summary>
    ''' clsPermitStatusType starts at NORMAL (0).
    ''' </summary>
    Public Enum enStationStatus
        NORMAL = 0
        METABOLI = 1
        ANASTOLI = 2
        APORIPSI = 3
    End Enum
    Public Enum enEuromatStatus
        EUROMAT_OFF = 0
        EUROMAT_ON = 1
    End Enum
    ''' <summary>
    ''' No member has an explicit value, so they are numbered 0 to 8 in declaration order. Inserting
    ''' or reordering a member changes the number of every member after it, including values already
    ''' stored.
    ''' </summary>
    Public Enum enTankStatus
        NORMAL
        START_PARALABI
        DURING_PARALABI
        KATAXORISIS_PARALABIS
        START_EXAGOGI
        DURING_EXAGOGI
        KATAXORISIS_EXAGOGIS
        KATASTASI_METAVOLIS
        START_METAVOLIS
    End Enum
    Public Enum enCashierType
        NO_CASHIER = 0
        CASHIER_CLOSURE = 1
        SHIFT_CLOSURE = 2
        BALLANCE = 3
    End Enum
    ''' <summary>
    ''' Values 3 to 8 have no member. clsOPTResponce fills its nozzle slots with _FREE (0).
    ''' </summary>
    Public Enum enNozzleStatus
        _FREE = 0
        _FUELING = 1
        _CANNOT_USED = 2
        _DOES_NOT_EXISTS = 9
    End Enum
    ''' <summary>
    ''' Value 8 has no member, so a cast from 8 gives an unnamed state. The default in
    ''' clsOPTResponce is _WAIT_FOR_NOZZLE_UP (0).
    ''' </summary>
    Public Enum enDeliveryState
        _WAIT_FOR_NOZZLE_UP = 0
        _NOZZLE_UP_NO_FUEL = 1
        _FUELING = 2
        _FUELING_FINISHED = 3 'NOZZLE_DOWN
        _AUTHORIZATION_REFUSED = 4
        _FUELING_STOPED = 5
        _PUMP_ERROR = 6
        _AUTHORIZATION_RESUMED = 7
        _TRANSACTION_NUM_ERROR = 9
    End Enum
    ''' <summary>
    ''' _OK is 0, but clsOPTResponce defaults ResultAuth to _PUMP_ERROR, so a response whose handler
    ''' never sets it reports a pump error.
    ''' </summary>
    Public Enum enResultAuth
        _OK = 0
        _PUMP_ERROR = 1
        _PUMP_IN_USE = 2
        _TRANSACTION_NUM_SAVED = 3
        _ERROR_PUMP_NUMBER = 4
        _ERROR_PAYMENT_CODE = 5

    End Enum
    ''' <summary>
    ''' clsOPTResponce defaults ResultCancel to _TRANSACTION_NUM_ERROR, not _CANCEL_OK.
    ''' </summary>
    Public Enum enResultCancel
        _CANCEL_OK = 0
        _PUMP_ERROR = 1
        _PUMP_ALREADY_FUELING = 2
        _TRANSACTION_NUM_ERROR = 3
    End Enum
    ''' <summary>
    ''' clsOPTResponce defaults ResultTerminate to _TRANSACTION_NUM_ERROR.
    ''' </summary>
    Public Enum enResultTerminate
        _FUEL_TERMINATE_OK = 0
        _PUMP_ERROR = 1
        _TRANSACTION_NUM_ERROR = 2
    End Enum
    Public Enum enResultStore
        _RECEIPT_OK = 0
        _RECEIPT_ERROR = 1
        _RECEIPT_ALREADY_EXISTS = 2
    End Enum
    Public Enum enDeliveryType
        NO_PARADOSI_TYPE = 0
        PARADOSI = 1
        LITROMETRISI = 2
        FOTROSI = 3
        METAGISI = 4
        XORIS_CONSOL = 5
    End Enum
    ''' <summary>
    ''' clsOPTPump starts each pump at _FREE (0).
    ''' </summary>
    Public Enum enPumpSate
        _FREE = 0
        _AUTHORIZED = 1
        _FUELING = 2
        _ERROR = 3
        _IN_USE_NO_AUTHORIZED = 4
    End Enum
    ''' <summary>
    ''' clsOPTResponce defaults ResultFinalize to _FUELING_ID_ERROR, so success must be set
    ''' explicitly.
    ''' </summary>
    Public Enum enResultFinalize
        _TRANSACTION_FINALIZE_OK = 0
        _TRANSACTION_DATA_NOT_SAVED = 1
        _FUELING_ID_ERROR = 2
        _FUELING_CODE_ALREADY_USED = 3
        _PAYMENT_ERROR = 4
    End Enum
    Public Enum enChangePriceType
        NO_CHANGE_PRICE = 0
        PRODUCT_PRICE = 1
        NOZZLE_PRICE = 2
    End Enum
    Public Enum enReceiptType
        NO_TYPE = 0
        PARALABI = 1
        EPISTROFI = 2
        EXAGOGI = 3
        LITROMETRISI = 4
        ELEXOS_STAUMHS = 5
    End Enum
    Public Enum enPerson
        NO_USER = 0
        ADMINISTRATOR = 1
        TECHNICIAN = 2
    End Enum
    Public Enum enErrors
        NO_ERROR = 0
        FTDI_ERROR = 1
        PRINTER_ERROR = 2
        REGISTERS_ERROR = 3
        FOROLOGIKOS_ERROR = 4
        DONGLE_ERROR = 5
        VOLUMETRIC_TABLE_ERROR = 6
        VERGA_CONNECTION_ERROR = 7
        PUMP_COM_ERROR = 8
        EUROMAT_COM_ERROR = 9
        GENERIC_ERROR = 10
    End Enum
    Public Enum enAlarms
        NO_ALARM = 0
        TANK_LOW_LEVEL_ALARM = 1
        TANK_HIGH_LEVEL_ALARM = 2
        BALANCE_ALARM = 3
        VERGA_CONTROL_ALARM = 4
        VERGA_COMMUNICATION_ALARM = 5
        WATER_ALARM = 6
        VOLUMETRIC_TABLE_ALARM = 7
        PUMP_COM_ALARM = 8
        ERROR_PRICE_ALARM = 9
        FUEL_REMOVE_ALARM = 10
        EAFDSS_ALARM = 11
        GENERIC_ALARM = 12

    End Enum
    Public Enum enReceiptStatus
        NO_PARALABI_STATUS = 0
        START_PARALABI = 1
        DURATION_PARALABI = 2
        STOP_PARALABI = 3
    End Enum
    Public Enum enShift
        NO_SHIFT = 0
        SHIFT_1 = 1
        SHIFT_2 = 2
        SHIFT_3 = 3
        SHIFT_4 = 4
    End Enum
    ''' <summary>
    ''' The explicit values run from 0 to 30 with no gaps. They are stored in
    ''' structEvents.TransactionType, so renumbering would change what existing event records mean.
    ''' </summary>
    Public Enum enTransactionType
        NO_TRANSACTION_TYPE = 0
        CONSOLE_START = 1
        CONSOLE_STOP = 2
        ADMIN_CONNECTED = 3
        ADMIN_DISCONNECTED = 4
        ID_SCAN = 5
        COMMUNICATION_ERROR = 6
        CASHIER_CLOSURE = 7
        SHIFT_START = 8
        SHIFT_CLOSURE = 9
        TANK_SETUP = 10
        CHANGE_PRICE = 11
        TOTALS_SYNC = 12
        ACTIVATION = 13
        CHANGE_ADMIN_PASS = 14
        SET_ACTIVE_ID = 15
        CHANGE_TAX = 16
        DELIVERY = 17
        NOZZLE_SETUP = 18
        RECEIPT = 19
        TECHNICIAN_CONNECT = 20
        TECHNICIAN_DISCONNECT = 21
        EUROMAT = 22
        ENABLE_DISABLE_VERGA = 23
        SYSTEM_ERROR = 24
        SYSTEM_ALARM = 25
        LITROMETRISI = 26
        EPISTROFI = 27
        EXAGOGI = 28
        ISOZIGIO = 29
        FORTOSI = 30
    End Enum
    ''' <summary>
    ''' structDeltia.DeltioType starts at NO_DELTIO (0).
    ''' </summary>
    Public Enum enDeltioType
        NO_DELTIO = 0
        PARALABI = 1
        EPISTROFI = 2
        EXAGOGI = 3
        LITROMETRISI = 4
        ISOZIGIO = 5
        APODIXI = 6
        STATION_REG = 7
        INSTALLER_REG = 8
        DEXANTLIES_REG = 9
        SETTINGS = 10
        OTHER = 11
    End Enum

    ''' <summary>
    ''' Price starts at 0.001, not zero. The same goes for the volume and money fields of
    ''' clsOPTRequest and clsOPTResponce, so a newly built object shows that small value until it is
    ''' filled.
    ''' </summary>
    Public Class clsOPTProduct
        Public Property Index As Integer = 0
        Public Property Number As Integer = 0
        Public Property Code As String = ""
        Public Property Description As String = ""
        Public Property Price As Decimal = 0.001D

    End Class
    ''' <summary>
    ''' Index, Number and NozzleCount are separate settings. The class never checks NozzleCount
    ''' against the nine nozzle slots behind the indexer.
    ''' </summary>
    Public Class clsOPTPump
        Public Property Index As Integer = 0
        Public Property Number As Integer = 0
        Public Property Name As String = ""
        Public Property NozzleCount As Integer = 0
        ''' <summary>
        ''' This is the Default property, so callers can write pump(i) to read or set the product
        ''' number for nozzle slot i. Any index outside 0 to 8 raises IndexOutOfRangeException.
        ''' </summary>
        Default Public Property NozzleProductNumber(index As Integer) As Integer
            Set(value As Integer)
                NozzleProductNumberField(index) = value
            End Set
            Get
                Return NozzleProductNumberField(index)
            End Get
        End Property
        Public Property PumpState As enPumpSate = enPumpSate._FREE

        ''' <summary>
        ''' The upper bound is 8, so the array has nine slots, numbered 0 to 8.
        ''' </summary>
        Private NozzleProductNumberField(8) As Integer

        Public Sub New()
            ' Slots 0 to 7 are set to 0. Slot 8 is not touched, but Integer arrays already start
            ' at 0, so all nine slots read 0 after construction.
            For I = 0 To 7
                NozzleProductNumberField(I) = 0
            Next
        End Sub
    End Class
    ''' <summary>
    ''' One class carries the fields for every command. Which fields matter depends on CommandName,
    ''' and the rest keep their defaults of 0, empty text or 0.001.
    ''' </summary>
    Public Class clsOPTRequest
        'common message fields
        Public Property MessageLength As Integer = 0
        Public Property DialogID As Integer = 0
        Public Property OPTClientID As Integer = 0
        Public Property CommandName As String = ""
        Public Property OPTName As String = ""
        Public Property Version As String = ""

        'variables fields
        Public Property ProductIndex As Integer = 0
        Public Property PumpIndex As Integer = 0
        Public Property AuthorizationID As Integer = 0
        Public Property PumpNumber As Integer = 0
        Public Property ProductNumber As Integer = 0
        Public Property Amound As Decimal = 0.001D
        Public Property NozzleIndex As Integer = 0
        Public Property CustomerNumber As String = ""
        Public Property PaymentNumber As Integer = 0

        Public Property FuelingID As Integer = 0
        ''' <summary>
        ''' The Integer is kept in a String field. Set stores its text and Get converts it back.
        ''' Before any set it reads 0.
        ''' </summary>
        Public Property InvoiceID As Integer
            Set(value As Integer)
                InvoiceIDFiled = value
            End Set
            Get
                Return InvoiceIDFiled
            End Get
        End Property

        Public Property ReceiptType As Integer = 0
        Public Property PaymentType As Integer = 0
        Public Property PrintingWidth As Integer = 0

        Private InvoiceIDFiled As String = "0"

    End Class
    ''' <summary>
    ''' Mirrors the request header, then holds the results and data for every command. Product and
    ''' Pump are created with each instance, so a handler can fill them without checking for
    ''' Nothing.
    ''' </summary>
    Public Class clsOPTResponce
        Public Property MessageLength As Integer = 0
        Public Property DialogID As Integer = 0
        Public Property OPTClientID As Integer = 0
        Public Property CommandName As String = ""
        Public Property Version As String = ""
        Public Property ResponceCode As enResponceCode = enResponceCode._CORRECT_CALL

        Public Property ProductCount As Integer = 0
        Public Property PumpCount As Integer = 0
        Public Property Product As New clsOPTProduct
        Public Property Pump As New clsOPTPump

        ''' <summary>
        ''' Each result field starts at a failure value: _PUMP_ERROR, _TRANSACTION_NUM_ERROR twice,
        ''' _FUELING_ID_ERROR and _RECEIPT_ERROR. A handler that never assigns the result therefore
        ''' reports an error, not success.
        ''' </summary>
        Public Property ResultAuth As enResultAuth = enResultAuth._PUMP_ERROR
        Public Property DeliveryState As enDeliveryState = enDeliveryState._WAIT_FOR_NOZZLE_UP
        Public Property Volume As Decimal = 0.001D
        Public Property Amound As Decimal = 0.001D
        Public Property ResultCancel As enResultCancel = enResultCancel._TRANSACTION_NUM_ERROR
        Public Property ResultTerminate As enResultTerminate = enResultTerminate._TRANSACTION_NUM_ERROR

        Public Property AuthorizationID As Integer = 0
        Public Property FuelingID As Integer = 0
        ''' <summary>
        ''' Now is read when each response object is constructed. DeliveryTimeStamp and
        ''' PriceChangeDate therefore hold the construction time until they are assigned.
        ''' </summary>
        Public Property DeliveryTimeStamp As Date = Now
        Public Property ResultFinalize As enResultFinalize = enResultFinalize._FUELING_ID_ERROR

        Public Property PriceChangeDate As Date = Now
        ''' <summary>
        ''' This is the Default indexer over nine nozzle slots, so resp(i) reads or sets the status
        ''' of slot i. Indexes outside 0 to 8 raise IndexOutOfRangeException.
        ''' </summary>
        Default Public Property NozzleStatus(index As Integer) As enNozzleStatus
            Set(value As enNozzleStatus)
                NozzleStatusField(index) = value
            End Set
            Get
                Return NozzleStatusField(index)
            End Get
        End Property
        Public Property FiscalReceipt As Integer = 0
        Public Property SigReceipt As Integer = 0
        Public Property Invoice As Integer = 0
        Public Property Depatch As Integer = 0
        Public Property Cash As Integer = 0
        Public Property Card As Integer = 0
        Public Property Layway As Integer = 0
        Public Property ResultStore As enResultStore = enResultStore._RECEIPT_ERROR
        Public Property InvoiceNumber As String = ""
        Public Property ReceiptText As String = ""

        Private NozzleStatusField(8) As enNozzleStatus

        Public Sub New()
            ' _FREE is 0, which is also the array default, so all nine slots, including the
            ' untouched slot 8, read _FREE after construction.
            For I = 0 To 7
                NozzleStatusField(I) = enNozzleStatus._FREE
            Next
        End Sub
    End Class

    Public Class clsProduct
        Implements ICloneable
        Public Property AA As Integer = 0
        Public Property Enable As Boolean = False
        Public Property Type As enGovProductType = enGovProductType.NO_FUEL
        Public Property Density As Double = 0
        Public Property Name As String = ""
        Public Property Notes As String = ""
        ''' <summary>
        ''' Every property is a value type or a String, so the copy shares no mutable state with the
        ''' original. Changing one object never changes the other.
        ''' </summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            Return New clsProduct With {.AA = Me.AA,
                                        .Density = Me.Density,
                                        .Enable = Me.Enable,
                                        .Name = Me.Name,
                                        .Notes = Me.Notes,
                                        .Type = Me.Type}
        End Function
    End Class
    ''' <summary>
    ''' Describes one level probe: its identity, whether it is enabled, its connection state and its
    ''' latest readings.
    ''' </summary>
    Public Class clsVerga
        Implements ICloneable
        Public Property ID As Integer = 0
        Public Property SerialNumber As String = ""
        Public Property Enable As Boolean = False
        Public Property VergaStatus As enVergaStatus = enVergaStatus.UNCONNECTED
        Public Property Temperature As Double = 0.0
        Public Property Offset As Double = 0.0
        Public Property Product_mm As Double = 0.0
        Public Property Water_mm As Double = 0.0
        Public Property Notes As String = ""
        ''' <summary>
        ''' All nine properties are values or Strings, so the clone is fully independent of the
        ''' original.
        ''' </summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            Return New clsVerga With {.Enable = Me.Enable,
                                      .ID = Me.ID,
                                      .Notes = Me.Notes,
                                      .Offset = Me.Offset,
                                      .Product_mm = Me.Product_mm,
                                      .SerialNumber = Me.SerialNumber,
                                      .Temperature = Me.Temperature,
                                      .VergaStatus = Me.VergaStatus,
                                      .Water_mm = Me.Water_mm}
        End Function
    End Class
    ''' <summary>
    ''' Groups a tank's configuration, its probe and product, its current volumes, and its alarm
    ''' thresholds and status.
    ''' </summary>
    Public Class clsTank
        Implements ICloneable
        Public Property AA As Integer = 0
        Public Property TankCode As String = ""
        Public Property Enable As Boolean = False
        Public Property Verga As New clsVerga
        Public Property Price As Double = 0.0
        Public Property Product As New clsProduct

        Public Property Capacity As Double = 0.0
        Public Property VolumeNowLog As Double = 0.0
        Public Property VolumeNow As Double = 0.0
        Public Property VolumeNow15 As Double = 0.0
        Public Property Uncertainty As Double = 0.0
        Public Property VolumeError As Double = 0.0
        Public Property VolumeErrorCounter As Integer = 0
        Public Property Density As Double = 0.0
        Public Property DeltaRatio As Double = 0.0
        Public Property VolumeHighAlarm As Double = 0.0
        Public Property VolumeLowAlarm As Double = 0.0
        Public Property LastVolume15 As Double = 0.0
        Public Property Alarm As Boolean = False
        Public Property TankStatus As enTankStatus = enTankStatus.NORMAL

        Public Property Notes As String = ""
        ''' <summary>
        ''' Verga and Product are copied as references, so the clone and the original share the same
        ''' clsVerga and clsProduct objects. For example, setting clone.Verga.Temperature changes
        ''' the original's probe too. The numeric and text fields are copied independently.
        ''' </summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            Return New clsTank With {.AA = Me.AA,
                                     .Alarm = Me.Alarm,
                                     .Capacity = Me.Capacity,
                                     .DeltaRatio = Me.DeltaRatio,
                                     .Density = Me.Density,
                                     .Enable = Me.Enable,
                                     .LastVolume15 = Me.LastVolume15,
                                     .Notes = Me.Notes,
                                     .Price = Me.Price,
                                     .Product = Me.Product,
                                     .TankCode = Me.TankCode,
                                     .TankStatus = Me.TankStatus,
                                     .Uncertainty = Me.Uncertainty,
                                     .Verga = Me.Verga,
                                     .VolumeError = Me.VolumeError,
                                     .VolumeErrorCounter = Me.VolumeErrorCounter,
                                     .VolumeHighAlarm = Me.VolumeHighAlarm,
                                     .VolumeLowAlarm = Me.VolumeLowAlarm,
                                     .VolumeNow = Me.VolumeNow,
                                     .VolumeNow15 = Me.VolumeNow15,
                                     .VolumeNowLog = Me.VolumeNowLog}
        End Function
    End Class
    Public Class clsNozzle
        Implements ICloneable
        Public Property AA As Integer = 0
        Public Property NozzleNumber As Integer = 0
        Public Property ID As Integer = 0
        Public Property ScreenPlace As Integer = 0
        Public Property PumpNumber As Integer = 0
        Public Property PumpType As String = ""
        Public Property Enable As Boolean = False
        ''' <summary>
        ''' Tank starts as an empty list and TankNow as a blank clsTank, so neither is Nothing on a
        ''' new nozzle.
        ''' </summary>
        Public Property Tank As New List(Of clsTank)
        Public Property TankNow As New clsTank
        Public Property Price As Double = 0.0
        Public Property TotalVolue As Double = 0.0
        Public Property TotalAmound As Double = 0.0
        Public Property EuromatConnect As Boolean = False
        ''' <summary>
        ''' The default delivery type is PARADOSI, not NO_PARADOSI_TYPE, and ReceiptEnable defaults
        ''' to True. A new nozzle is therefore set up for normal deliveries with receipts.
        ''' </summary>
        Public Property DeliveryType As enDeliveryType = enDeliveryType.PARADOSI
        Public Property Block As Boolean = False
        Public Property AllowAuthorize As Boolean = False
        Public Property ManualAuthorize As Boolean = False
        Public Property PriceUpdate As Boolean = False
        Public Property PresetValue As Double = 0
        Public Property PresetExecute As Boolean = False
        Public Property PrintInvoice As Boolean = False
        Public Property SpecialFunction As Integer = 0
        Public Property ReceiptEnable As Boolean = True

        Public Property Notes As String = ""
        ''' <summary>
        ''' Tank (the list) and TankNow are copied as references. Adding a tank to the clone's list,
        ''' or changing the clone's TankNow, also affects the original nozzle.
        ''' </summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            Return New clsNozzle With {.AA = Me.AA,
                                      .AllowAuthorize = Me.AllowAuthorize,
                                      .Block = Me.Block,
                                      .DeliveryType = Me.DeliveryType,
                                      .Enable = Me.Enable,
                                      .EuromatConnect = Me.EuromatConnect,
                                      .ID = Me.ID,
                                      .ManualAuthorize = Me.ManualAuthorize,
                                      .Notes = Me.Notes,
                                      .NozzleNumber = Me.NozzleNumber,
                                      .PresetExecute = Me.PresetExecute,
                                      .PresetValue = Me.PresetValue,
                                      .Price = Me.Price,
                                      .PriceUpdate = Me.PriceUpdate,
                                      .PrintInvoice = Me.PrintInvoice,
                                      .PumpNumber = Me.PumpNumber,
                                      .PumpType = Me.PumpType,
                                      .ReceiptEnable = Me.ReceiptEnable,
                                      .ScreenPlace = Me.ScreenPlace,
                                      .SpecialFunction = Me.SpecialFunction,
                                      .Tank = Me.Tank,
                                      .TankNow = Me.TankNow,
                                      .TotalAmound = Me.TotalAmound,
                                      .TotalVolue = Me.TotalVolue}
        End Function
    End Class
    ''' <summary>
    ''' Both arrays have an upper bound of 7, giving eight flags each, indexed 0 to 7. They are
    ''' created with the instance and every flag starts False.
    ''' </summary>
    Public Class OutputData

        Public CheckOutputs(7) As Boolean
        Public CheckReaders(7) As Boolean

    End Class
    Public Structure structCustomers
        Public AA As Integer
        Public RecTime As Integer
        Public ChangeTime As Integer
        Public RFID As String
        Public CarNumber As String
        Public Name As String
        Public Surname As String
        Public Phone As String
        Public Address As String
        Public Email As String
        Public Bonus As String
        Public Liters As Integer
        Public Amount As Integer
        Public WinLimit As Decimal
        Public WinPercent As Decimal
        Public DaylyLimit As Decimal
        Public DaylyTime As Integer
        Public DaylyLiters As Decimal
        Public Outputs As String
        Public Notes As String
        ''' <summary>
        ''' A Structure always has an implicit parameterless constructor that zeroes every field.
        ''' MyClass.New() runs it first, so with Clear = False every number is 0 and every String is
        ''' Nothing.
        ''' </summary>
        Public Sub New(Clear As Boolean)
            MyClass.New()
            If Clear = True Then

                AA = 0
                ' RecTime and ChangeTime come from two separate TimeToUnix(Now) calls. They hold
                ' whole seconds and are equal unless the clock ticks to the next second between
                ' the calls.
                RecTime = TimeToUnix(Now)
                ChangeTime = TimeToUnix(Now)
                Liters = 0
                Amount = 0
                ' Bonus is a String, so the integer 0 is converted to the text "0". RFID, Name,
                ' Phone and the other text fields stay Nothing even when Clear is True.
                Bonus = 0
                WinLimit = 0.0
                WinPercent = 0.0
                DaylyLimit = 0.0
                DaylyLiters = 0.0
                DaylyTime = 0
            End If
        End Sub
    End Structure
    Public Structure structDBTransaction
        Public AA As Integer
        ''' <summary>
        ''' dbTime gets its value from TimeToUnix, so it is subject to that function's hour
        ''' adjustment and Integer range.
        ''' </summary>
        Public dbTime As Integer ' Integer Unix Time
        Public CustomerName As String
        Public CustomerAA As Integer
        Public ClearPaid As Integer
        Public PaidBonus As Integer
        Public RemainBonus As Integer
        Public User As String
        Public Notes As String
        Public Sub New(Clear As Boolean)
            MyClass.New()
            If Clear = True Then

                AA = 0
                dbTime = TimeToUnix(Now)
                ' A cleared transaction gets a fixed placeholder customer name and points at
                ' customer AA 1, not 0. Code that checks for an unset customer cannot rely on
                ' CustomerAA being 0.
                CustomerName = "Όνομα πελάτη"
                ClearPaid = 0
                PaidBonus = 0
                RemainBonus = 0
                CustomerAA = 1

                User = ""
                Notes = ""
            End If
        End Sub
    End Structure
    Public Structure structDBregistration
        Public AA As Integer
        Public RegTime As Integer
        Public Exp_Time As Integer
        Public Processor As String
        Public HardDisk As String
        Public Motherboard As String
        Public PC_ID As String
        Public Register_key As String
        Public Customer As String
        Public Enable As Integer
        Public MAC As String
        Public Notes As String
        ''' <summary>
        ''' Only AA, RegTime and Exp_Time are set. The text fields such as Processor, PC_ID and
        ''' Register_key stay Nothing, and Enable stays 0, even when Clear is True.
        ''' </summary>
        Public Sub New(Clear As Boolean)
            MyClass.New()
            If Clear = True Then

                AA = 0
                RegTime = TimeToUnix(Now)
                Exp_Time = 0
            End If
        End Sub
    End Structure

    Public Structure structBulletinData
        Public AA As Integer
        Public dbDate As String ' Date
        Public dbTime As String ' Time
        Public Product As clsProduct ' ΕΙΔΟΣ ΚΑΥΣΙΜΟΥ
        Public TransNumber As Integer ' ΑΥΞΟΝ ΑΡΙΘΜΟΣ ΣΥΝΑΛΛΑΓΗΣ

        Public VAT As String
        Public Type As String
        Public Number As String
        Public Series As String
        Public TrackNumber As String
        Public Volume As Double
        Public Volume15 As Double
        Public Density As Double
        Public Temperature As Double
        Public Notes As String
        Sub New(Clear As Boolean)
            MyClass.New()
            If Clear = True Then

                AA = 0
                ' With these custom patterns, "/" and ":" are replaced by the current culture's
                ' date and time separators. The stored text therefore depends on the machine's
                ' regional settings.
                dbDate = Format(Now, "dd/MM/yyyy")
                dbTime = Format(Now, "HH:mm:ss")
                TransNumber = 0
                ' A cleared record always has its own clsProduct. With Clear = False, Product
                ' stays Nothing.
                Product = New clsProduct
                VAT = ""
                Type = ""
                Number = ""
                Series = ""
                TrackNumber = ""
                ' 0D is a Decimal literal widened to Double, so the field simply becomes 0.
                Volume = 0D
                Volume15 = 0D
                Density = 0D
                Temperature = 0D
                Notes = ""
            End If
        End Sub
    End Structure
    Public Structure structDeltia
        Public AA As Integer
        Public dbDate As String ' Date
        Public dbTime As String ' Time
        Public TransNumber As Integer ' ΑΥΞΟΝ ΑΡΙΘΜΟΣ ΣΥΝΑΛΛΑΓΗΣ
        Public DeltioType As enDeltioType
        Public FileName As String
        Public FileData As String
        Public Notes As String
        Sub New(Clear As Boolean)
            MyClass.New()
            If Clear = True Then

                AA = 0
                dbDate = Format(Now, "dd/MM/yyyy")
                dbTime = Format(Now, "HH:mm:ss")
                TransNumber = 0
                ' With Clear = False, DeltioType still reads NO_DELTIO, because its value is 0 and
                ' the implicit constructor zeroes it.
                DeltioType = enDeltioType.NO_DELTIO

                FileName = ""
                FileData = ""
                Notes = ""
            End If
        End Sub
    End Structure

    Public Structure structReceipt
        Public AA As Integer
        Public dbDate As String ' Date
        Public dbTime As String ' Time
        Public TransNumber As Integer ' ΑΥΞΟΝ ΑΡΙΘΜΟΣ ΣΥΝΑΛΛΑΓΗΣ
        Public ReceiptType As enReceiptType ' ΠΑΡΑΛΑΒΗ ΕΠΙΣΤΡΟΦΗ ΕΞΑΓΩΓΗ
        Public Product As clsProduct ' ΕΙΔΟΣ ΚΑΥΣΙΜΟΥ
        Public Tank As clsTank
        Public Bulletin As structBulletinData ' ΣΤΟΙΧΕΙΑ ΕΛΕΓΧΟΥ ΔΕΛΤΙΟΥ
        Public ReceiptionStatus As enReceiptStatus
        Public ReceiptionValue As Double ' ΠΟΣΟΤΗΤΑ ΠΟΥ ΠΡΕΠΕΙ ΝΑ ΠΑΡΑΛΑΒΗΣΟΥΜΕ
        Public ReceiptionValue15 As Double
        Public LogRestOfTank As Double ' ΠΟΣΟΤΗΤΑ ΠΟΥ ΥΠΑΡΧΕΙ ΣΤΗΝ ΔΙΟΔΙΚΟ ΜΑΣ
        Public RealLevel As Double
        Public RealRestOfTank As Double ' ΕΠΙΤΟΠΙΟ ΥΠΟΛΟΙΠΟ
        Public RealRestOfTank15 As Double
        Public Uncertainty As Double ' ΑΒΕΒΑΙΟΤΗΤΑ
        Public Temperature As Double ' ΘΕΡΜΟΚΡΑΣΙΑ
        Public Density As Double
        Public Notes As String
        Sub New(Clear As Boolean)
            MyClass.New()
            If Clear = True Then

                AA = 0
                dbDate = Format(Now, "dd/MM/yyyy")
                dbTime = Format(Now, "HH:mm:ss")
                TransNumber = 0
                ReceiptType = enReceiptType.NO_TYPE
                Product = New clsProduct
                ' Product, Tank and the nested Bulletin each receive a fresh object, so the
                ' Bulletin's own Product is a different clsProduct from the receipt's Product.
                Tank = New clsTank
                ' Passing True runs the bulletin's clearing branch, so the nested record also gets
                ' date and time text and empty strings instead of Nothing.
                Bulletin = New structBulletinData(True)
                ReceiptionStatus = enReceiptStatus.NO_PARALABI_STATUS
                ReceiptionValue = 0.0
                ReceiptionValue15 = 0.0
                LogRestOfTank = 0.0
                RealLevel = 0.0
                RealRestOfTank = 0.0
                RealRestOfTank15 = 0.0
                Uncertainty = 0.0
                Temperature = 0.0
                Density = 0.0
                Notes = ""

            End If
        End Sub

    End Structure

    Public Structure structEvents
        Public AA As Integer
        Public dbDate As String ' Date
        Public dbTime As String ' Time
        Public TransNumber As Integer
        Public TransactionType As enTransactionType
        Public IDTotal As Integer
        Public Shift As enShift
        Public Tag As Integer
        Public ChangePriceType As enChangePriceType
        Public Nozzle As clsNozzle
        Public ComCommand As Integer
        Public Tank As clsTank
        Public TankNumber As Integer
        Public Product As clsProduct

        Public Volume As Double
        Public Amount As Double
        Public Price As Double
        Public TAX As Double

        Public SumVolume As Double
        Public SumAmount As Double

        Public Uncertainty As Double

        Public Person As enPerson
        Public EuromatStatus As enEuromatStatus
        Public EuromatIP As String
        Public EuromatPort As Integer
        Public ErrorType As enErrors
        Public AlarmType As enAlarms
        Public Notes As String
        Sub New(Clear As Boolean)
            MyClass.New()
            If Clear = True Then

                AA = 0
                dbDate = Format(Now, "dd/MM/yyyy")
                dbTime = Format(Now, "HH:mm:ss")
                TransNumber = 0
                TransactionType = enTransactionType.NO_TRANSACTION_TYPE
                IDTotal = 0
                Shift = enShift.NO_SHIFT
                Tag = 0
                ChangePriceType = enChangePriceType.NO_CHANGE_PRICE
                ' Nozzle, Tank and Product are new separate objects. The event's Tank is not the
                ' same instance as Nozzle.TankNow, even though both start blank.
                Nozzle = New clsNozzle
                ComCommand = 0
                Tank = New clsTank
                TankNumber = 0
                Product = New clsProduct

                Volume = 0.0
                Amount = 0.0
                Price = 0.0
                TAX = 0.0

                SumVolume = 0.0
                SumAmount = 0.0

                Uncertainty = 0.0

                Person = enPerson.NO_USER
                EuromatStatus = enEuromatStatus.EUROMAT_OFF
                EuromatIP = ""
                EuromatPort = 0
                ErrorType = enErrors.NO_ERROR
                AlarmType = enAlarms.NO_ALARM
                Notes = ""

            End If
        End Sub

    End Structure
    Public Structure structBalance
        ''' <summary>
        ''' With Clear = False, Product stays Nothing and dbDate and dbTime stay Nothing, because
        ''' the implicit constructor only zeroes the fields.
        ''' </summary>
        Public AA As Integer 'AUTO NUMBER
        Public dbDate As String ' Date
        Public dbTime As String ' Time
        Public TransNumber As Integer
        Public Product As clsProduct

        Public DefSystem As Double
        Public DefBulletin As Double

        Public DefSystem15 As Double
        Public DefBulletin15 As Double

        Public DefSystemPersent As Double
        Public DefBulletinPersent As Double

        Public DefSystemPersent15 As Double
        Public DefBulletinPersent15 As Double

        Public Uncertainty As Double ' ΑΒΕΒΑΙΟΤΗΤΑ
        Public AverTemperature As Double
        Public AverDensity As Double

        Public BulletinTemp As Double
        Public BulletinDensity As Double
        Public Notes As String
        Sub New(Clear As Boolean)
            MyClass.New()
            If Clear = True Then
                AA = 0
                dbDate = Format(Now, "dd/MM/yyyy")
                dbTime = Format(Now, "HH:mm:ss")
                TransNumber = 0
                Product = New clsProduct

                DefSystem = 0.0
                DefBulletin = 0.0
                DefSystem15 = 0.0
                DefBulletin15 = 0.0

                DefSystemPersent = 0.0
                DefBulletinPersent = 0.0
                DefSystemPersent15 = 0.0
                DefBulletinPersent15 = 0.0
                Uncertainty = 0.0
                AverTemperature = 0.0
                AverDensity = 0.0

                BulletinTemp = 0.0
                BulletinDensity = 0.0
                Notes = ""
            End If
        End Sub

    End Structure
    Public Class clsTotalizer
        Public Property AA As Integer
        Public Property dbDate As String ' Date
        Public Property dbTime As String ' Time
        Public Property TransNumber As Integer
        Public Property CashierType As enCashierType
        Public Property Shift As enShift
        ''' <summary>
        ''' This is the Default indexer, so tot(i) reads or sets the volume in slot i. The Object
        ''' index goes through CInt, so enum values, numeric text and Doubles are accepted. CInt
        ''' rounds halves to the even neighbour (2.5 gives slot 2, 3.5 gives slot 4), and text that
        ''' is not a number raises InvalidCastException.
        ''' </summary>
        Default Public Property Volume(I As Object) As Double
            Set(value As Double)
                VolumeField(CInt(I)) = value
            End Set
            Get
                Return VolumeField(CInt(I))
            End Get
        End Property
        ''' <summary>
        ''' Amound is not the Default property, so it must be written out, as in tot.Amound(i). A
        ''' bare tot(i) always means Volume. The index is converted with CInt, just as for Volume.
        ''' </summary>
        Public Property Amound(I As Object) As Double
            Set(value As Double)
                AmoundField(CInt(I)) = value
            End Set
            Get
                Return AmoundField(CInt(I))
            End Get
        End Property
        Public Property Notes As String
        ''' <summary>
        ''' The upper bound 33 gives 34 slots, numbered 0 to 33. An index outside that range raises
        ''' IndexOutOfRangeException.
        ''' </summary>
        Private VolumeField(33) As Double
        Private AmoundField(33) As Double
        Public Sub New()
            AA = 0
            dbDate = ""
            dbTime = ""
            TransNumber = 0
            CashierType = enCashierType.NO_CASHIER
            Shift = enShift.NO_SHIFT
            ' Slots 0 to 32 are set to 0 here. Slot 33 already starts at 0 as a Double default, so
            ' every slot reads 0 after construction.
            For I = 0 To 32
                VolumeField(I) = 0D
                AmoundField(I) = 0D
            Next
            Notes = ""
        End Sub

    End Class
    ''''''''''''''''''''''''''''''''''''''ΙΣΟΖΥΓΙΟ'''''''''''''''''''''''''''''''''''''''''''''''''

    Public Class clsHeader_Type
        Public Property CompanyTIN As String = ""
        Public Property SubmitterTIN As String = ""
        ''' <summary>
        ''' The formatted text of today's date is converted back to a Date under the current
        ''' culture. The stored value has no time of day, and the conversion depends on the culture
        ''' reading day before month.
        ''' </summary>
        Public Property SubmissionDate As Date = Format(Now, "dd/MM/yyyy")
        ''' <summary>
        ''' AMDIKA has no initializer, so it starts as Nothing, and XmlSerializer leaves Nothing
        ''' strings out of the output.
        ''' </summary>
        Public Property AMDIKA As String
    End Class
    Public Class clsCarData_Type
        Public Property plateLetters As String = ""
        Public Property plateNumber As String = ""
    End Class
    Public Class clsFuel_Type
        Public Property Code As enGovProductType = enGovProductType.NO_FUEL
        Public Property Description As String = ""
    End Class
    Public Class clsPermitStatusType
        Public Property ptF_STATUS As enStationStatus = enStationStatus.NORMAL
        ''' <summary>
        ''' Like other date properties here, it is built from day-month-year text and converted back
        ''' to a Date, so it starts at today with no time of day.
        ''' </summary>
        Public Property ptF_DATE As Date = Format(Now, "dd/MM/yyyy")
        Public Property ptF_DATA As String = ""
    End Class
    Public Class clsSerialsPerFuel
        Public Property F_FUEL_TYPE As clsFuel_Type
        Public Property F_SERIAL_NUMBER As List(Of String)
        ''' <summary>
        ''' Both members are created here. XmlSerializer also calls the public parameterless
        ''' constructor, so deserialized objects start with an empty list and a blank fuel type
        ''' before the XML content is applied.
        ''' </summary>
        Public Sub New()
            F_SERIAL_NUMBER = New List(Of String)
            F_FUEL_TYPE = New clsFuel_Type
        End Sub
    End Class
    Public Class clsInstallerRegistreation
        ''' <summary>
        ''' Every string starts as "", so XmlSerializer writes an empty element for each one instead
        ''' of leaving it out, as it would for Nothing.
        ''' </summary>
        Public Property F_CONTRACT_AFM As String = ""
        Public Property F_CONTRACT_EPWN As String = ""
        Public Property F_CONTRACT_ADRESS As String = ""
        Public Property F_CONTRACT_EMAIL As String = ""
        Public Property F_CONTRACT_TEL As String = ""
        Public Property F_CONTRACT_ACTIONS As String = ""
        Public Property F_REPRES_AFM As String = ""
        Public Property F_REPRES_EPWN As String = ""
        Public Property F_REPRES_EMAIL As String = ""
        Public Property F_REPRES_TEL As String = ""
    End Class
    Public Class clsStationRegistration
        Public Property F_PERIFERIA As String = ""
        Public Property F_DOY As String = ""
        Public Property F_CUSTOM As String = ""
        Public Property F_EPONYMIA As String = ""
        Public Property F_EIDOS As String = ""
        Public Property F_ADEIA_IDRYSHS As String = ""
        Public Property F_ADEIA As String = ""
        Public Property F_SE_LEITOYRGIA As String = ""
        Public Property F_HM_ENARXHS As Date = Format(Now, "dd/MM/yyyy")
        Public Property F_HM_LIXIS As Date = Format(Now, "dd/MM/yyyy")
        Public Property F_SE_ISXY As Boolean = False
        Public Property F_KATASTASH_ADEIAS As String = ""
        Public Property F_PHONE As String = ""
        Public Property F_EMAIL As String = ""
        Public Property F_PERIOXH As String = ""
        Public Property F_TT As String = ""
        Public Property F_AR_ANTLION As Integer = 0

        ''' <summary>
        ''' This is the Default indexer over an 11-slot array, numbered 0 to 10. The constructor
        ''' sets only slots 0 to 9 to "", so slot 10 reads Nothing until it is assigned.
        ''' </summary>
        Default Public Property F_EIDH_KAYSIMOY(I As Integer) As String
            Set(value As String)
                f_EIDH_KAYSIMOYField(I) = value
            End Set
            Get
                Return f_EIDH_KAYSIMOYField(I)
            End Get
        End Property

        Private f_EIDH_KAYSIMOYField(10) As String
        Public Property F_PETR_KIN_20 As Boolean = False
        Public Property F_PETR_KIN_21 As Boolean = False
        Public Property F_PETR_THERM_30 As Boolean = False
        Public Property F_PETR_THERM_31 As Boolean = False
        Public Property F_PETR_THERM_32 As Boolean = False
        Public Property F_AMOL_95_10 As Boolean = False
        Public Property F_AMOL_95_11 As Boolean = False
        Public Property F_AMOL_100_12 As Boolean = False
        Public Property F_LRP_13 As Boolean = False
        Public Property F_LPG_40 As Boolean = False
        Public Property F_AR_DEXAMENON As Integer = 0
        Public Property F_SYN_KIBISMOS As Decimal = 0.00
        ''' <summary>
        ''' XmlArray wraps the whole list in one element named after the property. XmlArrayItem
        ''' names each entry F_SerNumbersPerFuelType, and IsNullable:=False means Nothing entries
        ''' are not written as nil elements.
        ''' </summary>
        <XmlArray>
        <XmlArrayItem("F_SerNumbersPerFuelType", IsNullable:=False)>
        Public Property F_SERIAL_NO As List(Of clsSerialsPerFuel)
        Public Property F_AFM As String = ""
        Public Property F_DIATAXI As String = ""
        Public Property F_SIMEIA_EISR_EKR As String = ""
        ''' <summary>
        ''' F_BRANCH_COUNT, F_EDRA_ADRES and F_AFM_DIKA have no initializer and the constructor does
        ''' not set them. The count starts at 0 and the two strings start as Nothing.
        ''' </summary>
        Public Property F_BRANCH_COUNT As Integer
        Public Property F_EDRA_ADRES As String
        Public Property F_AFM_DIKA As String
        Public Property F_KIND_COMP As Integer = 0
        Public Property F_CONTRACTOR As String = ""
        Public Property F_IND_STATION As Integer = 0
        Public Property F_END_DATE As Date = Format(Now, "dd/MM/yyyy")
        Public Property F_IND_DIESEL As String = ""
        Public Property F_SYMORFOSH As String = ""
        ''' <summary>
        ''' Most of these assignments repeat the property initializers. The constructor's own effect
        ''' is to create F_SERIAL_NO, which has no initializer, and to blank fuel-name slots 0 to 9.
        ''' </summary>
        Public Sub New()
            F_PERIFERIA = ""
            F_DOY = ""
            F_CUSTOM = ""
            F_EPONYMIA = ""
            F_EIDOS = ""
            F_ADEIA_IDRYSHS = ""
            F_ADEIA = ""
            F_SE_LEITOYRGIA = ""
            F_HM_ENARXHS = Format(Now, "dd/MM/yyyy")
            F_HM_LIXIS = Format(Now, "dd/MM/yyyy")
            F_SE_ISXY = False
            F_KATASTASH_ADEIAS = ""
            F_PHONE = ""
            F_EMAIL = ""
            F_PERIOXH = ""
            F_TT = ""
            F_AR_ANTLION = 0
            ' The loop stops at 9, which leaves the last of the eleven slots as Nothing.
            For I = 0 To 9
                f_EIDH_KAYSIMOYField(I) = ""
            Next
            F_PETR_KIN_20 = False
            F_PETR_KIN_21 = False
            F_PETR_THERM_30 = False
            F_PETR_THERM_31 = False
            F_PETR_THERM_32 = False
            F_AMOL_95_10 = False
            F_AMOL_95_11 = False
            F_AMOL_100_12 = False
            F_LRP_13 = False
            F_LPG_40 = False
            F_AR_DEXAMENON = 0
            F_SYN_KIBISMOS = 0.00
            ' Without this line F_SERIAL_NO would be Nothing. Code that builds a new registration
            ' can call F_SERIAL_NO.Add straight away.
            F_SERIAL_NO = New List(Of clsSerialsPerFuel)
            F_AFM = ""
            F_DIATAXI = ""
            F_SIMEIA_EISR_EKR = ""
            F_KIND_COMP = 0
            F_CONTRACTOR = ""
            F_IND_STATION = 0
            F_END_DATE = Format(Now, "dd/MM/yyyy")
            F_IND_DIESEL = ""
            F_SYMORFOSH = ""
        End Sub
    End Class
    Public Class clsDexamenesAndlies
        Public Property F_10 As String = ""
        Public Property F_12 As Integer = 0
        ''' <summary>
        ''' F_Tanks and F_Pumps are created with the instance, so tanks and pumps can be added
        ''' without checking for Nothing.
        ''' </summary>
        Public Property F_Tanks As New List(Of clsTankSettings)
        Public Property F_19 As Integer = 0
        Public Property F_Akr_Sum As Integer = 0
        Public Property F_Pumps As New List(Of clsPumpSettings)
    End Class
    Public Class clsTankSettings

        Public Property F_13A As String = ""
        Public Property F_Pool_Ind As enPoolInd = enPoolInd.NO_IDICATION
        Public Property F_Fuel_Code As enGovProductType = enGovProductType.NO_FUEL
        Public Property F_AFM_Installer As String = ""
        Public Property F_14 As Double = 0.0
        Public Property F_15 As Date = Format(Now, "dd/MM/yyyy")
        Public Property F_16 As Double = 0.0
        Public Property F_17 As Double = 0.0
        Public Property F_VolumeNow As Double = 0.0

    End Class
    Public Class clsTotalizerSettings
        Public Property F_Label_Akr As String = ""
        Public Property F_31 As String = "ΟΧΙ"
        Public Property F_Label_Dex As New List(Of String)
    End Class
    Public Class clsPumpSettings
        Public Property F_20 As Integer = 0
        ''' <summary>
        ''' F_21A starts at 1, while the other numeric fields in this class start at 0.
        ''' </summary>
        Public Property F_21A As Integer = 1

        Public Property F_21 As String = ""
        Public Property F_22 As String = ""
        Public Property F_23 As Date = Format(Now, "dd/MM/yyyy")
        Public Property F_24 As Boolean = False
        Public Property F_25 As String = ""
        Public Property F_26 As String = ""
        Public Property F_27 As String = ""
        Public Property F_28 As Boolean = False
        ''' <summary>
        ''' The default is NO_PROTOCOL (-1). A value left at 0 from elsewhere would instead mean the
        ''' first real protocol.
        ''' </summary>
        Public Property F_ComProtocol As enProtocols = enProtocols.NO_PROTOCOL
        ''' <summary>
        ''' Each pump owns its own list of totalizer settings, and each totalizer setting owns its
        ''' own list of labels.
        ''' </summary>
        Public Property F_Totalizer As New List(Of clsTotalizerSettings)
        Public Property F_IDPerPump As Integer = 0
    End Class
    ''' <summary>
    ''' Only the first two members have explicit values. The rest continue upward, so the last
    ''' member is 13, and inserting a member in the middle changes the number of every member after
    ''' it.
    ''' </summary>
    Public Enum enProtocols
        NO_PROTOCOL = -1
        TECHNOTRADE = 0
        NEW_SENTURY
        PRIME
        NP_OTPE
        GILBARCO_LEG
        SPYR_MILLENIUM
        NP_OTP_NPT3
        SB_T10
        SWELM
        TOKHEIM
        PETROTEK
        SPYR_AK
        TATSUNO
        KIENZLE
    End Enum
    Public Class clsSettings
        ''' <summary>
        ''' All three parts are created with the instance, so a new clsSettings can be filled in or
        ''' serialized without null checks at the top level.
        ''' </summary>
        Public Property F_DexAntlReg As New clsDexamenesAndlies
        Public Property F_StationRegistration As New clsStationRegistration
        Public Property F_InstallerRegistration As New clsInstallerRegistreation

    End Class
    Public Class clsVolumatricPoint
        Public Property F_AA As Integer = 0
        Public Property F_Xiliosta As Integer = 0
        Public Property F_Litra As Double = 0
        Public Property F_Avevaiothta As Double = 0
        Public Property F_Notes As String = ""
    End Class
    Public Class clsVolumatricData
        Public Property F_AFM_DIKA As String = ""
        Public Property F_Label_Pool As String = ""
        Public Property F_Date_Exec As Date = Format(Now, "dd/MM/yyyy")
        Public Property F_AFM_Exousiod As String = ""
        Public Property F_Date_Use As Date
            Set(value As Date)
                ' The value is formatted as day-month-year text and converted back to Date, so any
                ' time of day is dropped on Set.
                f_Date_UseField = Format(value, "dd/MM/yyyy")
            End Set
            Get
                ' Get repeats the same text round trip, so reads always return the date at
                ' midnight, under the same culture dependence as Set.
                Return Format(f_Date_UseField, "dd/MM/yyyy")
            End Get
        End Property
        ''' <summary>
        ''' The field is built from today's date text, so F_Date_Use reads today at midnight until
        ''' it is set.
        ''' </summary>
        Private f_Date_UseField As Date = Format(Now, "dd/MM/yyyy")
        Public Property F_Points As New List(Of clsVolumatricPoint)

    End Class
    Public Class clsIsozigioDate
        ''' <summary>
        ''' ReportDate keeps the full current moment. F_Date keeps only today's date, and the two
        ''' time properties keep only the current time-of-day text to whole seconds, converted back
        ''' to Date.
        ''' </summary>
        Public Property ReportDate As Date = Now
        Public Property F_Date As Date = Format(Now, "dd/MM/yyyy")
        Public Property F_StartTime As Date = Format(Now, "HH:mm:ss")
        Public Property F_EndTime As Date = Format(Now, "HH:mm:ss")
    End Class
    Public Class clsIsozigioTank
        Public Property F_2231_AA As String = ""
        Public Property F_2231_CAP As Decimal = 0D
        Public Property F_2231_PROD As New clsFuel_Type
        Public Property F_2232_VOL As Decimal = 0D
        Public Property F_2232_TEMP As Decimal = 0D
        Public Property F_2233 As Decimal = 0D
        ''' <summary>
        ''' The uncertainty fields are Double while the measurement fields are Decimal. The 0D
        ''' initializer is widened to Double.
        ''' </summary>
        Public Property F_Uncertainty_Start As Double = 0D
        Public Property F_2234_VOL As Decimal = 0D
        Public Property F_2234_TEMP As Decimal = 0D
        Public Property F_2235 As Decimal = 0D
        Public Property F_Uncertainty_Stop As Double = 0D
    End Class
    Public Class clsIsozigioTanksPerFuel
        Public Property Tank As List(Of clsIsozigioTank)
        Public Property TanksNumber As Integer = 0
        Public Property FuelType As New clsFuel_Type
        Public Property F_2236A1 As Decimal = 0D
        Public Property F_2236A2 As Decimal = 0D
        Public Property F_2236B1 As Decimal = 0D
        Public Property F_Uncertainty As Double = 0D
        Public Property F_2236B2 As Decimal = 0D
        Public Property F_Uncertainty_Extra As Double = 0D
        Public Property F_2237 As Decimal = 0D
        Public Property F_2238 As Decimal = 0D
        Public Property F_2239A As Decimal = 0D
        Public Property F_2239B As Decimal = 0D
        Public Property F_22310A As Decimal = 0D
        Public Property F_22310B As Decimal = 0D
        ''' <summary>
        ''' Tank has no initializer, so this constructor creates it. FuelType already had an
        ''' initializer, and this line replaces that object with another new one.
        ''' </summary>
        Public Sub New()
            Tank = New List(Of clsIsozigioTank)
            FuelType = New clsFuel_Type
        End Sub
    End Class
    Public Class clsIsozigioPump
        Public Property F_2241A As String = ""
        Public Property F_2241B As Integer = 0
        Public Property F_2241C As String = ""
        Public Property F_2242 As Decimal = 0D
        Public Property F_2243 As Decimal = 0D
        Public Property F_2244A As Decimal = 0D
        Public Property F_2244D As Decimal = 0D
        Public Property F_2245A As Decimal = 0D

    End Class
    Public Class clsIsozigioPumpsPerFuel
        Public Property Pump As List(Of clsIsozigioPump)
        Public Property FuelType As New clsFuel_Type
        Public Property F_2244B As Decimal = 0D
        Public Property F_2244E As Decimal = 0D
        Public Property F_2244F As Decimal = 0D
        Public Property F_2244C As Decimal = 0D
        Public Property F_2245B As Decimal = 0D
        Public Property F_2245C As Decimal = 0D
        Public Property F_2246A As Decimal = 0D
        Public Property F_2246B As Decimal = 0D
        Public Property PumpsNumber As Integer = 0

        ''' <summary>
        ''' Creates the Pump list, which has no initializer, and replaces FuelType with a fresh
        ''' object just as clsIsozigioTanksPerFuel does.
        ''' </summary>
        Public Sub New()
            Pump = New List(Of clsIsozigioPump)
            FuelType = New clsFuel_Type
        End Sub
    End Class
    Public Class clsIsozigioDivengers
        Public Property FuelType As New clsFuel_Type
        Public Property F_2251 As Decimal = 0D
        Public Property F_2252 As Decimal = 0D
        Public Property F_2253 As Decimal = 0D
        Public Property F_2254 As Decimal = 0D
    End Class

    ''' <summary>
    ''' The root of a balance document. Its constructor creates the header, the date block and three
    ''' empty per-fuel lists, so callers can fill it with Add without null checks.
    ''' </summary>
    Public Class clsIsozigio
        Public Property Header As clsHeader_Type
        Public Property BalanceDate As clsIsozigioDate
        Public Property TanksPerFuel As List(Of clsIsozigioTanksPerFuel)
        Public Property PumpsPerFuelType As List(Of clsIsozigioPumpsPerFuel)
        Public Property DivergencesPerFuelType As List(Of clsIsozigioDivengers)
        Public Sub New()
            Header = New clsHeader_Type
            BalanceDate = New clsIsozigioDate
            TanksPerFuel = New List(Of clsIsozigioTanksPerFuel)
            PumpsPerFuelType = New List(Of clsIsozigioPumpsPerFuel)
            DivergencesPerFuelType = New List(Of clsIsozigioDivengers)

        End Sub
    End Class

    ''''''''''''''''''''''''''''''' ElvisFile ΚΛΑΣΗ ΔΙΑΒΑΣΜΑΤΟΣ '''''''''''''''''''''

    Public Structure ElvisFile
        ''' <summary>
        ''' Members of a Structure declared with Dim are Public. Instances are passed by value and
        ''' are queued in ElvisQueue as boxed copies.
        ''' </summary>
        Dim TransSeqNum As Integer
        Dim GradeID As Integer
        Dim Product As String
        Dim VolumeLt As Decimal
        Dim MoneyEu As Decimal
        Dim MoneyEuClean As Decimal
        Dim MoneyEuVat As Decimal
        Dim VatPerc As Decimal
        Dim FpID As Integer
        Dim NozzleID As Integer
        Dim FinTime As String
        Dim Price As Decimal
        Dim PriceClean As Decimal
        Dim Tank As Integer
        Dim VatNumber As Integer
        Dim LicensePlate As Integer
    End Structure
    '''''''''''''''''''''''''''''''''''''ΚΛΑΣΗ ΤΗΣ ΠΑΡΑΛΑΒΗΣ''''''''''''''''''''''''''''''''''

    Public Class clsParalabiParastatiko
        Public Property F_2151 As String = ""
        Public Property F_2151A As String = ""
        Public Property F_2152A As String = ""
        Public Property F_2152B As String = ""
        Public Property F_2152C As String = ""
        ''' <summary>
        ''' Starts as today's date with no time of day, converted from day-month-year text like the
        ''' other date defaults.
        ''' </summary>
        Public Property F_2152D As Date = Format(Now, "dd/MM/yyyy")
        Public Property F_2153 As String = ""
        Public Property f_Ar_Eidos_Kausimou As Integer = 0

    End Class
    Public Class clsParalabiTank
        Public Property F_211 As String = ""
        Public Property F_2141 As Decimal = 0D
        Public Property F_2142A As Decimal = 0D
        Public Property F_2142B As Decimal = 0D
        Public Property F_2143 As Decimal = 0D
        Public Property F_Uncertainty_Start As Double = 0D
        ''' <summary>
        ''' The four Date properties take Now when the object is created and keep the time of day,
        ''' unlike the text-converted date defaults elsewhere.
        ''' </summary>
        Public Property F_2144 As Date = Now
        Public Property F_2145 As Date = Now
        Public Property F_2161 As Decimal = 0D
        Public Property F_2162A As Decimal = 0D
        Public Property F_2162B As Decimal = 0D
        Public Property F_2163 As Decimal = 0D
        Public Property F_Uncertainty_Stop As Double = 0D
        Public Property F_2164 As Date = Now
        Public Property F_2165 As Date = Now


    End Class
    Public Class clsParalabiProduct
        ''' <summary>
        ''' Each product line owns its own clsProduct and its own tank list, created with the
        ''' instance.
        ''' </summary>
        Public Property F_Fuel As New clsProduct
        Public Property F_2154 As Decimal = 0D
        Public Property F_2155 As Decimal = 0D
        Public Property F_2156 As Decimal = 0D
        Public Property F_2157 As Decimal = 0D
        Public Property F_217 As Decimal = 0D
        Public Property F_218 As Decimal = 0D
        Public Property F_Uncertainty As Double = 0D
        Public Property F_219 As Decimal = 0D
        Public Property F_TankList As New List(Of clsParalabiTank)


    End Class
    Public Class clsDeltioParalabis
        ''' <summary>
        ''' A document is one header plus a list of products, and each product holds a list of
        ''' tanks. The same three-level shape is used for the EPISTROFI and EXAGOGI classes further
        ''' down.
        ''' </summary>
        Public Property F_Parastatiko As New clsParalabiParastatiko
        Public Property F_Product As New List(Of clsParalabiProduct)

    End Class
    Public Class clsListOfDeltiaParalabis
        ''' <summary>
        ''' Wraps a list of documents so that several can be handled or serialized as one object.
        ''' </summary>
        Public Property F_DeltioParalabisList As New List(Of clsDeltioParalabis)

    End Class
    ''''''''''''''''''''''''''''''''''''ΛΙΤΡΟΜΕΤΡΗΣΙΣ'''''''''''''''''''''''''''''''''''''''''''''
    Public Class clsLitrometrisi
        Public Property F_231 As Date = Now
        Public Property F_232 As New clsFuel_Type
        Public Property F_233 As String = ""
        Public Property F_234 As String = ""
        Public Property F_235A As Decimal = 0
        Public Property F_235B As Decimal = 0
        ''' <summary>
        ''' StationData is a full clsStationRegistration, so its constructor runs and creates its
        ''' own serial-number list for each clsLitrometrisi.
        ''' </summary>
        Public Property StationData As New clsStationRegistration
        Public Property Header As New clsHeader_Type
    End Class

    '''''''''''''''''''''''''''''''''''''''''ΕΠΙΣΤΡΟΦΗ'''''''''''''''''''''''''''''''''''

    Public Class clsEpistrofiParastatiko
        Public Property F_245A As String = ""
        Public Property F_245B As String = ""
        Public Property F_2451 As String = ""
        Public Property F_2451A As String = ""
        Public Property F_2451B As String = ""
        Public Property F_2451C As String = ""
        ''' <summary>
        ''' The String property is backed by a Date field. Set converts the text to Date, so text
        ''' that does not parse as a date raises InvalidCastException. Get returns the Date's own
        ''' text form, not the text that was set.
        ''' </summary>
        Public Property F_2451D As String
            Set(value As String)
                f_2451DField = value
            End Set
            Get
                Return f_2451DField
            End Get
        End Property
        ''' <summary>
        ''' Starts at today's date with no time of day.
        ''' </summary>
        Private f_2451DField As Date = Format(Now, "dd/MM/yyyy")
        Public Property f_Ar_Eidos_Kausimou As Integer = 0

    End Class
    Public Class clsEpistrofiTank
        Public Property F_241 As String = ""
        Public Property F_2441 As Decimal = 0D
        Public Property F_2442A As Decimal = 0D
        Public Property F_2442B As Decimal = 0D
        Public Property F_2443 As Decimal = 0D
        Public Property F_Uncertainty_Start As Double = 0D
        Public Property F_2444 As Date = Now
        Public Property F_2445 As Date = Now
        Public Property F_2461 As Decimal = 0D
        Public Property F_2462A As Decimal = 0D
        Public Property F_2462B As Decimal = 0D
        Public Property F_2463 As Decimal = 0D
        Public Property F_Uncertainty_Stop As Double = 0D
        Public Property F_2464 As Date = Now
        Public Property F_2465 As Date = Now
    End Class
    Public Class clsEpistrofiProduct
        Public Property F_Fuel As New clsProduct
        Public Property F_2452 As Decimal = 0D
        Public Property F_247 As Decimal = 0D
        Public Property F_248 As Decimal = 0D
        Public Property F_249 As Decimal = 0D
        Public Property F_TankList As New List(Of clsEpistrofiTank)
    End Class
    Public Class clsDeltioEpistrofis
        Public Property F_Parastatiko As New clsEpistrofiParastatiko
        Public Property F_Product As New List(Of clsEpistrofiProduct)
    End Class
    Public Class clsListOfDeltiaEpistrofis
        Public Property F_DeltioEpistrofisList As New List(Of clsDeltioEpistrofis)
    End Class

    '''''''''''''''''''''''''''''''''''''''''''''' ΕΞΑΓΩΓΗ ''''''''''''''''''''''''''''''''''''
    Public Class clsExagogiParastatiko
        Public Property F_2551 As String = ""
        Public Property F_2551A As String = ""
        Public Property F_2552A As String = ""
        Public Property F_2552B As String = ""
        Public Property F_2552C As String = ""
        Public Property F_2552D As Date = Format(Now, "dd/MM/yyyy")
        Public Property F_2553 As String = ""
        Public Property f_Ar_Eidos_Kausimou As Integer = 0

    End Class
    Public Class clsExagogiTank
        Public Property F_251 As String = ""
        ''' <summary>
        ''' F_252 is an Integer, while the other tank fields in this class are Decimal, Double or
        ''' Date.
        ''' </summary>
        Public Property F_252 As Integer = 0
        Public Property F_2541 As Decimal = 0D
        Public Property F_2542A As Decimal = 0D
        Public Property F_2542B As Decimal = 0D
        Public Property F_2543 As Decimal = 0D
        Public Property F_Uncertainty_Start As Double = 0D
        Public Property F_2544 As Date = Now
        Public Property F_2545 As Date = Now
        Public Property F_2561 As Decimal = 0D
        Public Property F_2562A As Decimal = 0D
        Public Property F_2562B As Decimal = 0D
        Public Property F_2563 As Decimal = 0D
        Public Property F_Uncertainty_Stop As Double = 0D
        Public Property F_2564 As Date = Now
        Public Property F_2565 As Date = Now
    End Class
    Public Class clsExagogiProduct
        Public Property F_Fuel As New clsProduct
        Public Property F_257 As Decimal = 0D
        Public Property F_258 As Decimal = 0D
        Public Property F_TankList As New List(Of clsExagogiTank)
    End Class
    Public Class clsDeltioExagogis
        Public Property F_Parastatiko As New clsExagogiParastatiko
        Public Property F_Product As New List(Of clsExagogiProduct)
    End Class
    Public Class clsListOfDeltiaExagogis
        Public Property F_DeltioExagogisList As New List(Of clsDeltioExagogis)
    End Class
    Public Class clsApodixi
        Public Property F_31A As String = ""
        Public Property F_31AA As String = ""
        Public Property F_31C As String = ""
        Public Property F_31D As String = ""
        ''' <summary>
        ''' Both Date fields take Now, with the time of day, when the object is created.
        ''' </summary>
        Public Property F_31E As Date = Now
        Public Property F_31EE As Date = Now
        Public Property F_31F As Decimal = 0D
        Public Property F_31G As Decimal = 0D
        Public Property F_31H As Decimal = 0D
        Public Property F_31I As Decimal = 0D
        Public Property F_32 As String = ""
        Public Property F_33 As String = ""
    End Class

    ''' <summary>
    ''' Each input is halved, squared and summed, then the square root is doubled. This equals the
    ''' square root of the sum of the squared inputs. For example, 0.6 and 0.8 give 2 × √(0.09 +
    ''' 0.16) = 2 × 0.5 = 1.0.
    ''' </summary>
    Function SumOfAvevaiotita(inputAvevaiotita1 As Double, inputAvevaiotita2 As Double) As Double
        SumOfAvevaiotita = 2 * System.Math.Sqrt(System.Math.Pow(inputAvevaiotita1 / 2, 2) + System.Math.Pow(inputAvevaiotita2 / 2, 2))
    End Function

    'Defines parameters:
    'iMOD_A - Modulation defining parameter
    'iMOD_B - Modulation defining parameter
    Function ASMP54B_ConvF(inputVolume As Double, inputTemp As Double, inputDensity As Double) As Double

        ' Converts a volume between temperatures using a density-dependent coefficient. Here the
        ' difference is 15 minus the given temperature, so a temperature above 15 gives a factor
        ' above 1, the opposite direction to ASMP54B_Conv.
        Dim oVolume As Double = inputVolume
        Dim oTemp As Double = inputTemp
        Dim iDensity As Double = inputDensity

        Dim iMOD_A As Double = 0
        Dim iMOD_B As Double = 0

        Dim iMOD_C As Double = 0

        ' Out-of-range density shows a blocking message box, so this function must run where UI is
        ' allowed. The If chain below also falls to Else for these densities, so the result is -1.
        If iDensity < 653 Then
            MsgBox("Error Density", vbCritical, "ERROR")
            ASMP54B_ConvF = -1
        End If
        If iDensity > 1075 Then
            MsgBox("Error Density", vbCritical, "ERROR")
            ASMP54B_ConvF = -1
        End If

        ' Each band computes the coefficient iMOD_B from density with its own constants. Bands are
        ' half-open, so 770.5 belongs to the second band, not the first.
        If iDensity >= 653 And iDensity < 770.5 Then
            Dim C1 As Double = 346.4228
            iMOD_A = 0.4388
            iMOD_B = C1 / (iDensity ^ 2) + (iMOD_A / iDensity)
            ' The factor is exp(−b·Δ·(1 + 0.8·b·Δ)), where b is iMOD_B and Δ is 15 minus the
            ' temperature. It multiplies the volume and the result is rounded to 2 decimals.
            ASMP54B_ConvF = Math.Round(Math.Exp(-iMOD_B * (15 - oTemp) * (1 + 0.8 * iMOD_B * (15 - oTemp))) * oVolume, 2)

        ElseIf iDensity >= 770.5 And iDensity < 787.5 Then
            ' This band uses a different form from the others: a constant plus a term over density
            ' squared, with no term over density.
            Dim C1 As Double = -0.00336312
            iMOD_C = 2680.3206
            iMOD_B = C1 + ((iMOD_C) / (iDensity ^ 2))
            ASMP54B_ConvF = Math.Round(Math.Exp(-iMOD_B * (15 - oTemp) * (1 + 0.8 * iMOD_B * (15 - oTemp))) * oVolume, 2)

        ElseIf iDensity >= 787.5 And iDensity < 838.5 Then
            Dim C1 As Double = 594.5418
            iMOD_A = 0.0
            iMOD_B = C1 / (iDensity ^ 2) + (iMOD_A / iDensity)
            ' Example: density 835 and temperature 25, volume 1000. b = 594.5418 / 697225 ≈
            ' 0.00085273 and Δ = −10, so the exponent ≈ +0.0084691, the factor ≈ 1.008505, and the
            ' result is 1008.51.
            ASMP54B_ConvF = Math.Round(Math.Exp(-iMOD_B * (15 - oTemp) * (1 + 0.8 * iMOD_B * (15 - oTemp))) * oVolume, 2)
        ElseIf iDensity >= 838.5 And iDensity < 1075 Then
            Dim C1 As Double = 186.9696
            iMOD_A = 0.4862
            iMOD_B = C1 / (iDensity ^ 2) + (iMOD_A / iDensity)
            ASMP54B_ConvF = Math.Round(Math.Exp(-iMOD_B * (15 - oTemp) * (1 + 0.8 * iMOD_B * (15 - oTemp))) * oVolume, 2)
        Else
            ' Also reached when the density is NaN, because every comparison is then False. The
            ' result is -1 without a message box.
            ASMP54B_ConvF = -1
        End If

        ' Returns the value already assigned to the function name, so every path yields either a
        ' rounded volume or -1.
        Return ASMP54B_ConvF

    End Function
    ''' <summary>
    ''' Same bands and coefficients as ASMP54B_ConvF, but with Δ = temperature minus 15, so a
    ''' temperature above 15 shrinks the volume. Example: density 835, temperature 25, volume 1000
    ''' gives a factor ≈ 0.991451, so the result is 991.45. Feeding 991.45 back through
    ''' ASMP54B_ConvF gives about 999.88, so the pair round-trips only approximately.
    ''' </summary>
    Function ASMP54B_Conv(inputVolume As Double, inputTemp As Double, inputDensity As Double) As Double

        Dim oVolume As Double = inputVolume
        Dim oTemp As Double = inputTemp
        Dim iDensity As Double = inputDensity

        Dim iMOD_A As Double = 0
        Dim iMOD_B As Double = 0

        Dim iMOD_C As Double = 0

        ' The guards, message box and -1 results behave exactly as in ASMP54B_ConvF. Only the
        ' message text differs.
        If iDensity < 653 Then
            MsgBox("Σφάλμα πυκνότητας", vbCritical, "ΣΦΑΛΜΑ")
            ASMP54B_Conv = -1
        End If
        If iDensity > 1075 Then
            MsgBox("Σφάλμα πυκνότητας", vbCritical, "ΣΦΑΛΜΑ")
            ASMP54B_Conv = -1
        End If

        ' The band boundaries and formulas must stay identical to ASMP54B_ConvF, or conversions in
        ' the two directions will stop matching.
        If iDensity >= 653 And iDensity < 770.5 Then
            Dim C1 As Double = 346.4228
            iMOD_A = 0.4388
            iMOD_B = C1 / (iDensity ^ 2) + (iMOD_A / iDensity)
            ' Δ here is temperature minus 15, which is the only difference from the ASMP54B_ConvF
            ' formula. Rounding to 2 decimals happens after multiplying by the volume.
            ASMP54B_Conv = Math.Round(Math.Exp(-iMOD_B * (oTemp - 15) * (1 + 0.8 * iMOD_B * (oTemp - 15))) * oVolume, 2)

        ElseIf iDensity >= 770.5 And iDensity < 787.5 Then
            Dim C1 As Double = -0.00336312
            iMOD_C = 2680.3206
            iMOD_B = C1 + ((iMOD_C) / (iDensity ^ 2))
            ASMP54B_Conv = Math.Round(Math.Exp(-iMOD_B * (oTemp - 15) * (1 + 0.8 * iMOD_B * (oTemp - 15))) * oVolume, 2)

        ElseIf iDensity >= 787.5 And iDensity < 838.5 Then
            Dim C1 As Double = 594.5418
            iMOD_A = 0.0
            iMOD_B = C1 / (iDensity ^ 2) + (iMOD_A / iDensity)
            ASMP54B_Conv = Math.Round(Math.Exp(-iMOD_B * (oTemp - 15) * (1 + 0.8 * iMOD_B * (oTemp - 15))) * oVolume, 2)
        ElseIf iDensity >= 838.5 And iDensity < 1075 Then
            Dim C1 As Double = 186.9696
            iMOD_A = 0.4862
            iMOD_B = C1 / (iDensity ^ 2) + (iMOD_A / iDensity)
            ASMP54B_Conv = Math.Round(Math.Exp(-iMOD_B * (oTemp - 15) * (1 + 0.8 * iMOD_B * (oTemp - 15))) * oVolume, 2)
        Else
            ASMP54B_Conv = -1
        End If

        Return ASMP54B_Conv

    End Function

    Function TankVolumetricExpansion(inputVolume15 As Double, inputTemp As Double) As Double
    End Function
    Function TankVolumetricExpansion15(inputVolume As Double, inputTemp As Double) As Double
    End Function

    Function UnixToTime(strUnixTime As String) As Date
        ' returns a date value based on a unix date value.
        ' unix = the time in seconds since January 1 1970.
        Dim A As Date
        ' Val reads the leading number of the text and ignores anything after it, so "12abc" gives
        ' 12 and text with no leading number gives 0, which is the epoch itself. No time-zone
        ' offset is applied, only the daylight-saving hour below.
        A = DateAdd(DateInterval.Second, Val(strUnixTime), #1/1/1970#)
        ' IsDaylightSavingTime tests the computed value against the local time zone's rules. A
        ' value inside that period comes back one hour later, matching the hour that TimeToUnix
        ' subtracts.
        If A.IsDaylightSavingTime = True Then
            A = DateAdd(DateInterval.Hour, 1, A)
        End If
        UnixToTime = A
    End Function
    ''' <summary>
    ''' Counts seconds from the epoch to the given local value, less one hour if that value falls in
    ''' local daylight-saving time. Dates before the epoch give negative numbers.
    ''' </summary>
    Function TimeToUnix(dteDate As Date) As Integer
        ' returns a unix date value that represents a date value.
        ' Unix = the time in seconds since January 1 1970.
        If dteDate.IsDaylightSavingTime = True Then
            dteDate = DateAdd(DateInterval.Hour, -1, dteDate)
        End If
        ' DateDiff returns a Long, which is narrowed to Integer here. Dates more than about 68
        ' years from the epoch in either direction raise OverflowException instead of wrapping
        ' around.
        TimeToUnix = DateDiff(DateInterval.Second, #1/1/1970#, dteDate)
    End Function

    ''' <summary>
    ''' Returns whether the program may continue. When Publish is False, the registration form is
    ''' shown, brought forward and not waited on, because Show is not modal, so callers must stop as
    ''' soon as they get False.
    ''' </summary>
    Public Function CheckExpiration() As Boolean
        If Publish = False Then
            ' FrmRegistration is the form's default instance, so repeated calls reuse and re-show
            ' the same form, not new copies.
            FrmRegistration.Show()
            FrmRegistration.Focus()
            Return False
        Else
            Return True
        End If

    End Function

End Module
