''' <summary>
''' Start, connect, about box, exit.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' Restart lists three cables, but only the two "Model 4000 MultiRecord" serials are expected,
    ''' so the list must leave out the other FTDI device and keep the order the cables were
    ''' attached.
    ''' </summary>
    <Fact>
    Public Sub StartListsTheAmplifiersBySerial()
        Ui.Run(Sub()
                   Restart(Model4000Cable(), New SimulatedCable("Other FTDI device", "OT1"),
                           New SimulatedCable("Model 4000 MultiRecord", "PN400002"))
                   Dim listed As String() = Nothing
                   ' Start returns only after the window is closed, which happens right after
                   ' these steps. The items are copied out here so that they can be checked once
                   ' Start has returned.
                   Start(Sub(window) listed = window.cbInstruments.Items.Cast(Of String)().ToArray())
                   Assert.Equal({"PN400001", "PN400002"}, listed)
               End Sub)
    End Sub

    <Fact>
    Public Sub ConnectReadsTheInstrumentIntoTheGrid()
        Ui.Run(Sub()
                   Dim cable As SimulatedCable = Model4000Cable()
                   ' One hardware-config byte and one byte of the first box's flash are changed.
                   ' The grid, filter and radio-button expectations below rest on what Connect
                   ' reads from these two writes.
                   cable.Instrument.HardwareConfig(131 + 14) = 2
                   cable.Instrument.Flash(0)(2 * 5 + 1) = (6 << 3) Or 7
                   ' The other device is attached first, yet Connect picks index 0. That works
                   ' only because the list holds amplifiers alone, so index 0 is this cable.
                   Dim window As Main = Connect(New SimulatedCable("Other FTDI device", "OT1"), cable)

                   ' connected is read through the type, and Restart resets it for each test.
                   Assert.True(Main.connected)
                   Assert.Equal(32, window.ChannelData.Rows.Count)
                   Assert.Equal({"0.1 Hz", "1 Hz", "3 Hz", "10 Hz", "30 Hz", "100 Hz", "300 Hz", "200 Hz"}, window.HighPass.Items.Cast(Of String)())
                   Assert.Equal("20 kHz", window.lowPass.Items(7))
                   Assert.Equal("200 ", window.gain.Items(7))
                   Assert.Equal("20 kHz", window.ChannelData.Rows(5).Cells(4).Value)
                   Assert.Equal("100 ", window.ChannelData.Rows(5).Cells(5).Value)
                   Assert.Equal({"4000 v1.07", "PN400001", "Model 4000"},
                                {Main.myAmp.glob.firmwareVer, Main.myAmp.glob.serialNumber, Main.myAmp.glob.instrumentName})
                   Assert.True(window.rb60Hz.Checked And window.rbRefGND.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub ConnectRefusesAnInstrumentChainedByDB25()
        Ui.Run(Sub()
                   Dim cable As SimulatedCable = Model4000Cable()
                   ' Assert.Single checks that the refusal shows exactly one message box and that
                   ' its text names DB25.
                   cable.Instrument.ChainedByDB25 = True
                   Dim window As Main = Connect(cable)

                   Assert.False(Main.connected)
                   Assert.Equal(0, window.ChannelData.Rows.Count)
                   Assert.Contains("DB25", Assert.Single(Messages))
               End Sub)
    End Sub

    <Fact>
    Public Sub ConnectStopsAtABoxThatFailsToLoad()
        Ui.Run(Sub()
                   Dim cable As SimulatedCable = Model4000Cable()
                   cable.Instrument.NumBoxes = 2
                   ' Box 0 has no flash, while two boxes are reported. The expected messages and
                   ' the empty grid show that loading stops without partial rows.
                   cable.Instrument.Flash(0) = Nothing
                   Dim window As Main = Connect(cable)

                   Assert.False(Main.connected)
                   Assert.Equal({"error loading data"}, Messages)
                   Assert.Equal(0, window.ChannelData.Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsFirmwareAndName()
        Ui.Run(Sub()
                   Dim window As Main = Connect(Model4000Cable())
                   window.AboutToolStripMenuItem.PerformClick()

                   ' The about box is read through the per-thread default instance, which works
                   ' only because Ui runs every step on one thread.
                   Assert.Equal("4000 v1.07", Program.Forms.AboutBox1.LabelFirmware.Text)
                   Assert.Equal("Model 4000", Program.Forms.AboutBox1.LabelInstrumentName.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExitClosesTheCable()
        Ui.Run(Sub()
                   Dim cable As SimulatedCable = Model4000Cable()
                   Dim window As Main = Connect(cable)
                   Assert.True(Main.myFTDI.IsOpen)
                   ' Exit is expected to close the cable as well as dispose the window; Restart
                   ' also closes it before each test.
                   window.ExitToolStripMenuItem.PerformClick()

                   Assert.False(Main.myFTDI.IsOpen)
                   Assert.True(window.IsDisposed)
               End Sub)
    End Sub
End Class
