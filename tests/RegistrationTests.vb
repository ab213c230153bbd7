''' <summary>
''' Checks the registration dialog opened from the main menu, all on the UI thread. Opened clicks
''' the menu item, reads the hardware ID, key and customer boxes, and closes the dialog with its
''' button. The hardware ID must be 32 uppercase hexadecimal characters. Registering a key and a
''' customer name must raise exactly one message, and reopening the dialog must show the same ID
''' with the saved values.
''' </summary>
Public Class RegistrationTests

    Private Function Opened() As String()
        Return OnUi(Function()
                        Main.RegistrationToolStripMenuItem.PerformClick()
                        With Forms.FrmRegistration
                            Dim shown() As String = {.TextBoxHardwareID.Text, .TextBoxKey.Text, .TextBoxCustomer.Text}
                            .ButtonClose.PerformClick()
                            Return shown
                        End With
                    End Function)
    End Function

    <Fact>
    Public Sub ShowsTheHardwareIdAndStoresTheRegistration()
        Dim first() As String = Opened()
        Assert.Matches("^[0-9A-F]{32}$", first(0))

        Dim messages As List(Of String) = OnUi(Sub()
                                                   Main.RegistrationToolStripMenuItem.PerformClick()
                                                   Forms.FrmRegistration.TextBoxKey.Text = "KEY-1234-5678"
                                                   Forms.FrmRegistration.TextBoxCustomer.Text = "Station Athens"
                                                   Forms.FrmRegistration.ButtonRegister.PerformClick()
                                                   Forms.FrmRegistration.ButtonClose.PerformClick()
                                               End Sub)
        Assert.Equal({"Registration saved"}, messages)
        Assert.Equal({first(0), "KEY-1234-5678", "Station Athens"}, Opened())
    End Sub

End Class
