''' <summary>
''' Setup dialog that fills its firmware, instrument name and serial number boxes from
''' Main.myAmp.glob when it loads, after Main.ShowEEPROM has worked on the form; OK and Cancel set
''' the matching DialogResult and close.
''' </summary>
Public Class dlgSetup
    Public Sub New()
        InitializeComponent()
        AddHandler Load, AddressOf dlgSetup_Load
    End Sub

    ''' <summary>
    ''' OK sends txtInstrName and txtFsn, so they start from what the connect read.
    ''' </summary>
    Private Sub dlgSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' This runs before the three assignments below, so any values it writes into those boxes
        ' are replaced by the glob fields.
        Main.ShowEEPROM(Me)
        txtFirm.Text = Main.myAmp.glob.firmwareVer
        txtInstrName.Text = Main.myAmp.glob.instrumentName
        txtFsn.Text = Main.myAmp.glob.serialNumber
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles OK_Button.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
