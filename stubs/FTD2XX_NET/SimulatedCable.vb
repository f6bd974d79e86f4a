' STAND-IN: one simulated FTDI USB cable of the FTD2XX_NET stand-in, with its EEPROM and the simulated
' Model 4000 at its far end. The attached cables come from the environment variable FTD2XX_STUB_CABLES,
' "description=serial" pairs separated by ";"; with none set, one "Model 4000 MultiRecord" cable.
' Tests may change Attached and each cable's Eeprom and Instrument directly.
Public Class SimulatedCable

    Private Shared nextLocation As UInteger = &H11
    Private Shared cables As List(Of SimulatedCable)

    Public Shared ReadOnly Property Attached As List(Of SimulatedCable)
        Get
            If cables Is Nothing Then
                cables = New List(Of SimulatedCable)
                Dim setting As String = Environment.GetEnvironmentVariable("FTD2XX_STUB_CABLES")
                If String.IsNullOrEmpty(setting) Then setting = "Model 4000 MultiRecord=PN400001"
                For Each pair As String In setting.Split(";"c)
                    Dim parts() As String = pair.Split("="c)
                    If parts.Length = 2 Then cables.Add(New SimulatedCable(parts(0).Trim(), parts(1).Trim()))
                Next
            End If
            Return cables
        End Get
    End Property

    ''' <summary>
    ''' Description and serial as the cable was last listed on the bus; CyclePort takes them anew from Eeprom.
    ''' </summary>
    Public Description As String
    Public SerialNumber As String
    Public ReadOnly LocId As UInteger
    Public ReadOnly Eeprom As New FTDI.FT232B_EEPROM_STRUCTURE()
    Public ReadOnly Instrument As New Model4000()
    Friend IsOpen As Boolean
    Friend ReadOnly Received As New Queue(Of Byte)

    ''' <summary>
    ''' A blank cable ("DLP-USB232M") carries FTDI's own ids; a programmed one the amplifier maker's.
    ''' </summary>
    Public Sub New(ByVal description As String, ByVal serialNumber As String)
        Me.Description = description
        Me.SerialNumber = serialNumber
        LocId = nextLocation
        nextLocation += 1UI
        Instrument.SerialNumber = serialNumber
        Eeprom.VendorID = &H403
        Eeprom.ManufacturerID = "FT"
        Eeprom.Description = description
        Eeprom.SerialNumber = serialNumber
        Eeprom.MaxPower = 100
        Eeprom.RemoteWakeup = True
        If description = "DLP-USB232M" Then
            Eeprom.ProductID = &H6001
            Eeprom.Manufacturer = "FTDI"
        Else
            Eeprom.ProductID = &HDA6A
            Eeprom.Manufacturer = "PelraNo"
        End If
    End Sub

End Class
