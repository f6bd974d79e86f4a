Imports System.IO
Imports System.Text
Imports System.Threading
Imports FTD2XX_NET
Imports FTD2XX_NET.FTDI

Public Class Main
    ''' <summary>
    ''' The single driver handle shared by the whole form and by ShowEEPROM; only one cable is open
    ''' through it at a time, so every path that opens another cable closes this one first.
    ''' </summary>
    Friend Shared myFTDI As New FTDI()
    ''' <summary>
    ''' Filled by Get_Devices and later searched by serial number (instrument selection) and by
    ''' LocId (re-opening after a USB cycle), so activeDevice indexes stay valid only until the next
    ''' Get_Devices call.
    ''' </summary>
    Friend Shared myDevList As FT_DEVICE_INFO_NODE()
    Friend Shared deviceCount As Integer = 0
    ''' <summary>
    ''' Index into myDevList of the cable in use, or -1 when none; the USB refresh and setup paths
    ''' test for -1 before trying to reopen the cable at its stored location.
    ''' </summary>
    Friend Shared activeDevice As Integer = -1
    ''' <summary>
    ''' Overwritten by nearly every driver call, so it only ever describes the most recent one.
    ''' </summary>
    Friend Shared ftStatus As FT_STATUS = FT_STATUS.FT_OK
    ''' <summary>
    ''' EEPROM image that ShowEEPROM reads and the setup menu writes back after changing the serial
    ''' number.
    ''' </summary>
    Friend Shared myEEinfo As New FT232B_EEPROM_STRUCTURE()
    ''' <summary>
    ''' Empty until Save As or Open sets it; Save refuses to write while it is still empty.
    ''' </summary>
    Friend Shared lastFile As String = String.Empty
    ''' <summary>
    ''' Shared starting folder for the open and save dialogs, updated to the folder of each file
    ''' chosen.
    ''' </summary>
    Friend Shared lastPath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments
    Friend Shared frmMain As Main
    ''' <summary>
    ''' Becomes True only at the end of a fully successful FillGrid and False whenever a cable is
    ''' selected, cycled or reconfigured. The file loader and the reference, line and calibration
    ''' handlers send only while it is True; the grid and range handlers send regardless, and their
    ''' frames then fail in the send helper with its own message.
    ''' </summary>
    Friend Shared connected As Boolean = False
    Friend Shared myAmp As Amp

    ''' <summary>
    ''' chan holds numBoxes * 32 entries after FillGrid, one per grid row, so chan(i) is grid row i
    ''' and channel number i + 1.
    ''' </summary>
    Friend Structure Amp
        Dim glob As AmpGlobals
        Dim chan() As AmpCh
    End Structure
    ''' <summary>
    ''' Globals are kept as small codes: lineFrequency 0 selects the 60 Hz button and anything else
    ''' 50 Hz, referenceSource 0 selects GND, CalOn 1 means on, and CalGain is an index into
    ''' cbCalSize. numBoxes counts 32-channel blocks.
    ''' </summary>
    Friend Structure AmpGlobals
        Dim firmwareVer As String
        Dim instrumentName As String
        Dim serialNumber As String
        Dim lineFrequency As Byte
        Dim referenceSource As Byte
        Dim CalOn As Byte
        Dim CalGain As Byte
        Dim numBoxes As Byte
    End Structure
    ''' <summary>
    ''' Off is 1 for a disabled channel, so the grid's enable column always shows Not Off. Notch is
    ''' 0 or 1, and HighPass, LowPass and Gain are 3-bit indices (0 to 7) into the combo items of
    ''' grid columns 2, 4 and 5.
    ''' </summary>
    Friend Structure AmpCh
        Dim ch As Integer
        Dim Off As Byte
        Dim HighPass As Byte
        Dim Notch As Byte
        Dim LowPass As Byte
        Dim Gain As Byte
    End Structure

#Region "Open and Save Files"
    ''' <summary>
    ''' Writes over the file last opened or saved, with no dialog.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        If lastFile = String.Empty Then
            MsgBox("No file yet")
        Else
            writefile(lastFile)
        End If
    End Sub
    ''' <summary>
    ''' Save As also records the file as lastFile, so later plain Saves go to the same place.
    ''' </summary>
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        Dim SaveFileDialog1 As New SaveFileDialog
        SaveFileDialog1.InitialDirectory = lastPath
        SaveFileDialog1.Filter = "DRADEREX files(*.am2)|*.am2|Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
        If SaveFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            Dim strFileName As String = SaveFileDialog1.FileName
            lastPath = Path.GetDirectoryName(strFileName)
            lastFile = strFileName
            Me.Text = "PelraNo Model 4000 -- " + lastFile.ToString
            writefile(strFileName)
            SaveFileDialog1.Reset()
            ' Save stays disabled until a file name exists, either from here or from Open.
            SaveToolStripMenuItem.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Writes the header row, one tab-separated row per channel, then a single globals row, which
    ''' is exactly the layout the Open handler parses back. For example, channel 5 enabled with
    ''' high-pass index 2, notch off, low-pass 3 and gain 1 is written as 5, 0, 2, 0, 3, 1 separated
    ''' by tabs.
    ''' </summary>
    Private Sub writefile(ByVal FileName As String)
        Dim outstring As String
        outstring = "Channel" + ControlChars.Tab + "Enable" + ControlChars.Tab + "HighPass" + ControlChars.Tab + "Notch" + ControlChars.Tab + "LowPass" + ControlChars.Tab + "Gain"
        Using stream As New StreamWriter(FileName, False)
            stream.WriteLine(outstring)

            ' The row count comes from numBoxes, not from the grid, so myAmp.chan must hold at
            ' least numBoxes * 32 entries.
            For i As Integer = 0 To (myAmp.glob.numBoxes * 32) - 1
                ' Percent done; with numBoxes 2 (64 rows), row index 32 gives 32 * 100 / 64 = 50.
                ProgressBar.Value = i * 100 / (myAmp.glob.numBoxes * 32)
                stream.Write((i + 1).ToString)
                stream.Write(ControlChars.Tab)
                stream.Write(myAmp.chan(i).Off.ToString)
                stream.Write(ControlChars.Tab)
                stream.Write(myAmp.chan(i).HighPass.ToString)
                stream.Write(ControlChars.Tab)
                stream.Write(myAmp.chan(i).Notch.ToString)
                stream.Write(ControlChars.Tab)
                stream.Write(myAmp.chan(i).LowPass.ToString)
                stream.Write(ControlChars.Tab)
                stream.Write(myAmp.chan(i).Gain.ToString)
                stream.Write(ControlChars.CrLf)
            Next
            ' Labels and values alternate, so after splitting on tabs the four global values sit
            ' at fields 1, 3, 5 and 7, which is where the loader reads them.
            stream.Write("Line:" + ControlChars.Tab + myAmp.glob.lineFrequency.ToString + ControlChars.Tab + "Bus:" + ControlChars.Tab + myAmp.glob.referenceSource.ToString + ControlChars.Tab + "CalSig:" + ControlChars.Tab + myAmp.glob.CalOn.ToString + ControlChars.Tab + "CalGain:" + ControlChars.Tab + myAmp.glob.CalGain.ToString)
            stream.Write(ControlChars.CrLf)
        End Using
    End Sub
    ''' <summary>
    ''' Loads a saved settings file into myAmp and the grid and, when an instrument is connected,
    ''' sends each completed 32-channel block and the globals to it as they are read.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click


        ' Create a new instance of the OpenFileDialog with the specifi
        Dim fd As New OpenFileDialog()
        Dim buf As String = ""
        Dim rowIndex As Integer
        ' The initial size does not matter; every line's Split replaces this array.
        Dim mystr() As String = New String(8) {}
        Try
            fd.InitialDirectory = lastPath
            fd.Filter = "DRADEREX files(*.am2)|*.am2|Text Files (*.txt)|*.txt|All Files (*.*)|*.*"

            ' The panel is disabled while the dialog is open and enabled again on both the OK and
            ' the cancel path.
            Panel1.Enabled = False
            If fd.ShowDialog(Me) = DialogResult.OK Then
                ' Upper bound 257 gives 258 slots, so a file of up to 256 channel rows fits before
                ' the array is trimmed after the loop.
                myAmp.chan = New AmpCh(257) {}

                ' Rows are re-added in file order, so row index equals file line number minus one.
                ChannelData.Rows.Clear()
                ChannelData.Enabled = True
                groupRef.Visible = False
                groupLine.Visible = False
                Panel1.Enabled = True
                Dim strFileName As String = fd.FileName
                lastPath = Path.GetDirectoryName(strFileName)
                lastFile = strFileName
                Me.Text = "PelraNo Model 3800 MultiStim -- " + lastFile.ToString
                If System.IO.File.Exists(strFileName) = True Then
                    ' Re-reading the hardware configuration first clears the grid and reloads the
                    ' combo item lists; the cell assignments below index those lists by the stored
                    ' values.
                    If connected Then DRADEREX_MSG_ReadHardwareConfig()
                    Dim objReader As System.IO.StreamReader
                    objReader = System.IO.File.OpenText(strFileName)
                    Try
                        Dim line As Integer = 0
                        Do While objReader.Peek <> -1
                            ' Appending CrLf before splitting on tab, LF and CR only adds trailing
                            ' empty fields; the code reads at most the first eight.
                            buf = objReader.ReadLine + ControlChars.CrLf
                            mystr = buf.Split(New [Char]() {ControlChars.Tab, ControlChars.Lf, ControlChars.Cr})
                            If line = 0 Then
                                If (String.Compare(mystr(0), "Channel") <> 0) Then
                                    MsgBox("File Read Error")
                                    Exit Do
                                End If
                            Else
                                ' Any row whose first field is not the globals label is taken as a
                                ' channel row, so the globals row must come after all channel
                                ' rows.
                                If (String.Compare(mystr(0), "Line:") <> 0) Then
                                    rowIndex = (line - 1)
                                    ChannelData.Rows.Add()
                                    ChannelData.Rows(rowIndex).Cells(0).Value = rowIndex + 1
                                    ' checkByte reports an out-of-range or non-numeric field in a
                                    ' message box and then returns 0, so a bad field is loaded as
                                    ' 0 rather than stopping the read.
                                    myAmp.chan(rowIndex).ch = checkByte(0, rowIndex, mystr(0))
                                    myAmp.chan(rowIndex).Off = checkByte(1, rowIndex, mystr(1))
                                    ChannelData.Rows(rowIndex).Cells(1).Value = Not CBool(myAmp.chan(rowIndex).Off)
                                    myAmp.chan(rowIndex).HighPass = checkByte(2, rowIndex, mystr(2))
                                    Dim itemx As DataGridViewComboBoxCell = DirectCast(ChannelData.Rows(rowIndex).Cells(2), DataGridViewComboBoxCell)
                                    Dim cbcx As DataGridViewComboBoxColumn = DirectCast(ChannelData.Columns(2), DataGridViewComboBoxColumn)
                                    ' The stored index picks the matching entry of the column's
                                    ' item list, so values 0 to 7 need eight items in that list.
                                    itemx.Value = cbcx.Items(CInt(myAmp.chan(rowIndex).HighPass))
                                    myAmp.chan(rowIndex).Notch = checkByte(3, rowIndex, mystr(3))
                                    ChannelData.Rows(rowIndex).Cells(3).Value = CBool(myAmp.chan(rowIndex).Notch)
                                    myAmp.chan(rowIndex).LowPass = checkByte(4, rowIndex, mystr(4))
                                    itemx = DirectCast(ChannelData.Rows(rowIndex).Cells(4), DataGridViewComboBoxCell)
                                    cbcx = DirectCast(ChannelData.Columns(4), DataGridViewComboBoxColumn)
                                    itemx.Value = cbcx.Items(CInt(myAmp.chan(rowIndex).LowPass))
                                    myAmp.chan(rowIndex).Gain = checkByte(5, rowIndex, mystr(5))
                                    itemx = DirectCast(ChannelData.Rows(rowIndex).Cells(5), DataGridViewComboBoxCell)
                                    cbcx = DirectCast(ChannelData.Columns(5), DataGridViewComboBoxColumn)
                                    itemx.Value = cbcx.Items(CInt(myAmp.chan(rowIndex).Gain))
                                Else
                                    ' Unlike channel fields these go through Convert.ToByte
                                    ' unchecked; text that is not a number throws and lands in the
                                    ' outer Catch.
                                    myAmp.glob.lineFrequency = Convert.ToByte(mystr(1))
                                    myAmp.glob.referenceSource = Convert.ToByte(mystr(3))
                                    myAmp.glob.CalOn = Convert.ToByte(mystr(5))
                                    myAmp.glob.CalGain = Convert.ToByte(mystr(7))
                                    If myAmp.glob.CalOn = 1 Then
                                        rbCalON.Checked = True
                                    Else
                                        rbCalOFF.Checked = True
                                    End If
                                    If myAmp.glob.referenceSource = 0 Then
                                        rbRefGND.Checked = True
                                    Else
                                        rbRefHS.Checked = True
                                    End If

                                    If myAmp.glob.lineFrequency = 0 Then
                                        rb60Hz.Checked = True
                                    Else
                                        rb50Hz.Checked = True
                                    End If
                                    cbCalSize.SelectedIndex = myAmp.glob.CalGain
                                    ' Block number 8 carries the globals instead of channels,
                                    ' matching the Else branch of the block writer.
                                    If connected Then DRADEREX_MSG_WriteChanBlock(8)
                                End If
                            End If
                            If connected And (line > 0) Then
                                If line Mod 32 = 0 Then
                                    DRADEREX_MSG_WriteChanBlock(CByte(line / 32 - 1))
                                End If
                            End If
                            line += 1
                        Loop
                        ' line now counts every line read: header, channel rows and globals row.
                        ReDim Preserve myAmp.chan(line)
                        ' Subtracting the header and globals rows leaves the channel count; 64
                        ' channel rows give 66 lines, so line becomes 64 and numBoxes becomes 2. A
                        ' count that is not a multiple of 32 leaves numBoxes unchanged.
                        line = line - 2
                        If line > 0 Then
                            If line Mod 32 = 0 Then
                                myAmp.glob.numBoxes = CByte(line / 32)
                                If connected Then DRADEREX_MSG_WriteNumBoxes()
                            End If
                        End If
                    Finally
                        ' Runs even when a globals field throws, so the file is released before
                        ' the outer Catch reports the error.
                        If objReader IsNot Nothing Then
                            objReader.Dispose()
                        End If

                    End Try
                    fd.Reset()
                    SaveToolStripMenuItem.Enabled = True
                    SaveAsToolStripMenuItem.Enabled = True
                    groupRef.Visible = True
                    groupLine.Visible = True
                Else : MsgBox("File Does Not Exist")
                End If
            Else
                Panel1.Enabled = True
            End If
        Catch ex As Exception
            ' Any failure while reading resets the window title to show no file is loaded, though
            ' rows already added stay in the grid.
            MsgBox(ex.ToString)
            fd.Reset()
            Me.Text = "PelraNo Model 4000 -- No File"
        End Try
    End Sub
    ''' <summary>
    ''' Validates one field of a channel row by column: 0 is the channel number and must be above 0,
    ''' 1 (enable) and 3 (notch) must be 0 or 1, and 2, 4 and 5 must be indices 0 to 7. For example
    ''' "9" in column 2 of row index 3 gives the message "Bad HP row:3 VAL:9"; non-numeric or
    ''' over-255 text fails in Convert.ToByte. Every failure is shown in a message box and the
    ''' function then returns 0.
    ''' </summary>
    Friend Function checkByte(ByVal col As Integer, ByVal row As Integer, ByVal teststr As String) As Byte
        ' Short column labels used only to build the error message.
        Dim colnames() As String = New String(5) {"ch", "ena", "HP", "N", "LP", "gn"}
        Try
            Dim x As Byte = Convert.ToByte(teststr)
            Select Case col
                Case 0
                    If x > 0 And x < 257 Then Return x
                    Throw New Exception("Bad " + colnames(col) + " row:" + row.ToString + " VAL:" + teststr)
                Case 1, 3
                    If x = 0 Or x = 1 Then Return x
                    Throw New Exception("Bad " + colnames(col) + " row:" + row.ToString + " VAL:" + teststr)
                Case 2, 4, 5
                    If x >= 0 And x < 8 Then Return x
                    Throw New Exception("Bad " + colnames(col) + " row:" + row.ToString + " VAL:" + teststr)
                Case Else


            End Select
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Function
#End Region


