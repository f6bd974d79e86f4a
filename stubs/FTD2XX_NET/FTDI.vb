' STAND-IN for FTDI's FTD2XX_NET, the .NET wrapper of the D2XX USB driver. No registry serves it and it
' needs a Windows driver and a real cable, so this holds only the members ElreNex calls. Each FTDI
' object opens one of the simulated cables of SimulatedCable.Attached; behind each cable sits a
' simulated Model 4000 (Model4000.vb) that answers what is written to it.
Public Class FTDI

    Public Enum FT_STATUS
        FT_OK
        FT_INVALID_HANDLE
        FT_DEVICE_NOT_FOUND
        FT_DEVICE_NOT_OPENED
        FT_INSUFFICIENT_RESOURCES
        FT_OTHER_ERROR
    End Enum

    Public Enum FT_DEVICE
        FT_DEVICE_BM
    End Enum

    Public Enum FT_DATA_BITS As Byte
        FT_BITS_8 = 8
    End Enum

    Public Enum FT_STOP_BITS As Byte
        FT_STOP_BITS_1 = 0
    End Enum

    Public Enum FT_PARITY As Byte
        FT_PARITY_NONE = 0
    End Enum

    Public Enum FT_FLOW_CONTROL As UShort
        FT_FLOW_NONE = 0
    End Enum

    Public Class FT_EXCEPTION
        Inherits Exception
    End Class

    Public Class FT_DEVICE_INFO_NODE
        Public LocId As UInteger
        Public SerialNumber As String
        Public Description As String
    End Class

    Public Class FT232B_EEPROM_STRUCTURE
        Public VendorID As UShort
        Public ProductID As UShort
        Public Manufacturer As String
        Public ManufacturerID As String
        Public Description As String
        Public SerialNumber As String
        Public MaxPower As UShort
        Public SelfPowered As Boolean
        Public RemoteWakeup As Boolean

        Friend Sub CopyTo(ByVal other As FT232B_EEPROM_STRUCTURE)
            other.VendorID = VendorID
            other.ProductID = ProductID
            other.Manufacturer = Manufacturer
            other.ManufacturerID = ManufacturerID
            other.Description = Description
            other.SerialNumber = SerialNumber
            other.MaxPower = MaxPower
            other.SelfPowered = SelfPowered
            other.RemoteWakeup = RemoteWakeup
        End Sub
    End Class

    Private cable As SimulatedCable

    Public ReadOnly Property IsOpen As Boolean
        Get
            Return cable IsNot Nothing
        End Get
    End Property

    Public Function GetNumberOfDevices(ByRef devcount As UInteger) As FT_STATUS
        devcount = CUInt(SimulatedCable.Attached.Count)
        Return FT_STATUS.FT_OK
    End Function

    Public Function GetDeviceList(ByVal devicelist As FT_DEVICE_INFO_NODE()) As FT_STATUS
        If devicelist.Length < SimulatedCable.Attached.Count Then Return FT_STATUS.FT_INSUFFICIENT_RESOURCES
        For i As Integer = 0 To SimulatedCable.Attached.Count - 1
            Dim c As SimulatedCable = SimulatedCable.Attached(i)
            devicelist(i) = New FT_DEVICE_INFO_NODE With {.LocId = c.LocId, .SerialNumber = c.SerialNumber, .Description = c.Description}
        Next
        Return FT_STATUS.FT_OK
    End Function

    Public Function OpenBySerialNumber(ByVal serialnumber As String) As FT_STATUS
        Return Open(SimulatedCable.Attached.Find(Function(c) c.SerialNumber = serialnumber))
    End Function

    Public Function OpenByLocation(ByVal location As UInteger) As FT_STATUS
        Return Open(SimulatedCable.Attached.Find(Function(c) c.LocId = location))
    End Function

    Private Function Open(ByVal found As SimulatedCable) As FT_STATUS
        If found Is Nothing Then Return FT_STATUS.FT_DEVICE_NOT_FOUND
        If found.IsOpen Then Return FT_STATUS.FT_DEVICE_NOT_OPENED
        Close()
        cable = found
        cable.IsOpen = True
        cable.Received.Clear()
        Return FT_STATUS.FT_OK
    End Function

    Public Function Close() As FT_STATUS
        If cable Is Nothing Then Return FT_STATUS.FT_INVALID_HANDLE
        cable.IsOpen = False
        cable = Nothing
        Return FT_STATUS.FT_OK
    End Function

    ''' <summary>
    ''' The line settings only need an open cable: the simulated instrument sits at the end of the cable.
    ''' </summary>
    Public Function SetBaudRate(ByVal BaudRate As UInteger) As FT_STATUS
        Return Status()
    End Function

    Public Function SetDataCharacteristics(ByVal DataBits As FT_DATA_BITS, ByVal StopBits As FT_STOP_BITS, ByVal Parity As FT_PARITY) As FT_STATUS
        Return Status()
    End Function

    Public Function SetFlowControl(ByVal FlowControl As FT_FLOW_CONTROL, ByVal Xon As Byte, ByVal Xoff As Byte) As FT_STATUS
        Return Status()
    End Function

    Public Function SetTimeouts(ByVal ReadTimeout As UInteger, ByVal WriteTimeout As UInteger) As FT_STATUS
        Return Status()
    End Function

    Private Function Status() As FT_STATUS
        Return If(cable Is Nothing, FT_STATUS.FT_INVALID_HANDLE, FT_STATUS.FT_OK)
    End Function

    ''' <summary>
    ''' Hands the bytes to the instrument; its answer waits in the cable until it is read.
    ''' </summary>
    Public Function Write(ByVal dataBuffer As Byte(), ByVal numBytesToWrite As Integer, ByRef numBytesWritten As UInteger) As FT_STATUS
        If cable Is Nothing Then Return FT_STATUS.FT_INVALID_HANDLE
        Dim message(numBytesToWrite - 1) As Byte
        Array.Copy(dataBuffer, message, numBytesToWrite)
        For Each b As Byte In cable.Instrument.Receive(message)
            cable.Received.Enqueue(b)
        Next
        numBytesWritten = CUInt(numBytesToWrite)
        Return FT_STATUS.FT_OK
    End Function

    Public Function GetRxBytesAvailable(ByRef RxQueue As UInteger) As FT_STATUS
        If cable Is Nothing Then Return FT_STATUS.FT_INVALID_HANDLE
        RxQueue = CUInt(cable.Received.Count)
        Return FT_STATUS.FT_OK
    End Function

    Public Function Read(ByVal dataBuffer As Byte(), ByVal numBytesToRead As UInteger, ByRef numBytesRead As UInteger) As FT_STATUS
        If cable Is Nothing Then Return FT_STATUS.FT_INVALID_HANDLE
        numBytesRead = 0
        Do While numBytesRead < numBytesToRead And numBytesRead < dataBuffer.Length And cable.Received.Count > 0
            dataBuffer(CInt(numBytesRead)) = cable.Received.Dequeue()
            numBytesRead += 1UI
        Loop
        Return FT_STATUS.FT_OK
    End Function

    ''' <summary>
    ''' Every simulated cable carries an FT232BM.
    ''' </summary>
    Public Function GetDeviceType(ByRef DeviceType As FT_DEVICE) As FT_STATUS
        DeviceType = FT_DEVICE.FT_DEVICE_BM
        Return Status()
    End Function

    Public Function ReadFT232BEEPROM(ByVal ee232b As FT232B_EEPROM_STRUCTURE) As FT_STATUS
        If cable Is Nothing Then Return FT_STATUS.FT_INVALID_HANDLE
        cable.Eeprom.CopyTo(ee232b)
        Return FT_STATUS.FT_OK
    End Function

    ''' <summary>
    ''' The cable keeps listing itself as it did until it is cycled.
    ''' </summary>
    Public Function WriteFT232BEEPROM(ByVal ee232b As FT232B_EEPROM_STRUCTURE) As FT_STATUS
        If cable Is Nothing Then Return FT_STATUS.FT_INVALID_HANDLE
        ee232b.CopyTo(cable.Eeprom)
        Return FT_STATUS.FT_OK
    End Function

    ''' <summary>
    ''' The cable drops off the bus and comes back as its EEPROM now describes it; the handle is closed.
    ''' </summary>
    Public Function CyclePort() As FT_STATUS
        If cable Is Nothing Then Return FT_STATUS.FT_INVALID_HANDLE
        cable.Description = cable.Eeprom.Description
        cable.SerialNumber = cable.Eeprom.SerialNumber
        Return Close()
    End Function

End Class
