''' <summary>
''' What the side panel, the grid and the Tools menu send to the instrument.
''' A channel's first byte is bit 0 Off, bits 1-3 HighPass, bit 4 50 Hz, bit 5 Notch; the stand-in's
''' channels start as HighPass 2, LowPass 5, Gain 3.
''' </summary>
Public Class ChannelTests

    ''' <summary>
    ''' Row 4 is channel 5, so its two bytes sit at 8 and 9 of box 0; each column of the grid edits
    ''' one field of those bytes.
    ''' </summary>
    <Fact>
    Public Sub EditingAChannelSendsIt()
        Ui.Run(Sub()
                   Dim cable As SimulatedCable = Model4000Cable()
                   Dim grid As DataGridView = Connect(cable).ChannelData
                   ' Column 1 is Enable and column 3 Notch; the asserts below show that a click on
                   ' each sets the Off bit and turns Notch on.
                   ClickCell(grid, 1, 4)
                   ClickCell(grid, 3, 4)
                   grid.CurrentCell = grid.Rows(4).Cells(2)
                   grid.BeginEdit(True)
                   DirectCast(grid.EditingControl, ComboBox).SelectedIndex = 6

                   ' Off, Notch and HighPass 6 give a first byte of 1 + 12 + 32 = 45, while the
                   ' untouched LowPass 5 and Gain 3 keep the second at 29.
                   Assert.Equal({(1 << 5) Or (6 << 1) Or 1, (3 << 3) Or 5}, {cable.Instrument.Live(0)(8), cable.Instrument.Live(0)(9)})
                   Assert.Equal({False, True}, {grid.Rows(4).Cells(1).Value, grid.Rows(4).Cells(3).Value})
                   ' Row 5 must keep the starting 4 and 29, so an edit reaches only its own
                   ' channel.
                   Assert.Equal({2 << 1, (3 << 3) Or 5}, {cable.Instrument.Live(0)(10), cable.Instrument.Live(0)(11)})
               End Sub)
    End Sub

    <Fact>
    Public Sub ChangeRangeSetsAStartStopRangeAndTheSelectedRows()
        Ui.Run(Sub()
                   Dim cable As SimulatedCable = Model4000Cable()
                   Dim window As Main = Connect(cable)
                   Dim stopAtLast As Decimal
                   Answer(Sub(dialog)
                              Dim range As dlgRange = DirectCast(dialog, dlgRange)
                              range.nStart.Value = 31
                              ' The test expects the stop to read 31 once the start has been set
                              ' to 31, the last channel of one box.
                              stopAtLast = range.nEnd.Value
                              range.nStart.Value = 3
                              range.nEnd.Value = 6
                              ' Only Enable and Gain are marked to change, and ckEnable stays
                              ' unchecked, so channels 3 to 6 get Off and Gain 7 while HighPass 2
                              ' and LowPass 5 stay: bytes 5 and 61.
                              range.cngEnable.Checked = True
                              range.cngGain.Checked = True
                              range.cbGain.SelectedIndex = 7
                              range.OK_Button.PerformClick()
                          End Sub)
                   window.btnChangeRange.PerformClick()
                   window.ChannelData.ClearSelection()
                   window.ChannelData.Rows(20).Selected = True
                   Dim counts() As Integer = Nothing
                   Answer(Sub(dialog)
                              Dim range As dlgRange = DirectCast(dialog, dlgRange)
                              counts = {range.cbHP.Items.Count, range.cbLP.Items.Count, range.cbGain.Items.Count}
                              ' This second change applies only to the selected rows, which the
                              ' lines above narrowed to row 20 alone.
                              range.rbSelected.Checked = True
                              range.cngAll.Checked = True
                              range.ckEnable.Checked = True
                              range.ckNotch.Checked = True
                              range.cbHP.SelectedIndex = 4
                              range.cbLP.SelectedIndex = 1
                              range.cbGain.SelectedIndex = 0
                              range.OK_Button.PerformClick()
                          End Sub)
                   window.btnChangeRange.PerformClick()

                   Assert.Equal(31D, stopAtLast)
                   ' Each of the three lists holds 8 choices, one per value of its 3-bit field.
                   Assert.Equal({8, 8, 8}, counts)
                   Dim box() As Byte = cable.Instrument.Live(0)
                   ' Channels 2 and 7 lie just outside the range and keep their starting bytes, so
                   ' both start and stop are inclusive.
                   Assert.Equal({2 << 1, 3 << 3 Or 5}, {box(2 * 2), box(2 * 2 + 1)})
                   For channel As Integer = 3 To 6
                       Assert.Equal({2 << 1 Or 1, 7 << 3 Or 5}, {box(channel * 2), box(channel * 2 + 1)})
                       Assert.Equal("200 ", window.ChannelData.Rows(channel).Cells(5).Value)
                   Next
                   Assert.Equal({2 << 1, 3 << 3 Or 5}, {box(7 * 2), box(7 * 2 + 1)})
                   ' Channel 20 takes every field from the second dialog: Notch and HighPass 4
                   ' give 32 + 8 = 40 with Off clear, and LowPass 1 with Gain 0 gives 1.
                   Assert.Equal({1 << 5 Or 4 << 1, 1}, {box(20 * 2), box(20 * 2 + 1)})
               End Sub)
    End Sub

    <Fact>
    Public Sub ReferenceGoesToTheInstrument()
        Ui.Run(Sub()
                   Dim cable As SimulatedCable = Model4000Cable()
                   Dim window As Main = Connect(cable)
                   window.rbRefHS.PerformClick()
                   ' Bit 3 of the globals byte in box 8 holds the reference; rbRefHS sets it and
                   ' rbRefGND clears it.
                   Assert.Equal(8, cable.Instrument.Live(8)(0) And 8)
                   window.rbRefGND.PerformClick()
                   Assert.Equal(0, cable.Instrument.Live(8)(0) And 8)
               End Sub)
    End Sub

    <Fact>
    Public Sub LineFrequencyGoesToEveryChannel()
        Ui.Run(Sub()
                   Dim cable As SimulatedCable = Model4000Cable()
                   Dim window As Main = Connect(cable)
                   window.rb50Hz.PerformClick()

                   For channel As Integer = 0 To 31
                       ' An exact 20 = 16 + 4 means only bit 4 is added on each of the 32
                       ' channels; HighPass 2 stays and Off and Notch stay clear.
                       Assert.Equal(1 << 4 Or 2 << 1, CInt(cable.Instrument.Live(0)(channel * 2)))
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveToFlashIsReadBackByTheNextConnect()
        Ui.Run(Sub()
                   Dim cable As SimulatedCable = Model4000Cable()
                   Dim window As Main = Connect(cable)
                   window.rbRefHS.PerformClick()
                   window.cbCalSize.SelectedIndex = 2
                   ClickCell(window.ChannelData, 3, 9)
                   window.mnuSaveToFlash.PerformClick()

                   ' The HS reference gives bit 3 and calibration size 2 fills bits 0-1 with
                   ' calibration itself off: 8 + 2 = 10. Channel 10, row 9, gets Notch: 32 + 4 =
                   ' 36.
                   Assert.Equal(8 Or 2, CInt(cable.Instrument.Flash(8)(0)))
                   Assert.Equal(1 << 5 Or 2 << 1, CInt(cable.Instrument.Flash(0)(9 * 2)))
                   ' A fresh Connect on the same cable must show the saved reference, size and
                   ' notch again.
                   window = Connect(cable)
                   Assert.True(window.rbRefHS.Checked)
                   Assert.Equal(2, window.cbCalSize.SelectedIndex)
                   Assert.Equal(True, window.ChannelData.Rows(9).Cells(3).Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub ChainedInstrumentsAreSetAndReadAgain()
        Ui.Run(Sub()
                   Dim cable As SimulatedCable = Model4000Cable()
                   Dim window As Main = Connect(cable)
                   Answer(Sub(dialog)
                              Dim count As dlgNumInstruments = DirectCast(dialog, dlgNumInstruments)
                              count.nBoxes.Value = 2
                              count.OK_Button.PerformClick()
                          End Sub)
                   window.mnuNumBoxes.PerformClick()

                   Assert.Equal(2, CInt(cable.Instrument.NumBoxes))
                   Assert.Equal(64, window.ChannelData.Rows.Count)
                   ' The grid holds 32 rows per box and numbers channels from 1, so with two boxes
                   ' the last row reads 64.
                   Assert.Equal(64, window.ChannelData.Rows(63).Cells(0).Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub UsbRefreshCyclesTheCableListsAgainAndDisconnects()
        Ui.Run(Sub()
                   Dim cable As SimulatedCable = Model4000Cable()
                   Dim window As Main = Connect(cable)
                   Dim fileName As String = FileTests.NewFileName()
                   AnswerFile(fileName)
                   ' The file is saved while connected so that it can be opened again once the
                   ' refresh has disconnected.
                   window.SaveAsToolStripMenuItem.PerformClick()
                   ' The EEPROM serial changes without a port cycle, so the cable still lists
                   ' itself as PN400001 until something cycles it; the list must then show
                   ' PN400002 next to the added cable.
                   cable.Eeprom.SerialNumber = "PN400002"
                   SimulatedCable.Attached.Add(New SimulatedCable("Model 4000 MultiRecord", "PN400003"))
                   window.mnuUSBRefresh.PerformClick()

                   Assert.Equal({"PN400002", "PN400003"}, window.cbInstruments.Items.Cast(Of String)())
                   Assert.Equal(0, window.ChannelData.Rows.Count)
                   ' After the refresh the grid is empty and the shared handle closed, yet opening
                   ' the saved file raises no message.
                   Assert.False(Main.myFTDI.IsOpen)
                   AnswerFile(fileName)
                   window.OpenToolStripMenuItem.PerformClick()
                   Assert.Empty(Messages)
               End Sub)
    End Sub
End Class
