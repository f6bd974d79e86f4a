Imports System.IO

''' <summary>
''' The tab-separated settings file, written and read through the File menu's dialogs.
''' </summary>
Public Class FileTests

    Private Shared Function Tabbed(ParamArray fields() As Object) As String
        ' Every line of the settings file separates its fields with tabs.
        Return String.Join(vbTab, fields)
    End Function

    Friend Shared Function NewFileName() As String
        ' A fresh GUID under the temp folder keeps each test's file apart from every other.
        Return Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".am2")
    End Function

    ''' <summary>
    ''' A settings file of the given channel rows: channel number, Off, HighPass, Notch, LowPass, Gain.
    ''' </summary>
    Private Shared Function SettingsFile(ByVal header As String, ByVal rows As IEnumerable(Of String), ByVal trailer As String) As String
        Dim fileName As String = NewFileName()
        ' The header comes first, then the channel rows, then one trailer line with Line, Bus,
        ' CalSig and CalGain.
        File.WriteAllLines(fileName, {header}.Concat(rows).Concat({trailer}))
        Return fileName
    End Function

    Private Shared ReadOnly Header As String = Tabbed("Channel", "Enable", "HighPass", "Notch", "LowPass", "Gain")

    <Fact>
    Public Sub SaveAsAfterACancelledOpenThenSaveWriteTheSettings()
        Ui.Run(Sub()
                   Dim window As Main = Connect(Model4000Cable())
                   ' The Open dialog is left through its Cancel button; the panel must stay
                   ' enabled afterwards.
                   Answer(Sub(dialog) dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Cancel").PerformClick())
                   window.OpenToolStripMenuItem.PerformClick()
                   Assert.True(window.Panel1.Enabled)
                   Dim fileName As String = NewFileName()
                   AnswerFile(fileName)
                   window.SaveAsToolStripMenuItem.PerformClick()
                   Dim written() As String = File.ReadAllLines(fileName)
                   ' One header, 32 rows for the single box and one trailer make 34 lines; row 1
                   ' holds the starting HighPass 2, LowPass 5 and Gain 3 with 0 in the second
                   ' field.
                   Assert.Equal(34, written.Length)
                   Assert.Equal(Header, written(0))
                   Assert.Equal(Tabbed("1", "0", "2", "0", "5", "3"), written(1))

                   window.rbRefHS.PerformClick()
                   ClickCell(window.ChannelData, 1, 31)
                   window.SaveToolStripMenuItem.PerformClick()
                   written = File.ReadAllLines(fileName)
                   ' A click on Enable in row 31 writes 1 in the second field of channel 32, so
                   ' that field carries the Off bit; the HS reference writes Bus 1.
                   Assert.Equal(Tabbed("32", "1", "2", "0", "5", "3"), written(32))
                   Assert.Equal(Tabbed("Line:", "0", "Bus:", "1", "CalSig:", "0", "CalGain:", "0"), written(33))
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenSendsBothBlocksTheGlobalsAndTheBoxCount()
        Ui.Run(Sub()
                   Dim cable As SimulatedCable = Model4000Cable()
                   Dim window As Main = Connect(cable)
                   ' Channel n gets Off n Mod 2, HighPass n Mod 8, Notch (n \ 2) Mod 2, LowPass (n
                   ' + 3) Mod 8 and Gain (n \ 8) Mod 8; channel 6 gives HighPass 6, Notch 1,
                   ' LowPass 1, Gain 0, bytes 44 and 1.
                   Dim rows = Enumerable.Range(1, 64).Select(Function(n) Tabbed(n, n Mod 2, n Mod 8, (n \ 2) Mod 2, (n + 3) Mod 8, n \ 8 Mod 8))
                   AnswerFile(SettingsFile(Header, rows, Tabbed("Line:", "0", "Bus:", "1", "CalSig:", "0", "CalGain:", "3")))
                   window.OpenToolStripMenuItem.PerformClick()

                   Assert.Empty(Messages)
                   Assert.Equal(64, window.ChannelData.Rows.Count)
                   Assert.Equal("300 Hz", window.ChannelData.Rows(5).Cells(2).Value)
                   ' 64 rows set two boxes; channels 33 to 64 land in box 1 at ((n - 1) Mod 32) *
                   ' 2.
                   Assert.Equal(2, CInt(cable.Instrument.NumBoxes))
                   For n As Integer = 1 To 64
                       Dim box() As Byte = cable.Instrument.Live((n - 1) \ 32)
                       Dim i As Integer = ((n - 1) Mod 32) * 2
                       Assert.Equal(((n \ 2) Mod 2) << 5 Or (n Mod 8) << 1 Or n Mod 2, CInt(box(i)))
                       Assert.Equal((n \ 8 Mod 8) << 3 Or (n + 3) Mod 8, CInt(box(i + 1)))
                   Next
                   ' Bus 1 sets bit 3 and CalGain 3 fills bits 0-1 of the globals byte: 8 + 3 =
                   ' 11.
                   Assert.Equal(8 Or 3, CInt(cable.Instrument.Live(8)(0)))
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenRefusesABadHeader()
        Ui.Run(Sub()
                   ' No instrument is connected here; the window is only shown.
                   Restart()
                   Dim window As Main = Program.Forms.Main
                   window.Show()
                   AnswerFile(SettingsFile(Tabbed("Chan", "Enable"), {Tabbed("1", "0", "1", "0", "1", "1")}, Tabbed("Line:", "0")))
                   window.OpenToolStripMenuItem.PerformClick()

                   ' A header other than the six expected names stops the read with one message
                   ' and loads no rows.
                   Assert.Equal({"File Read Error"}, Messages)
                   Assert.Equal(0, window.ChannelData.Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenLoadsABadFieldAsZeroAndTheRestAsWritten()
        Ui.Run(Sub()
                   Restart()
                   Dim window As Main = Program.Forms.Main
                   window.Show()
                   ' Channel 7 carries Gain 9, beyond the 0 to 7 of a 3-bit field; every other
                   ' field is in range.
                   Dim rows = Enumerable.Range(1, 32).Select(Function(n) Tabbed(n, 0, 3, 1, 4, If(n = 7, 9, 5)))
                   AnswerFile(SettingsFile(Header, rows, Tabbed("Line:", "1", "Bus:", "0", "CalSig:", "0", "CalGain:", "0")))
                   window.OpenToolStripMenuItem.PerformClick()

                   Assert.Contains("Bad gn row:6 VAL:9", Assert.Single(Messages))
                   Assert.Equal(32, window.ChannelData.Rows.Count)
                   Assert.Equal({"1", "50"}, {window.ChannelData.Rows(6).Cells(5).Value, window.ChannelData.Rows(7).Cells(5).Value})
                   Assert.Equal({"10 Hz", "3 kHz"}, {window.ChannelData.Rows(6).Cells(2).Value, window.ChannelData.Rows(6).Cells(4).Value})
                   Assert.True(window.rb50Hz.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub ARefusedHardwareConfigurationKeepsTheChoices()
        ' 205 is the instrument's refusal status and 206 the one it gives when set up for DB25
        ' chaining; each case runs in its own Ui.Run.
        For Each status As Byte In {205, 206}
            Ui.Run(Sub()
                       Dim cable As SimulatedCable = Model4000Cable()
                       Dim window As Main = Connect(cable)
                       ' Set after Connect, so only the configuration request made during Open
                       ' sees this status.
                       cable.Instrument.HardwareConfig(2) = status
                       ' Byte 145 is the mantissa of pair 7 in table 0, the table byte 5 selects
                       ' while it is 0; had the refused answer been taken, HighPass choice 7 would
                       ' no longer read 500 Hz.
                       cable.Instrument.HardwareConfig(131 + 14) = 2
                       Dim rows = Enumerable.Range(1, 32).Select(Function(n) Tabbed(n, 0, 7, 0, 0, 0))
                       AnswerFile(SettingsFile(Header, rows, Tabbed("Line:", "0", "Bus:", "0", "CalSig:", "0", "CalGain:", "0")))
                       window.OpenToolStripMenuItem.PerformClick()

                       ' The first message tells the two refusals apart.
                       Assert.Contains(If(status = 205, "Error", "DB25"), Messages(0))
                       Assert.Equal("500 Hz", window.HighPass.Items(7))
                       Assert.Equal("500 Hz", window.ChannelData.Rows(0).Cells(2).Value)
                   End Sub)
        Next
    End Sub
End Class
