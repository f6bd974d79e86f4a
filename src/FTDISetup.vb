''' <summary>
''' Edits an FTDI device's EEPROM strings and product ID in a dialog that works on Main's shared
''' myEEinfo, myFTDI and ftStatus. On load, Main.ShowEEPROM fills the fields; the write button
''' copies them back into myEEinfo and writes the EEPROM. Every way of closing sets Main.Enabled to
''' True.
''' </summary>
Public Class FTDISetup

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf FTDISetup_Load
    End Sub

    Private Sub FTDISetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Main.ShowEEPROM(Me)
    End Sub

    Private Sub btnEEProm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEEProm.Click

        Main.myEEinfo.Description = txtDescr.Text
        Main.myEEinfo.Manufacturer = txtManufact.Text
        Dim myProd As UInt16
        ' Parses hex, so "DA6A" becomes 55914. Empty or non-hex text, or a value above FFFF, writes
        ' nothing and leaves the window open to correct it.
        Try
            myProd = Convert.ToUInt16(txtProdID.Text, 16)
        Catch ex As Exception
            MsgBox("Product ID must be hex, 0 to FFFF")
            Exit Sub
        End Try
        Main.myEEinfo.ProductID = myProd
        Main.myEEinfo.SerialNumber = txtFsn.Text
        Try
            ' A thrown FT_EXCEPTION or a returned status other than FT_OK both lead to the failure
            ' message below.
            Main.ftStatus = Main.myFTDI.WriteFT232BEEPROM(Main.myEEinfo)

        Catch ex As FTD2XX_NET.FTDI.FT_EXCEPTION
            MsgBox("Exception thrown when calling write eeprom")
            ' Forcing a non-OK status makes the check below also report a thrown write.
            Main.ftStatus = FTD2XX_NET.FTDI.FT_STATUS.FT_OTHER_ERROR
        End Try

        If (Main.ftStatus <> FTD2XX_NET.FTDI.FT_STATUS.FT_OK) Then
            MsgBox("frailed to wrte device eeprom")
        End If
        ' The form closes whether or not the write succeeded.
        Main.Enabled = True
        Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Main.Enabled = True
        Close()

    End Sub

    ''' <summary>
    ''' Also covers closing from the title bar.
    ''' </summary>
    Private Sub FTDISetup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Main.Enabled = True

    End Sub


End Class
