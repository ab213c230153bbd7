Imports System.IO
Imports System.Xml.Serialization

Public Class PublicsTests

    <Fact>
    Public Sub ClonesCarryTheProbeOffsetTheTankUncertaintyAndTheNozzlesPump()
        ' Clone returns Object, so each copy is cast back. The assert checks that the copies keep
        ' the fields set on the originals.
        Dim probe As clsVerga = CType(New clsVerga With {.Offset = 1.5, .Product_mm = 800}.Clone, clsVerga)
        Dim tank As clsTank = CType(New clsTank With {.Uncertainty = 0.25, .Capacity = 20000}.Clone, clsTank)
        Dim nozzle As clsNozzle = CType(New clsNozzle With {.PumpNumber = 4, .NozzleNumber = 2}.Clone, clsNozzle)
        Assert.Equal({1.5, 800, 0.25, 20000, 4, 2}, {probe.Offset, probe.Product_mm, tank.Uncertainty, tank.Capacity, nozzle.PumpNumber, nozzle.NozzleNumber})
    End Sub

    <Fact>
    Public Sub StationRegistrationAndANewRequestGoThroughTheXmlSerializer()
        'In the program's culture: the registration's dates start as Greek day/month text
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' The thread culture is switched to Greek so the serializer runs as it does in the
        ' program. It is restored in Finally because later tests share this thread.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("el-gr")
        Try
            Dim station As New clsStationRegistration With {.F_EPONYMIA = "Petrol Athens"}
            ' One serial list holding one serial number checks that nested lists survive the round
            ' trip.
            station.F_SERIAL_NO.Add(New clsSerialsPerFuel)
            station.F_SERIAL_NO(0).F_SERIAL_NUMBER.Add("SN-1")
            Dim serializer As New XmlSerializer(GetType(clsStationRegistration))
            Dim xml As New StringWriter
            serializer.Serialize(xml, station)
            ' Reading the written text back must give the same name and exactly one serial number.
            Dim back As clsStationRegistration = CType(serializer.Deserialize(New StringReader(xml.ToString)), clsStationRegistration)
            Assert.Equal("Petrol Athens", back.F_EPONYMIA)
            Assert.Equal("SN-1", back.F_SERIAL_NO.Single.F_SERIAL_NUMBER.Single)

            Dim request As New StringWriter
            Call New XmlSerializer(GetType(clsOPTRequest)).Serialize(request, New clsOPTRequest)
            ' A default clsOPTRequest must serialize its InvoiceID as 0.
            Assert.Contains("<InvoiceID>0</InvoiceID>", request.ToString)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

End Class
