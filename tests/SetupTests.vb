''' <summary>
''' The service dialog and the first programming of a blank cable.
''' </summary>
Public Class SetupTests

    <Fact>
    Public Sub FtdiSetupProgramsABlankCableAtStart()
        Ui.Run(Sub()
                   Dim blank As New SimulatedCable("DLP-USB232M", "FT000001")
                   ' A cable described as DLP-USB232M counts as blank and carries product id 6001;
                   ' MaxPower 90 differs from the constructor's 100, so the end checks show
                   ' programming keeps fields it does not edit.
                   blank.Eeprom.MaxPower = 90
                   Restart(Model4000Cable(), blank)
                   Dim listed As String() = Nothing
                   Start(Sub(window)
                             Dim setup As FTDISetup = Program.Forms.FTDISetup
                             Assert.True(setup.Visible And Not window.Enabled)
                             Assert.Equal({"Description: DLP-USB232M", "Ser Num: FT000001", "Product ID: 6001"},
                                          {setup.lbDescr.Text, setup.lbSerNum.Text, setup.lbProd.Text})
                             ' An empty product id is refused with a message, leaving the dialog
                             ' up, the main window disabled and the EEPROM unwritten.
                             setup.txtProdID.Text = ""
                             setup.btnEEProm.PerformClick()
                             Assert.True(setup.Visible And Not window.Enabled)
                             Assert.Equal({"Product ID must be hex, 0 to FFFF"}, Messages)
                             Assert.Equal("DLP-USB232M", blank.Eeprom.Description)
                             setup.txtProdID.Text = "DA6A"
                             setup.txtFsn.Text = "PN400777"
                             setup.btnEEProm.PerformClick()
                             ' A valid id and serial write the EEPROM and hand input back to the
                             ' main window.
                             Assert.True(window.Enabled And TakesInput(window))
                             window.mnuUSBRefresh.PerformClick()
                             ' A cable lists its new serial only after its port is cycled, so
                             ' PN400777 next to PN400001 shows that happened.
                             listed = window.cbInstruments.Items.Cast(Of String)().ToArray()
                         End Sub)

                   Assert.Equal({"PN400001", "PN400777"}, listed)
                   ' Description and manufacturer become those of a programmed cable, while
                   ' product id DA6A, vendor id &H403 and MaxPower 90 carry over.
                   Assert.Equal({"Model 4000 MultiRecord", "PelraNo", "PN400777"},
                                {blank.Eeprom.Description, blank.Eeprom.Manufacturer, blank.Eeprom.SerialNumber})
                   Assert.Equal(&HDA6A, CInt(blank.Eeprom.ProductID))
                   Assert.Equal(90, CInt(blank.Eeprom.MaxPower))
                   Assert.Equal(&H403, CInt(blank.Eeprom.VendorID))
               End Sub)
    End Sub

    <Fact>
    Public Sub FtdiSetupCancelledOrClosedWritesNothing()
        Ui.Run(Sub()
                   Dim blank As New SimulatedCable("DLP-USB232M", "FT000001")
                   Restart(blank)
                   Start(Sub(window)
                             ' Cancel gives the window back, but a refresh still finds the blank
                             ' cable and shows the setup again, disabling the window until it is
                             ' closed.
                             Program.Forms.FTDISetup.btnCancel.PerformClick()
                             Assert.True(window.Enabled And TakesInput(window))
                             window.mnuUSBRefresh.PerformClick()
                             Assert.False(window.Enabled)
                             Program.Forms.FTDISetup.Close()
                             Assert.True(window.Enabled)
                         End Sub)

                   ' Neither cancelling nor closing changed description, serial or manufacturer.
                   Assert.Equal({"DLP-USB232M", "FT000001", "FTDI"}, {blank.Eeprom.Description, blank.Eeprom.SerialNumber, blank.Eeprom.Manufacturer})
               End Sub)
    End Sub

    <Fact>
    Public Sub SetupParamsWritesNameAndSerial()
        Ui.Run(Sub()
                   Dim cable As SimulatedCable = Model4000Cable()
                   Dim window As Main = Connect(cable)
                   Dim shown As String() = Nothing
                   Answer(Sub(dialog)
                              Dim setup As dlgSetup = DirectCast(dialog, dlgSetup)
                              shown = {setup.lbSerNum.Text, setup.lbManufact.Text, setup.txtFirm.Text, setup.txtInstrName.Text, setup.txtFsn.Text}
                              setup.txtInstrName.Text = "Lab Amp 2"
                              setup.txtFsn.Text = "PN400900"
                              setup.OK_Button.PerformClick()
                          End Sub)
                   window.btnToolEnable.PerformClick()
                   ' The setup menu item can only be used once btnToolEnable has made it enabled
                   ' and available.
                   Assert.True(window.mnuSetupParams.Enabled And window.mnuSetupParams.Available)
                   window.mnuSetupParams.PerformClick()

                   ' The dialog shows serial and manufacturer from the cable's EEPROM and the
                   ' firmware, name and serial the instrument answers.
                   Assert.Equal({"Ser Num: PN400001", "Manufacturer: PelraNo", "4000 v1.07", "Model 4000", "PN400001"}, shown)
                   Assert.Equal({"Lab Amp 2", "PN400900"}, {cable.Instrument.InstrumentName, cable.Instrument.SerialNumber})
                   ' The listed serial changes only when the port is cycled, so the setup cycled
                   ' the cable and found it again under PN400900.
                   Assert.Equal({"PN400900", "PN400900"}, {cable.Eeprom.SerialNumber, cable.SerialNumber})
                   Assert.Equal({"PN400900"}, window.cbInstruments.Items.Cast(Of String)())

                   ' The cable does not come back at its location after the next setup.
                   window.cbInstruments.SelectedIndex = 0
                   ' Once removed from Attached, the cable cannot be found when this second setup
                   ' cycles it.
                   SimulatedCable.Attached.Remove(cable)
                   Answer(Sub(dialog) DirectCast(dialog, dlgSetup).OK_Button.PerformClick())
                   ' The timer would put the cable back after five seconds, but disposing it at
                   ' End Using cancels a callback not yet started, so it returns only if the setup
                   ' is still waiting by then.
                   Using comesBackLate As New Threading.Timer(Sub(state) SimulatedCable.Attached.Add(cable), Nothing, 5000, Threading.Timeout.Infinite)
                       window.mnuSetupParams.PerformClick()
                   End Using
                   ' The list ends empty, and a later refresh with no cable attached raises no
                   ' message.
                   Assert.Empty(window.cbInstruments.Items)
                   window.mnuUSBRefresh.PerformClick()
                   Assert.Empty(Messages)
               End Sub)
    End Sub
End Class
