''' <summary>
''' Shows this computer's hardware ID together with the last stored registration. It then saves a
''' registration built from the typed key and customer, plus processor, C: volume, motherboard and
''' MAC ids read through the shared clsComputerInfo of FrmBonus_point. The AA of the loaded record
''' is kept in RegistrationAA between loading and saving.
''' </summary>
Public Class FrmRegistration

    Private MyDB As New dbManagement("c:\bonus_point\MyDB\Customers.db;")
    Private RegistrationAA As Integer = 0

    'Shows this computer's hardware ID and the registration stored for it, if any
    Private Sub FrmRegistration_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FrmBonus_point.hw.Get_Hardware_ID()
        TextBoxHardwareID.Text = hwid

        Dim Registrations As New List(Of structDBregistration)
        MyDB.GetFromDBregistration("", Registrations)
        If Registrations.Count > 0 Then
            ' The last record in the list is treated as this computer's registration;
            ' RegistrationAA stays 0 when the table is empty.
            RegistrationAA = Registrations(Registrations.Count - 1).AA
            TextBoxKey.Text = Registrations(Registrations.Count - 1).Register_key
            TextBoxCustomer.Text = Registrations(Registrations.Count - 1).Customer
        End If
    End Sub

    'Stores the typed key and customer with this computer's ids
    Private Sub ButtonRegister_Click(sender As Object, e As EventArgs) Handles ButtonRegister.Click
        Dim hw As clsComputerInfo = FrmBonus_point.hw
        Dim Registration As New structDBregistration(True)
        With Registration
            .AA = RegistrationAA
            .Processor = hw.GetProcessorId
            .HardDisk = hw.GetVolumeSerial("C")
            .Motherboard = hw.GetMotherBoardID
            .MAC = hw.GetMACAddress
            ' This is the ID shown on load, not one recomputed at save time.
            .PC_ID = hwid
            .Register_key = TextBoxKey.Text
            .Customer = TextBoxCustomer.Text
            .Notes = ""
        End With

        If MyDB.AddRecordDBregistration(Registration) Then
            MsgBox("Registration saved", MsgBoxStyle.Information, "Registration")
        Else
            MsgBox("Registration not saved", MsgBoxStyle.Critical, "ERROR")
        End If
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

End Class