#Region "Main functions for amplifier control"
    ''' <summary>
    ''' Runs once the window is shown, not on Load: under Mono a main window that Get_Devices disables
    ''' during Load takes no more mouse input once FTDISetup enables it again.
    ''' </summary>
    Friend Sub Main_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Set here so code outside this instance can reach the running form through the shared
        ' field.
        frmMain = Me
        Try
            Get_Devices()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Lists the FTDI devices: cables whose description matches the first string go into
    ''' cbInstruments by serial number; a cable matching the second string is opened at once and
    ''' FTDISetup is shown over a disabled main window. Callers that run it again clear
    ''' cbInstruments first, because it only ever adds items.
    ''' </summary>
    Private Sub Get_Devices()
        Dim x As UInt32
        'Check the number of connected devices
        ftStatus = myFTDI.GetNumberOfDevices(x)
        ' The driver reports an unsigned count; it becomes the loop bound below.
        deviceCount = CType(x, Integer)
        ' The count is used as the upper bound, so the array has deviceCount + 1 slots.
        ReDim myDevList(deviceCount)
        'get details of each device connected
        ftStatus = myFTDI.GetDeviceList(myDevList)
        If (ftStatus <> FT_STATUS.FT_OK) Then
            MsgBox("failed to get device list (error " & ftStatus.ToString() & ")")
            Exit Sub
        End If
        ' cbInstruments lists only the Model 4000 cables, so a pick is found in myDevList by its serial.
        For i As Integer = 0 To (deviceCount - 1)
            If myDevList(i).Description = "Model 4000 MultiRecord" Then
                cbInstruments.Items.Add(myDevList(i).SerialNumber.ToString)
            ElseIf myDevList(i).Description = "DLP-USB232M" Then
                ' The selection handler is detached while this cable is handled and re-attached at
                ' the end of the branch.
                RemoveHandler cbInstruments.SelectedIndexChanged, AddressOf cbInstruments_SelectedIndexChanged
                activeDevice = i
                ' The cable is left open because FTDISetup reads its EEPROM through the shared
                ' handle.
                myFTDI.OpenBySerialNumber(myDevList(i).SerialNumber)
                Me.Enabled = False
                FTDISetup.StartPosition = FormStartPosition.CenterScreen
                FTDISetup.TopMost = True
                FTDISetup.Show()
                AddHandler cbInstruments.SelectedIndexChanged, AddressOf cbInstruments_SelectedIndexChanged
            End If
        Next
    End Sub
    ''' <summary>
    ''' Opens the chosen cable by serial number, sets 115200 baud 8N1 with no flow control and the
    ''' timeouts, probes the instrument, and loads everything through FillGrid. The handler detaches
    ''' itself at the start and re-attaches on every exit path, so a failure at any step still
    ''' leaves the combo box live.
    ''' </summary>
    Private Sub cbInstruments_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbInstruments.SelectedIndexChanged
        Dim sendBytes As Byte() = New Byte(1) {&HA8, &H7F}
        Dim getBytes() As Byte = New Byte(6) {}
        ' Stays False unless FillGrid completes, so handlers fired while the grid is rebuilt do
        ' not send.
        connected = False
        RemoveHandler cbInstruments.SelectedIndexChanged, AddressOf cbInstruments_SelectedIndexChanged
        ' The combo box holds serial numbers only, so the device index is found by matching
        ' serials; the Nothing test skips empty slots in the list.
        activeDevice = Array.FindIndex(myDevList, Function(d) d IsNot Nothing AndAlso d.SerialNumber = CStr(cbInstruments.SelectedItem))
        ' Releases whatever cable was open before, since one handle serves the whole form.
        myFTDI.Close()
        ftStatus = myFTDI.OpenBySerialNumber(myDevList(activeDevice).SerialNumber)
        If (ftStatus <> FT_STATUS.FT_OK) Then
            MsgBox("failed to open device (error " & ftStatus.ToString() & ")")
            AddHandler cbInstruments.SelectedIndexChanged, AddressOf cbInstruments_SelectedIndexChanged
            Exit Sub
        End If

        ftStatus = myFTDI.SetBaudRate(115200)
        If (ftStatus <> FT_STATUS.FT_OK) Then
            MsgBox("failed to set baud rate (error " & ftStatus.ToString() & ")")
            AddHandler cbInstruments.SelectedIndexChanged, AddressOf cbInstruments_SelectedIndexChanged
            Exit Sub
        End If

        ftStatus = myFTDI.SetDataCharacteristics(FTDI.FT_DATA_BITS.FT_BITS_8, FTDI.FT_STOP_BITS.FT_STOP_BITS_1, FTDI.FT_PARITY.FT_PARITY_NONE)
        If (ftStatus <> FT_STATUS.FT_OK) Then
            MsgBox("failed to set data characteristics (error " & ftStatus.ToString() & ")")
            AddHandler cbInstruments.SelectedIndexChanged, AddressOf cbInstruments_SelectedIndexChanged
            Exit Sub
        End If

        ' With FT_FLOW_NONE the XON and XOFF characters passed here are not used.
        ftStatus = myFTDI.SetFlowControl(FTDI.FT_FLOW_CONTROL.FT_FLOW_NONE, &H11, &H13)
        If (ftStatus <> FT_STATUS.FT_OK) Then
            MsgBox("failed to set flow control (error " & ftStatus.ToString() & ")")
            AddHandler cbInstruments.SelectedIndexChanged, AddressOf cbInstruments_SelectedIndexChanged
            Exit Sub
        End If

        ' Read and write timeouts in milliseconds; the send helper reads only bytes already
        ' counted as available.
        ftStatus = myFTDI.SetTimeouts(5000, 0)
        If (ftStatus <> FT_STATUS.FT_OK) Then
            MsgBox("failed to set timeout (error " & ftStatus.ToString() & ")")
            AddHandler cbInstruments.SelectedIndexChanged, AddressOf cbInstruments_SelectedIndexChanged
            Exit Sub
        End If

        ' Read the device ID version
        If DRADEREX_SendReceive(sendBytes, getBytes, 50) Then
            ' The probe reply's byte 2 is compared with &HCE (206), the same value the
            ' hardware-config read rejects with its own message; any other value goes on to load
            ' the grid.
            If (getBytes(2) <> &HCE) Then
                FillGrid()
            Else
                MsgBox("This instrument is configured to be connected to another Model 4000 with the DB25 cables not the USB cable")
            End If
        End If
        AddHandler cbInstruments.SelectedIndexChanged, AddressOf cbInstruments_SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Loads a fresh instrument view. The order matters: the hardware config clears the rows and
    ''' fills the combo lists, the box count sizes myAmp.chan, then boxes 0 to numBoxes - 1 are read
    ''' in ascending order because each appends its 32 rows, and block 8 brings in the globals last.
    ''' </summary>
    Private Sub FillGrid()
        Dim isOK As Boolean
        If DRADEREX_MSG_ReadHardwareConfig() Then
            myAmp.glob.numBoxes = DRADEREX_MSG_ReadNumBoxes()
            ' A reply of 0 is treated as one box so the channel array and grid are never empty.
            If myAmp.glob.numBoxes = 0 Then myAmp.glob.numBoxes = 1
            myAmp.chan = New AmpCh(myAmp.glob.numBoxes * 32 - 1) {}
            'Read some info so we know what we are doing
            myAmp.glob.firmwareVer = DRADEREX_MSG_ReadFirmwareVersion()
            myAmp.glob.serialNumber = DRADEREX_MSG_ReadSerialNumber()
            myAmp.glob.instrumentName = DRADEREX_MSG_ReadInstrumentName()
            'Read channel information from flash
            For i As Integer = 0 To myAmp.glob.numBoxes - 1
                If DRADEREX_MSG_ReadFlashArray(CByte(i)) Then
                    isOK = True
                Else
                    isOK = False
                    Exit For
                End If
            Next
            ' The globals block is read only when every channel block succeeded.
            If isOK Then isOK = DRADEREX_MSG_ReadFlashArray(8)
            If isOK Then
                ChannelData.Enabled = True
                ' Setting these controls fires their CheckedChanged and SelectedIndexChanged
                ' handlers. When reached from instrument selection, connected is still False, so
                ' those handlers only copy values back into myAmp and send nothing; connected is
                ' set True last.
                If myAmp.glob.CalOn = 1 Then
                    rbCalON.Checked = True
                Else
                    rbCalOFF.Checked = True
                End If
                If myAmp.glob.referenceSource = 0 Then
                    rbRefGND.Checked = True
                Else
                    rbRefHS.Checked = True
                End If

                If myAmp.glob.lineFrequency = 0 Then
                    rb60Hz.Checked = True
                Else
                    rb50Hz.Checked = True
                End If
                cbCalSize.SelectedIndex = myAmp.glob.CalGain
                groupCalsig.Visible = False
                groupRef.Visible = True
                groupLine.Visible = True
                btnChangeRange.Visible = True
                mnuSaveToFlash.Enabled = True
                SaveAsToolStripMenuItem.Enabled = True
                connected = True
            Else : MsgBox("error loading data")
            End If

        Else : MsgBox("error loading configuration")
        End If
    End Sub

    ''' <summary>
    ''' Sends the same request as the selection probe and takes the box count from reply byte 3. If
    ''' the exchange fails before a reply is read, the original zero-filled buffer is kept and 0
    ''' comes back, which FillGrid raises to 1.
    ''' </summary>
    Private Function DRADEREX_MSG_ReadNumBoxes() As Byte
        Dim sendBytes As Byte() = New Byte(1) {&HA8, &H7F}
        Dim getBytes() As Byte = New Byte(6) {}
        DRADEREX_SendReceive(sendBytes, getBytes, 50)
        Return getBytes(3)
    End Function

    ''' <summary>
    ''' The result is parsed even if the exchange failed, so a failed read comes back through the
    ''' parser's own error path.
    ''' </summary>
    Private Function DRADEREX_MSG_ReadFirmwareVersion() As String
        Dim sendBytes As Byte() = New Byte(1) {&HA4, &H7F}
        Dim getBytes() As Byte = New Byte(20) {}
        DRADEREX_SendReceive(sendBytes, getBytes, 50)
        Return DRADEREX_StringParse(getBytes)
    End Function

    ''' <summary>
    ''' Reads the instrument's filter tables and fills the item lists of grid columns 2, 4 and 5,
    ''' clearing all rows first. It returns False for reply byte 2 of 206 or 205, and also (as the
    ''' default value) when the exchange itself fails. The highest reply index read is 322, so the
    ''' reply must be at least that long.
    ''' </summary>
    Public Function DRADEREX_MSG_ReadHardwareConfig() As Boolean
        Dim sendBytes As Byte() = New Byte(1) {&HAA, &H7F}
        Dim getBytes() As Byte = New Byte(320) {}
        Dim channelValues(255) As Integer
        Dim filterTypes(3) As String
        Dim filterFreq(3, 23) As String
        Dim datagridCells As DataGridViewComboBoxColumn
        Dim holdString As String
        Dim tempPoint As Integer
        Dim highcell() As Integer = New Integer() {2, 4, 5}
        If DRADEREX_SendReceive(sendBytes, getBytes, 1000) Then
            If getBytes(2) = 206 Then
                MsgBox("This instrument is configured to be dependent on another Model 4000 using the DB25 cables")
                DRADEREX_MSG_ReadHardwareConfig = False
                Exit Function
            ElseIf getBytes(2) = 205 Then
                MsgBox("Instrument Responded with an Error")
                DRADEREX_MSG_ReadHardwareConfig = False
                Exit Function
            End If
            'Get highButter config
            For i As Integer = 2 To 65
                ' Reply bytes 5 to 68 each hold four 2-bit fields, giving 256 values: i = 2 reads
                ' byte 5 into values 0 to 3, i = 65 reads byte 68 into values 252 to 255.
                tempPoint = ((i - 2) * 4)
                channelValues(tempPoint + 0) = getCustSet(getBytes((i + 3)), 0)
                channelValues(tempPoint + 1) = getCustSet(getBytes((i + 3)), 1)
                channelValues(tempPoint + 2) = getCustSet(getBytes((i + 3)), 2)
                channelValues(tempPoint + 3) = getCustSet(getBytes((i + 3)), 3)
            Next
            'Filter configuration
            filterTypes(0) = getConfigVal(getBytes(123), getBytes(124), "")
            filterTypes(1) = getConfigVal(getBytes(125), getBytes(126), "")
            filterTypes(2) = getConfigVal(getBytes(127), getBytes(128), "")
            filterTypes(3) = getConfigVal(getBytes(129), getBytes(130), "")

            ' Four tables of 24 entries each, two bytes per entry, starting at byte 131 + 48 * k.
            ' The first 16 entries of each table get "Hz" and the last 8 none; for example k = 1,
            ' i = 32 reads bytes 211 and 212 into entry 16, unitless.
            For k As Integer = 0 To 3
                For i As Integer = 0 To 47 Step 2
                    tempPoint = i + 128 + 3 + k * 48
                    If i > 31 Then 'make sure it the proper unit value
                        holdString = ""
                    Else
                        holdString = "Hz"
                    End If
                    filterFreq(k, CInt(i / 2)) = getConfigVal(getBytes(tempPoint), getBytes(tempPoint + 1), holdString)
                Next
            Next
            'need to clear the channel configuration text
            ChannelData.Rows.Clear()
            'Now the filter options
            For j As Integer = 0 To 2
                datagridCells = DirectCast(ChannelData.Columns(highcell(j)), DataGridViewComboBoxColumn)
                datagridCells.Items.Clear()
                For i As Integer = 0 To 7
                    datagridCells.Items.Add(filterFreq(channelValues(0), (i + (j * 8))))
                Next
            Next

            DRADEREX_MSG_ReadHardwareConfig = True
        Else

        End If
    End Function

    ''' <summary>
    ''' Returns a fixed error text instead of the name when the exchange fails, so callers always
    ''' get a string.
    ''' </summary>
    Private Function DRADEREX_MSG_ReadInstrumentName() As String
        Dim sendBytes As Byte() = New Byte(1) {&HA6, &H7F}
        Dim getBytes() As Byte = New Byte(20) {}
        If DRADEREX_SendReceive(sendBytes, getBytes, 50) Then
            Return DRADEREX_StringParse(getBytes)
        Else
            Return "Error Read Name"
        End If
    End Function

    Private Function DRADEREX_MSG_ReadSerialNumber() As String
        Dim sendBytes As Byte() = New Byte(1) {&HA2, &H7F}
        Dim getBytes() As Byte = New Byte(20) {}
        If DRADEREX_SendReceive(sendBytes, getBytes, 50) Then
            Return DRADEREX_StringParse(getBytes)
        Else
            Return "error read SN"
        End If
    End Function

    ''' <summary>
    ''' Asks the instrument to load a block (the load step) and then reads it. For boxes 0 to 7 the
    ''' reply holds two bytes per channel from byte 3: the first byte has Off in bit 0, HighPass in
    ''' bits 1 to 3, line frequency in bit 4 and Notch in bit 5; the second has LowPass in bits 0 to
    ''' 2 and Gain in bits 3 to 5. Any box of 8 or more reads the globals byte instead.
    ''' </summary>
    Public Function DRADEREX_MSG_ReadFlashArray(ByVal box As Byte) As Boolean
        Dim sendBytes As Byte() = New Byte(3) {}
        Dim itemx As DataGridViewComboBoxCell
        Dim cbcx As DataGridViewComboBoxColumn
        Dim tempCHnum As Integer
        sendBytes(0) = &HB1
        sendBytes(1) = box
        sendBytes(2) = &H7F
        ' Only a starting size; the send helper replaces the array with one sized to the reply.
        Dim getBytes As Byte() = New Byte(((myAmp.glob.numBoxes * 32 * 2) + 2)) {}
        If DRADEREX_MSG_LoadFlashArray(box) Then
            If DRADEREX_SendReceive(sendBytes, getBytes, 1000) Then
                If box < 8 Then
                    ' Line frequency is read from the first channel's byte only; the other
                    ' channels carry the same bit.
                    myAmp.glob.lineFrequency = BinByte2num(getBytes(3), 4, 1)

                    For i As Integer = 0 To 32 - 1
                        ' Rows are appended, so tempCHnum must equal the current row count: the
                        ' grid has to be cleared and boxes read in order from 0.
                        tempCHnum = (box * 32) + i
                        ProgressBar.Value = i * 100 / 32

                        ChannelData.Rows.Add()
                        ChannelData.Rows(tempCHnum).Cells(0).Value = tempCHnum + 1
                        myAmp.chan(tempCHnum).ch = tempCHnum + 1
                        ' Example: first byte &H25 (binary 100101) gives Off 1, HighPass 2, line
                        ' frequency 0 and Notch 1.
                        myAmp.chan(tempCHnum).Off = BinByte2num(getBytes(i * 2 + 3), 0, 1)
                        ChannelData.Rows(tempCHnum).Cells(1).Value = Not CBool(myAmp.chan(tempCHnum).Off)
                        myAmp.chan(tempCHnum).HighPass = BinByte2num(getBytes(i * 2 + 3), 1, 3)
                        itemx = DirectCast(ChannelData.Rows(tempCHnum).Cells(2), DataGridViewComboBoxCell)
                        cbcx = DirectCast(ChannelData.Columns(2), DataGridViewComboBoxColumn)
                        itemx.Value = cbcx.Items(CInt(myAmp.chan(tempCHnum).HighPass))
                        myAmp.chan(tempCHnum).Notch = BinByte2num(getBytes(i * 2 + 3), 5, 1)
                        ChannelData.Rows(tempCHnum).Cells(3).Value = CBool(myAmp.chan(tempCHnum).Notch)
                        myAmp.chan(tempCHnum).LowPass = BinByte2num(getBytes((i * 2 + 4)), 0, 3)
                        itemx = DirectCast(ChannelData.Rows(tempCHnum).Cells(4), DataGridViewComboBoxCell)
                        cbcx = DirectCast(ChannelData.Columns(4), DataGridViewComboBoxColumn)
                        itemx.Value = cbcx.Items(CInt(myAmp.chan(tempCHnum).LowPass))
                        myAmp.chan(tempCHnum).Gain = BinByte2num(getBytes((i * 2 + 4)), 3, 3)
                        itemx = DirectCast(ChannelData.Rows(tempCHnum).Cells(5), DataGridViewComboBoxCell)
                        cbcx = DirectCast(ChannelData.Columns(5), DataGridViewComboBoxColumn)
                        itemx.Value = cbcx.Items(CInt(myAmp.chan(tempCHnum).Gain))
                    Next
                    Return True
                Else
                    ' Globals byte layout: bit 3 reference source, bit 2 calibration on, bits 0
                    ' and 1 calibration gain.
                    myAmp.glob.referenceSource = BinByte2num(getBytes(3), 3, 1)
                    myAmp.glob.CalOn = BinByte2num(getBytes(3), 2, 1)
                    myAmp.glob.CalGain = BinByte2num(getBytes(3), 0, 2)
                    Return True
                End If
            Else : Return False
            End If
        Else : Return False
        End If

    End Function

    ''' <summary>
    ''' Frame is the command, the block number, &amp;H7F and a trailing zero byte; success needs
    ''' reply byte 2 to be 194, within a 500 ms wait.
    ''' </summary>
    Private Function DRADEREX_MSG_LoadFlashArray(ByVal box As Byte) As Boolean
        Dim sendBytes As Byte() = New Byte(3) {}
        Dim getBytes As Byte() = New Byte(5) {}
        sendBytes(0) = &HB2
        sendBytes(2) = &H7F
        sendBytes(1) = box
        If DRADEREX_SendReceive(sendBytes, getBytes, 500) Then
            If getBytes.Length > 1 Then
                If getBytes(2) = 194 Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Packs one block from myAmp into the same bit layout the flash reader decodes, two bytes per
    ''' channel in bytes 2 to 65 with &amp;H7F at 66, or the single globals byte at 2 with &amp;H7F
    ''' at 3 for box 8. The whole 68-byte buffer is sent in both cases, and the device gets 10 s
    ''' before the reply is read.
    ''' </summary>
    Private Function DRADEREX_MSG_SaveFlashBlock(ByVal box As Byte) As Boolean
        Dim sendBytes As Byte() = New Byte(67) {}
        Dim getBytes As Byte() = New Byte(70) {}
        sendBytes(0) = &HB3
        sendBytes(1) = box
        If box < 8 Then
            ' Example: Notch 1, line frequency 0, HighPass 2 and Off 1 pack to &H20 Or &H04 Or
            ' &H01 = &H25; Gain 3 and LowPass 5 pack to &H18 Or &H05 = &H1D.
            For i As Integer = 0 To 31
                'byte 0
                sendBytes((i * 2) + 2) = (CByte(myAmp.chan(i + box * 32).Notch << 5) Or _
                                          CByte(myAmp.glob.lineFrequency << 4) Or _
                                          CByte(myAmp.chan(i + box * 32).HighPass << 1) Or _
                                          CByte(myAmp.chan(i + box * 32).Off))
                'byte1;
                sendBytes((i * 2) + 3) = (CByte(myAmp.chan(i + box * 32).Gain << 3) Or _
                                     CByte(myAmp.chan(i + box * 32).LowPass))
            Next
            sendBytes(66) = &H7F
        Else
            sendBytes(2) = (CByte(myAmp.glob.referenceSource << 3) Or _
                            CByte(myAmp.glob.CalOn << 2) Or _
                            myAmp.glob.CalGain)
            sendBytes(3) = &H7F
        End If
        If DRADEREX_SendReceive(sendBytes, getBytes, 10000) Then
            If getBytes.Length > 1 Then
                If getBytes(2) = 195 Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same box numbering and layout as SaveFlashBlock. Success only when reply byte 2 is 195; the
    ''' device gets 2 s.
    ''' </summary>
    Private Function DRADEREX_MSG_WriteChanBlock(ByVal box As Byte) As Boolean
        Dim sendBytes As Byte() = New Byte(67) {}
        Dim getBytes As Byte() = New Byte(70) {}
        ' Only this command byte and the shorter wait differ from the flash save; the packing
        ' below is identical.
        sendBytes(0) = &HB4
        sendBytes(1) = box
        If box < 8 Then
            For i As Integer = 0 To 31
                'byte 0
                sendBytes((i * 2) + 2) = (CByte(myAmp.chan(i + box * 32).Notch << 5) Or _
                                          CByte(myAmp.glob.lineFrequency << 4) Or _
                                          CByte(myAmp.chan(i + box * 32).HighPass << 1) Or _
                                          CByte(myAmp.chan(i + box * 32).Off))
                'byte1;
                sendBytes((i * 2) + 3) = (CByte(myAmp.chan(i + box * 32).Gain << 3) Or _
                                     CByte(myAmp.chan(i + box * 32).LowPass))
            Next
            sendBytes(66) = &H7F
        Else
            sendBytes(2) = (CByte(myAmp.glob.referenceSource << 3) Or _
                            CByte(myAmp.glob.CalOn << 2) Or _
                            myAmp.glob.CalGain)
            sendBytes(3) = &H7F
        End If
        If DRADEREX_SendReceive(sendBytes, getBytes, 2000) Then
            If getBytes.Length > 1 Then
                If getBytes(2) = 195 Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sends one channel's settings as ASCII text: the 0-based row index as two hex digits, then
    ''' each setting as a digit (value + 48, so gain 3 goes as "3"). The frame also carries the
    ''' current line frequency and reference source, which is why the reference and line handlers
    ''' reuse it. Success needs reply byte 2 to be 197.
    ''' </summary>
    Private Function DRADEREX_MSG_WriteChannelValues(ByVal row As Integer) As Boolean
        Dim sendBytes(10) As Byte
        Dim getBytes(10) As Byte
        Dim numParse(2) As Byte

        ' Example: row 10 becomes the characters "0A", stored as bytes 48 and 65.
        Num2bytes(numParse, row, 0, 2)

        sendBytes(0) = &HB5
        sendBytes(1) = numParse(0)
        sendBytes(2) = numParse(1)
        sendBytes(3) = CByte(myAmp.chan(row).Off + 48)
        sendBytes(4) = CByte(myAmp.chan(row).HighPass + 48)
        sendBytes(5) = CByte(myAmp.glob.lineFrequency + 48)
        sendBytes(6) = CByte(myAmp.chan(row).Notch + 48)
        sendBytes(7) = CByte(myAmp.glob.referenceSource + 48)
        sendBytes(8) = CByte(myAmp.chan(row).LowPass + 48)
        sendBytes(9) = CByte(myAmp.chan(row).Gain + 48)
        sendBytes(10) = &H7F

        If DRADEREX_SendReceive(sendBytes, getBytes, 50) Then
            If getBytes.Length > 1 Then
                If getBytes(2) = 197 Then
                    Return True
                Else : Return False
                End If
            Else : Return False
            End If
        Else : Return False
        End If
    End Function

    ''' <summary>
    ''' Frame is the command, the name's ASCII bytes, a zero and &amp;H7F; "Amp1" gives a 7-byte
    ''' frame and an empty name a 3-byte one. Characters outside ASCII are encoded as "?". Success
    ''' needs reply byte 2 to be 173.
    ''' </summary>
    Private Function DRADEREX_MSG_WriteInstrumentName(ByVal myname As String) As Boolean
        Dim sendBytes As Byte() = New Byte(19) {}
        Dim getBytes As Byte() = New Byte(19) {}
        Dim intbytes As Byte() = Encoding.ASCII.GetBytes(myname)
        ' Upper bound n + 2 for an n-character name gives n + 3 bytes: command, name, terminator
        ' and end marker.
        ReDim sendBytes(UBound(intbytes) + 3)
        sendBytes(0) = &HAC
        Array.Copy(intbytes, 0, sendBytes, 1, UBound(sendBytes) - 2)
        sendBytes(UBound(sendBytes) - 1) = 0
        sendBytes(UBound(sendBytes)) = &H7F
        If DRADEREX_SendReceive(sendBytes, getBytes, 50) Then
            If getBytes.Length > 1 Then
                If getBytes(2) = 173 Then
                    Return True
                Else : Return False
                End If
            Else : Return False
            End If
        Else : Return False
        End If
    End Function

    ''' <summary>
    ''' Same frame layout as the name write with its own command byte; success needs reply byte 2 to
    ''' be 175.
    ''' </summary>
    Private Function DRADEREX_MSG_WriteSerialNumber(ByVal serial As String) As Boolean
        Dim sendBytes As Byte() = New Byte(19) {}
        Dim getBytes As Byte() = New Byte(19) {}
        Dim intbytes As Byte() = Encoding.ASCII.GetBytes(serial)
        ReDim sendBytes(UBound(intbytes) + 3)
        sendBytes(0) = &HAE
        Array.Copy(intbytes, 0, sendBytes, 1, UBound(sendBytes) - 2)
        sendBytes(UBound(sendBytes) - 1) = 0
        sendBytes(UBound(sendBytes)) = &H7F
        If DRADEREX_SendReceive(sendBytes, getBytes, 50) Then
            If getBytes.Length > 1 Then
                If getBytes(2) = 175 Then
                    Return True
                Else : Return False
                End If
            Else : Return False
            End If
        Else : Return False
        End If
    End Function

    ''' <summary>
    ''' Sends the calibration on flag and gain as ASCII digits at bytes 3 and 4, leaving the other
    ''' payload bytes zero; success needs reply byte 2 to be 198.
    ''' </summary>
    Private Function DRADEREX_MSG_WriteCalValues() As Boolean
        Dim sendBytes(10) As Byte
        Dim getBytes(10) As Byte
        sendBytes(0) = &HB5
        sendBytes(3) = CByte(myAmp.glob.CalOn + 48)
        sendBytes(4) = CByte(myAmp.glob.CalGain + 48)
        sendBytes(10) = &H7F

        If DRADEREX_SendReceive(sendBytes, getBytes, 50) Then
            If getBytes.Length > 1 Then
                If getBytes(2) = 198 Then
                    Return True
                Else : Return False
                End If
            Else : Return False
            End If
        Else : Return False
        End If
    End Function

    ''' <summary>
    ''' The box count is sent as a raw byte, not as text; the device gets 5 s and must answer with
    ''' 199 in byte 2.
    ''' </summary>
    Private Function DRADEREX_MSG_WriteNumBoxes() As Boolean
        Dim sendBytes(3) As Byte
        Dim getBytes(6) As Byte
        sendBytes(0) = &HB7
        sendBytes(1) = myAmp.glob.numBoxes
        sendBytes(2) = &H7F
        If DRADEREX_SendReceive(sendBytes, getBytes, 5000) Then
            If getBytes.Length > 1 Then
                If getBytes(2) = 199 Then
                    Return True
                Else : Return False
                End If
            Else : Return False
            End If
        Else : Return False
        End If
    End Function
#End Region


#Region "Send Receive functions"

    ''' <summary>
    ''' Returns the 2-bit field number bitPosition (0 to 3) of a byte. For &amp;HE4 (binary
    ''' 11100100) positions 0 to 3 give 0, 1, 2 and 3.
    ''' </summary>
    Private Function getCustSet(ByVal mybyte As Byte, ByVal bitPosition As Integer) As Integer
        getCustSet = CType((mybyte And (3 << (bitPosition * 2))) >> bitPosition * 2, Byte)
    End Function

    ''' <summary>
    ''' Decodes a value whose low 7 mantissa bits are scaled by a power of ten: exponent bit 6 makes
    ''' the power negative and bits 0 to 5 give its size. Mantissa 5 with exponent 2 is 500 and
    ''' gives "500 Hz"; mantissa 15 with exponent 3 is 15000 and gives "15 kHz"; exponent &amp;H41
    ''' with mantissa 5 gives 0.5. The number is formatted in the current culture.
    ''' </summary>
    Private Function getConfigVal(ByVal mantissa As Byte, ByVal exponent As Byte, ByVal units As String) As String
        Dim tempbool As Boolean = (exponent And &H40) <> 0
        Dim tempdouble As Double
        If tempbool Then
            tempdouble = (mantissa And &H7F) * Math.Pow(10, ((exponent And &H3F) * -1))
        Else
            tempdouble = (mantissa And &H7F) * Math.Pow(10, (exponent And &H3F))
        End If
        If units = "Hz" Then
            If tempdouble > 999 Then
                tempdouble /= 1000
                Return Convert.ToString(tempdouble) + " kHz"
            Else
                Return Convert.ToString(tempdouble) + " " + units
            End If
        Else
            Return Convert.ToString(tempdouble) + " " + units
        End If
    End Function

    ''' <summary>
    ''' The send helper's buffer has one spare slot at the end, so Length - 2 is the last byte
    ''' received; both it and byte 0 must be &amp;H81. With 20 bytes received the array is 21 long,
    ''' index 19 is checked and bytes 3 to 17 are decoded as UTF-8.
    ''' </summary>
    Private Function DRADEREX_StringParse(ByVal byteArray() As Byte) As String
        Dim reply As String
        Dim myenc As New UTF8Encoding()
        If byteArray(0) = &H81 And byteArray(byteArray.Length - 2) = &H81 Then
            Dim parseBytes((byteArray.Length - 7)) As Byte
            Array.Copy(byteArray, 3, parseBytes, 0, (byteArray.Length - 6))
            reply = myenc.GetString(parseBytes)
            Return reply
        Else
            MsgBox("Incomplete read instrument Name")
            Return "error"
        End If
    End Function

    ''' <summary>
    ''' Writes the whole frame, waits the full delay through waitbar, then reads only the bytes
    ''' already available; there is no end-of-reply detection, so the delay has to cover the
    ''' instrument's response time. getBytes is replaced with an array whose upper bound is the byte
    ''' count, which leaves one zero byte after the reply. An unopened handle, short write, read
    ''' error or empty reply each show a message and return False.
    ''' </summary>
    Private Function DRADEREX_SendReceive(ByVal sendBytes() As Byte, ByRef getBytes() As Byte, Optional ByVal delay As Integer = 50) As Boolean
        Dim numBytesSent As UInteger
        Dim numBytesAvailable As UInteger
        If myFTDI.IsOpen Then
            ftStatus = myFTDI.Write(sendBytes, sendBytes.Length, numBytesSent)
            If ftStatus = FT_STATUS.FT_OK And numBytesSent = CType(sendBytes.Length, UInteger) Then
                waitbar(delay)
                ftStatus = myFTDI.GetRxBytesAvailable(numBytesAvailable)
                If ftStatus = FT_STATUS.FT_OK Then
                    ReDim getBytes(CType(numBytesAvailable, Integer))
                    ' numBytesSent is reused here as the read count.
                    ftStatus = myFTDI.Read(getBytes, numBytesAvailable, numBytesSent)
                    If (ftStatus <> FT_STATUS.FT_OK) Then
                        MsgBox("failed to read (error " & ftStatus.ToString() & " )")
                        Return False
                    Else
                        If numBytesAvailable = 0 Then
                            MsgBox("The Instrument did not send a reply")
                            Return False
                        Else
                            Return True
                        End If
                    End If
                Else
                    MsgBox("failed to get number of bytes (error " & ftStatus.ToString() & " )")
                    Return False
                End If
            Else
                MsgBox("failed to send / get data (error " & ftStatus.ToString() & " )")
                Return False
            End If
        Else
            MsgBox("Device not open")
            Return False
        End If
    End Function
#End Region


#Region "Change Range Functions"

    ''' <summary>
    ''' The grid reuses one combo editing control across edits, so the handler is removed before
    ''' being added to keep exactly one subscription.
    ''' </summary>
    Private Sub ChannelData_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles ChannelData.EditingControlShowing
        e.CellStyle.BackColor = Color.White
        Dim comboBox As ComboBox = DirectCast(e.Control, ComboBox)

        If (comboBox IsNot Nothing) Then
            RemoveHandler comboBox.SelectedIndexChanged, AddressOf ComboBox_SelectedIndexChanged
            AddHandler comboBox.SelectedIndexChanged, AddressOf ComboBox_SelectedIndexChanged

        End If
    End Sub

    ''' <summary>
    ''' Copies the new combo index into the channel field for the column being edited; the index
    ''' matches the stored value because the column items are in the same order as the hardware
    ''' table. Column 3 (notch) is a check box and is handled on click instead.
    ''' </summary>
    Private Sub ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim comboBox As ComboBox = DirectCast(sender, ComboBox)

        Dim colIndex As Integer = Me.ChannelData.CurrentCell.ColumnIndex
        Dim rowIndex As Integer = Me.ChannelData.CurrentCell.RowIndex
        Select Case colIndex
            Case 2
                myAmp.chan(rowIndex).HighPass = CByte(comboBox.SelectedIndex)
            Case 4
                myAmp.chan(rowIndex).LowPass = CByte(comboBox.SelectedIndex)
            Case 5
                myAmp.chan(rowIndex).Gain = CByte(comboBox.SelectedIndex)
        End Select
        DRADEREX_MSG_WriteChannelValues(rowIndex)
    End Sub

    ''' <summary>
    ''' The check box value has not changed yet when this runs, so the code reads the old value,
    ''' flips it itself and stores the matching flag: a checked enable cell turns the channel off
    ''' (Off = 1) and unchecks. Any content click in a data row then sends that row.
    ''' </summary>
    Private Sub ChannelData_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ChannelData.CellContentClick
        Dim colIndex As Integer = e.ColumnIndex
        Dim rowIndex As Integer = e.RowIndex
        If rowIndex > -1 Then
            If ChannelData.Columns(colIndex).Name = "Off" Then
                Dim mychecked As Boolean = CType(ChannelData.Rows(rowIndex).Cells(colIndex).Value, Boolean)
                If mychecked = True Then
                    myAmp.chan(rowIndex).Off = 1
                    Me.ChannelData.Rows(rowIndex).Cells(colIndex).Value = False
                Else
                    myAmp.chan(rowIndex).Off = 0
                    Me.ChannelData.Rows(rowIndex).Cells(colIndex).Value = True
                End If
            End If
            If ChannelData.Columns(colIndex).Name = "notch" Then
                Dim mychecked As Boolean = CType(ChannelData.Rows(rowIndex).Cells(colIndex).Value, Boolean)
                If mychecked = True Then
                    myAmp.chan(rowIndex).Notch = 0
                    Me.ChannelData.Rows(rowIndex).Cells(colIndex).Value = False
                Else
                    myAmp.chan(rowIndex).Notch = 1
                    Me.ChannelData.Rows(rowIndex).Cells(colIndex).Value = True
                End If
            End If
            DRADEREX_MSG_WriteChannelValues(rowIndex)
        End If
    End Sub
    ''' <summary>
    ''' Applies only the fields whose change box is ticked in the range dialog, either to the
    ''' selected rows or to rows nStart through nEnd (both ends included, used directly as row
    ''' indices). Each row is sent on its own with at least 50 ms of wait, so 64 rows take over
    ''' three seconds.
    ''' </summary>
    Private Sub changeRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeRange.Click
        If dlgRange.ShowDialog() = DialogResult.OK Then
            If dlgRange.rbSelected.Checked Then
                For Each row As DataGridViewRow In ChannelData.SelectedRows
                    Dim rowIndex As Integer = row.Index
                    If dlgRange.cngEnable.Checked Then
                        ' CByte(True) is 255, so the mask turns an unchecked enable box into Off =
                        ' 1; a checked box gives 0.
                        myAmp.chan(rowIndex).Off = CByte(Not dlgRange.ckEnable.Checked) And &H1
                        Me.ChannelData.Rows(rowIndex).Cells(1).Value = Not CBool(myAmp.chan(rowIndex).Off)
                    End If
                    If dlgRange.cngHP.Checked Then
                        myAmp.chan(rowIndex).HighPass = CByte(dlgRange.cbHP.SelectedIndex)
                        Dim itemx As DataGridViewComboBoxCell = DirectCast(ChannelData.Rows(rowIndex).Cells(2), DataGridViewComboBoxCell)
                        Dim cbcx As DataGridViewComboBoxColumn = DirectCast(ChannelData.Columns(2), DataGridViewComboBoxColumn)
                        itemx.Value = cbcx.Items(CInt(myAmp.chan(rowIndex).HighPass))
                    End If
                    If dlgRange.cngNotch.Checked Then
                        myAmp.chan(rowIndex).Notch = CByte(dlgRange.ckNotch.Checked) And &H1
                        Me.ChannelData.Rows(rowIndex).Cells(3).Value = CBool(myAmp.chan(rowIndex).Notch)
                    End If
                    If dlgRange.cngLP.Checked Then
                        myAmp.chan(rowIndex).LowPass = CByte(dlgRange.cbLP.SelectedIndex)
                        Dim itemx As DataGridViewComboBoxCell = DirectCast(ChannelData.Rows(rowIndex).Cells(4), DataGridViewComboBoxCell)
                        Dim cbcx As DataGridViewComboBoxColumn = DirectCast(ChannelData.Columns(4), DataGridViewComboBoxColumn)
                        itemx.Value = cbcx.Items(CInt(myAmp.chan(rowIndex).LowPass))
                    End If
                    If dlgRange.cngGain.Checked Then
                        myAmp.chan(rowIndex).Gain = CByte(dlgRange.cbGain.SelectedIndex)
                        Dim itemx As DataGridViewComboBoxCell = DirectCast(ChannelData.Rows(rowIndex).Cells(5), DataGridViewComboBoxCell)
                        Dim cbcx As DataGridViewComboBoxColumn = DirectCast(ChannelData.Columns(5), DataGridViewComboBoxColumn)
                        itemx.Value = cbcx.Items(CInt(myAmp.chan(rowIndex).Gain))
                    End If
                    DRADEREX_MSG_WriteChannelValues(rowIndex)
                Next
            Else
                Dim startrow As Integer = Convert.ToInt32(dlgRange.nStart.Value)
                Dim endrow As Integer = Convert.ToInt32(dlgRange.nEnd.Value)
                For rowIndex As Integer = startrow To endrow
                    If dlgRange.cngEnable.Checked Then
                        myAmp.chan(rowIndex).Off = CByte(Not dlgRange.ckEnable.Checked) And &H1
                        Me.ChannelData.Rows(rowIndex).Cells(1).Value = Not CBool(myAmp.chan(rowIndex).Off)
                    End If
                    If dlgRange.cngHP.Checked Then
                        myAmp.chan(rowIndex).HighPass = CByte(dlgRange.cbHP.SelectedIndex)
                        Dim itemx As DataGridViewComboBoxCell = DirectCast(ChannelData.Rows(rowIndex).Cells(2), DataGridViewComboBoxCell)
                        Dim cbcx As DataGridViewComboBoxColumn = DirectCast(ChannelData.Columns(2), DataGridViewComboBoxColumn)
                        itemx.Value = cbcx.Items(CInt(myAmp.chan(rowIndex).HighPass))
                    End If
                    If dlgRange.cngNotch.Checked Then
                        myAmp.chan(rowIndex).Notch = CByte(dlgRange.ckNotch.Checked) And &H1
                        Me.ChannelData.Rows(rowIndex).Cells(3).Value = CBool(myAmp.chan(rowIndex).Notch)
                    End If
                    If dlgRange.cngLP.Checked Then
                        myAmp.chan(rowIndex).LowPass = CByte(dlgRange.cbLP.SelectedIndex)
                        Dim itemx As DataGridViewComboBoxCell = DirectCast(ChannelData.Rows(rowIndex).Cells(4), DataGridViewComboBoxCell)
                        Dim cbcx As DataGridViewComboBoxColumn = DirectCast(ChannelData.Columns(4), DataGridViewComboBoxColumn)
                        itemx.Value = cbcx.Items(CInt(myAmp.chan(rowIndex).LowPass))
                    End If
                    If dlgRange.cngGain.Checked Then
                        myAmp.chan(rowIndex).Gain = CByte(dlgRange.cbGain.SelectedIndex)
                        Dim itemx As DataGridViewComboBoxCell = DirectCast(ChannelData.Rows(rowIndex).Cells(5), DataGridViewComboBoxCell)
                        Dim cbcx As DataGridViewComboBoxColumn = DirectCast(ChannelData.Columns(5), DataGridViewComboBoxColumn)
                        itemx.Value = cbcx.Items(CInt(myAmp.chan(rowIndex).Gain))
                    End If
                    DRADEREX_MSG_WriteChannelValues(rowIndex)
                Next

            End If
        End If
    End Sub
#End Region


#Region "Misc Functions"

    ''' <summary>
    ''' Busy-waits for the given milliseconds while calling Application.DoEvents, so the window
    ''' repaints and further events are processed during every device exchange. The bar is scaled to
    ''' 99 and capped at 100; at 25 ms into a 50 ms wait it shows 50.
    ''' </summary>
    Private Sub waitbar(ByVal interval As Integer)
        Dim sw As New Stopwatch()
        sw.Start()
        ProgressBar.Value = 0
        ProgressLabel.Visible = True
        ProgressBar.Visible = True
        ProgressLabel.Text = "Loading"
        StatusStrip1.Refresh()
        Do While sw.ElapsedMilliseconds < interval
            ProgressBar.Value = Math.Min(Convert.ToInt32(sw.ElapsedMilliseconds / CDbl(interval) * 99), 100)
            Application.DoEvents()
        Loop
        sw.Stop()
        ProgressLabel.Visible = False
        ProgressBar.Visible = False
    End Sub

    ''' <summary>
    ''' The cable is closed before the form, and again by the FormClosing handler.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        myFTDI.Close()
        Me.Close()
    End Sub

    Private Sub Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        myFTDI.Close()
    End Sub

    ''' <summary>
    ''' Parses pairs of hex digits into bytes after spaces are removed; "0AFF" gives &amp;H0A and
    ''' &amp;HFF. The even-length test is made on the string before spaces are removed.
    ''' </summary>
    Friend Shared Function HexToByte(ByVal msg As String) As Byte()
        Dim v As String
        ' Remove any spaces from the string.
        If (msg.Length Mod 2) = 0 Then
            v = msg
            v = msg.Replace(" ", "")
            ' Create a byte array the length of the
            ' divided by 2 (Hex is 2 characters in length).
            Dim comBuffer As Byte() = New Byte(CInt(v.Length / 2 - 1)) {}
            For index As Integer = 0 To v.Length - 1 Step 2
                comBuffer(CInt(index / 2)) = Convert.ToByte(v.Substring(index, 2), 16)
            Next
            Return comBuffer
        Else
            v = "Invalid format"
        End If
    End Function

    ''' <summary>
    ''' Each byte becomes two uppercase hex digits followed by a space; {10, 255} gives "0A FF "
    ''' with a trailing space.
    ''' </summary>
    Friend Shared Function ByteToHex(ByVal comByte As Byte()) As String
        ' Create a new StringBuilder object.
        Dim builder As New System.Text.StringBuilder(comByte.Length * 3)
        ' Loop through each byte in the array.
        For Each data As Byte In comByte
            builder.Append(Convert.ToString(data, 16).PadLeft(2, "0"c).PadRight(3, " "c))
            ' Use PadLeft to add 0 and PadRight to add a space.
        Next
        Return builder.ToString().ToUpper()
    End Function
#End Region


#Region "Conversion functions"

    ''' <summary>
    ''' Returns a field of 1, 2 or 3 bits starting at bit start; any length other than 1 or 2 is
    ''' treated as 3. Example: &amp;H1D with start 3 and length 3 gives (&amp;H1D And &amp;H38)
    ''' &gt;&gt; 3 = 3.
    ''' </summary>
    Private Function BinByte2num(ByVal myByte As Byte, ByVal start As Byte, ByVal length As Byte) As Byte
        If length = 1 Then
            Return ((myByte And CByte(Math.Pow(2, start))) >> CByte(start And 7))
        ElseIf length = 2 Then
            Return ((myByte And CByte(3 << start)) >> CByte(start And 7))
        Else
            Return ((myByte And CByte(7 << start)) >> CByte(start And 7))
        End If

    End Function
    ''' <summary>
    ''' Reads two or four ASCII hex characters from start; if that byte is 0 it reads from start +
    ''' 64 instead, and if both are 0 it reports and returns 99999. Bytes "1" and "F" give 31.
    ''' </summary>
    Friend Shared Function Bytes2num(ByRef BYTEarray() As Byte, ByVal start As Short, Optional ByVal length As Short = 2) As Integer
        Dim mytempstring As String = String.Empty
        If BYTEarray(start) <> 0 Then
            If length = 4 Then
                mytempstring = Chr(BYTEarray(start)) & Chr(BYTEarray(start + 1)) & Chr(BYTEarray(start + 2)) & Chr(BYTEarray(start + 3))
                Return Convert.ToInt32(mytempstring, 16)
            Else
                mytempstring = Chr(BYTEarray(start)) & Chr(BYTEarray(start + 1))
                Return Convert.ToInt32(mytempstring, 16)
            End If
        ElseIf BYTEarray(start + 64) <> 0 Then
            If length = 4 Then
                mytempstring = Chr(BYTEarray(start + 64)) & Chr(BYTEarray(start + 65)) & Chr(BYTEarray(start + 66)) & Chr(BYTEarray(start + 67))
                Return Convert.ToInt32(mytempstring, 16)
            Else
                mytempstring = Chr(BYTEarray(start + 64)) & Chr(BYTEarray(start + 65))
                Return Convert.ToInt32(mytempstring, 16)
            End If
        Else
            MsgBox("error in Bytes2num")
            Return 99999
        End If
    End Function

    ''' <summary>
    ''' Writes a number as ASCII hex digits, zero-padded to two or four: 10 with two bytes gives
    ''' "0A" (48, 65), and 300 with four gives "012C". The array must have room from start for the
    ''' requested count.
    ''' </summary>
    Friend Shared Sub Num2bytes(ByRef retarray() As Byte, ByVal number As Integer, ByVal start As Short, Optional ByVal bytes As Short = 2)
        Dim a As Short
        Dim tc As String
        tc = Hex(number)
        If bytes = 2 And number < 16 Then
            tc = "0" & tc
        ElseIf bytes = 4 Then
            If number < 16 Then
                tc = "000" & tc
            ElseIf number < 256 Then
                tc = "00" & tc
            ElseIf number < 4096 Then
                tc = "0" & tc
            End If
        End If

        For a = 1 To bytes Step 1
            retarray(a + start - 1) = Asc(Mid(tc, a, 1))  ' parse at each byte and convert to integer
        Next

    End Sub
    ''' <summary>
    ''' Bit numbers 0 to 7; SetBit(&amp;H01, 3) gives &amp;H09.
    ''' </summary>
    Public Function SetBit(ByVal InByte As Byte, ByVal Bit As Byte) As Byte
        Return InByte Or CByte(2 ^ Bit)
    End Function

    Public Function ClearBit(ByVal InByte As Byte, ByVal Bit As Byte) As Byte
        Return InByte And Not CByte(2 ^ Bit)
    End Function

    Public Function IsBitSet(ByVal InByte As Byte, ByVal Bit As Byte) As Boolean
        Return (InByte And CByte(2 ^ Bit)) > 0
    End Function

    Public Function ToggleBit(ByVal InByte As Byte, ByVal Bit As Byte) As Byte
        Return InByte Xor CByte(2 ^ Bit)
    End Function
#End Region


#Region "Reference Settings"
    ''' <summary>
    ''' Reads the GND button rather than the sender. Only row 0 is sent, which is enough to pass the
    ''' reference source because it rides in every per-channel frame.
    ''' </summary>
    Private Sub rbRefHS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbRefHS.CheckedChanged
        If rbRefGND.Checked Then
            myAmp.glob.referenceSource = 0
        Else
            myAmp.glob.referenceSource = 1
        End If
        If connected Then DRADEREX_MSG_WriteChannelValues(0)
    End Sub
#End Region

#Region "Line Freq Settings"

    ''' <summary>
    ''' Line frequency travels in each per-channel frame, so every channel is re-sent, with the
    ''' panels disabled meanwhile. With one box the bar reaches 31 / 31 * 99 = 99 on the last row.
    ''' </summary>
    Private Sub rb50Hz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb50Hz.CheckedChanged
        If rb50Hz.Checked Then
            myAmp.glob.lineFrequency = 1
        Else
            myAmp.glob.lineFrequency = 0
        End If
        Panel1.Enabled = False
        Panel2.Enabled = False
        ProgressBar.Value = 0
        ProgressLabel.Visible = True
        ProgressBar.Visible = True
        ProgressLabel.Text = "Updateing"
        StatusStrip1.Refresh()
        For i As Integer = 0 To myAmp.glob.numBoxes * 32 - 1
            If connected Then
                DRADEREX_MSG_WriteChannelValues(i)
                ProgressBar.Value = CInt(CDbl(i) / CDbl(myAmp.glob.numBoxes * 32 - 1) * 99)
            End If
        Next
        Panel1.Enabled = True
        Panel2.Enabled = True
    End Sub
#End Region

#Region "Calibration Signal"

    Private Sub rbCalOFF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCalOFF.CheckedChanged
        If rbCalOFF.Checked Then
            myAmp.glob.CalOn = 0
        Else
            myAmp.glob.CalOn = 1
        End If
        ' Runs when either calibration button changes, since switching one unchecks the other.
        If connected Then DRADEREX_MSG_WriteCalValues()
    End Sub

    Private Sub cbCalSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCalSize.SelectedIndexChanged
        myAmp.glob.CalGain = CByte(cbCalSize.SelectedIndex)
        If connected Then DRADEREX_MSG_WriteCalValues()
    End Sub

#End Region

    ''' <summary>
    ''' Writes the instrument name and serial to the instrument, then puts the new serial into the
    ''' cable's EEPROM, cycles the USB port and rebuilds the device list. Only FT_EXCEPTION is
    ''' caught around the EEPROM write; a failed write restores the selection handler and stops
    ''' before the port is cycled.
    ''' </summary>
    Private Sub mnuSetupParams_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetupParams.Click
        Dim ex As FT_EXCEPTION
        Dim retries As Integer = 0
        If dlgSetup.ShowDialog() = DialogResult.OK Then
            myEEinfo.SerialNumber = dlgSetup.txtFsn.Text
            DRADEREX_MSG_WriteInstrumentName(dlgSetup.txtInstrName.Text)
            DRADEREX_MSG_WriteSerialNumber(dlgSetup.txtFsn.Text)
            RemoveHandler cbInstruments.SelectedIndexChanged, AddressOf cbInstruments_SelectedIndexChanged
            Try
                ftStatus = myFTDI.WriteFT232BEEPROM(myEEinfo)
            Catch ex
                MsgBox("Exception thrown when calling write eeprom")
                ftStatus = FT_STATUS.FT_OTHER_ERROR
            End Try
            If (ftStatus <> FT_STATUS.FT_OK) Then
                MsgBox("frailed to wrte device eeprom")
                AddHandler cbInstruments.SelectedIndexChanged, AddressOf cbInstruments_SelectedIndexChanged
                Exit Sub
            End If
            ' CyclePort makes the cable re-enumerate, so the grid, device list and connected state
            ' are reset and the instrument must be selected again.
            ftStatus = myFTDI.CyclePort()
            connected = False
            deviceCount = 0
            cbInstruments.Text = ""
            cbInstruments.Items.Clear()
            ChannelData.Rows.Clear()
            ChannelData.Enabled = False
            groupRef.Visible = False
            groupLine.Visible = False
            ' Up to three tries at 500 ms each for the device to open at its old location; if all
            ' fail, no instrument is chosen before the list is rebuilt.
            Do
                ftStatus = myFTDI.OpenByLocation(myDevList(activeDevice).LocId)
                Thread.Sleep(500)
                retries += 1
            Loop While (ftStatus <> FT_STATUS.FT_OK) And (retries < 3)
            If (ftStatus <> FT_STATUS.FT_OK) Then activeDevice = -1

            ' The probe handle is closed again before Get_Devices rebuilds the list.
            myFTDI.Close()
            Try
                Get_Devices()
            Catch ex2 As Exception
                MsgBox(ex2.ToString)
            End Try
            AddHandler cbInstruments.SelectedIndexChanged, AddressOf cbInstruments_SelectedIndexChanged
        End If
    End Sub

    ''' <summary>
    ''' Reads the open cable's EEPROM into myEEinfo, so that a later WriteFT232BEEPROM keeps every field
    ''' it does not set, and shows it in the current-settings labels of FTDISetup and dlgSetup.
    ''' </summary>
    Friend Shared Sub ShowEEPROM(ByVal frm As Form)
        Dim devType As FT_DEVICE
        myFTDI.GetDeviceType(devType)
        ftStatus = myFTDI.ReadFT232BEEPROM(myEEinfo)
        If (ftStatus <> FT_STATUS.FT_OK) Then
            MsgBox("failed to read device eeprom (error " & ftStatus.ToString() & ")")
        End If
        frm.Controls("lbDevice").Text = "Device: " & devType.ToString()
        frm.Controls("lbVendor").Text = "Vendor ID: " & Hex(myEEinfo.VendorID)
        frm.Controls("lbProd").Text = "Product ID: " & Hex(myEEinfo.ProductID)
        frm.Controls("lbManufact").Text = "Manufacturer: " & myEEinfo.Manufacturer
        frm.Controls("lbManufactID").Text = "Manufacturer ID: " & myEEinfo.ManufacturerID
        frm.Controls("lbDescr").Text = "Description: " & myEEinfo.Description
        frm.Controls("lbSerNum").Text = "Ser Num: " & myEEinfo.SerialNumber
        frm.Controls("lbMaxPow").Text = "Max Power: " & myEEinfo.MaxPower & " mA"
        frm.Controls("lbSelf").Text = "Self Powered: " & myEEinfo.SelfPowered
        frm.Controls("lbRemote").Text = "Remote Wakeup: " & myEEinfo.RemoteWakeup
    End Sub

    ''' <summary>
    ''' Same re-enumeration as the setup path without the EEPROM write: cycle the port, reset the
    ''' view, retry opening the last cable at its location up to three times, then rebuild the
    ''' device list.
    ''' </summary>
    Private Sub mnuUSBRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUSBRefresh.Click
        Dim retries As Integer = 0
        mnuSaveToFlash.Enabled = False
        ftStatus = myFTDI.CyclePort()
        connected = False
        deviceCount = 0
        cbInstruments.Text = ""
        cbInstruments.Items.Clear()
        ChannelData.Rows.Clear()
        ChannelData.Enabled = False
        groupRef.Visible = False
        groupLine.Visible = False
        If activeDevice = -1 Then
            Try
                Get_Devices()
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        Else
            Do
                ftStatus = myFTDI.OpenByLocation(myDevList(activeDevice).LocId)
                Thread.Sleep(500)
                retries += 1
            Loop While (ftStatus <> FT_STATUS.FT_OK) And (retries < 3)
            If (ftStatus <> FT_STATUS.FT_OK) Then
                activeDevice = -1
                ' A cable that does not reopen also loses its selection in the combo box.
                cbInstruments.SelectedIndex = -1
            End If
            myFTDI.Close()
            Try
                Get_Devices()
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows and enables the setup menu together, or hides and disables it together.
    ''' </summary>
    Private Sub btnToolEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToolEnable.Click
        If mnuSetupParams.Enabled Then
            mnuSetupParams.Visible = False
            mnuSetupParams.Enabled = False
        Else
            mnuSetupParams.Enabled = True
            mnuSetupParams.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' The new count goes to the instrument first; only on its acknowledgement is the channel array
    ''' resized (existing entries kept) and everything reloaded through FillGrid.
    ''' </summary>
    Private Sub mnuNumBoxes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNumBoxes.Click
        If dlgNumInstruments.ShowDialog() = DialogResult.OK Then
            myAmp.glob.numBoxes = Convert.ToByte(dlgNumInstruments.nBoxes.Value)
            If DRADEREX_MSG_WriteNumBoxes() Then
                ChannelData.Rows.Clear()
                ReDim Preserve myAmp.chan(myAmp.glob.numBoxes * 32 - 1)
                FillGrid()
            Else
                MsgBox("Try again, no response from instrument")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Saves boxes 0 to numBoxes - 1 and then the globals block 8. Each call waits its full 10 s,
    ''' so two boxes take about 30 s.
    ''' </summary>
    Private Sub mnuSaveToFlash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveToFlash.Click
        For i As Integer = 0 To myAmp.glob.numBoxes - 1
            DRADEREX_MSG_SaveFlashBlock(CByte(i))
        Next
        DRADEREX_MSG_SaveFlashBlock(8)
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim px, py As Integer
        ' Centres the box horizontally and places it a little above the vertical centre by
        ' dividing the height by 2.2 instead of 2.
        px = CInt(Me.Location.X + Me.Width / 2 - AboutBox1.Width / 2)
        py = CInt(Me.Location.Y + Me.Height / 2.2 - AboutBox1.Height / 2)

        AboutBox1.StartPosition = FormStartPosition.Manual
        AboutBox1.Location = New Point(px, py)

        AboutBox1.Show()
        AboutBox1.BringToFront()
    End Sub

End Class
