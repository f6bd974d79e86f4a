Public Class dlgSetup
    Public Sub New()
        InitializeComponent()
        AddHandler Load, AddressOf dlgSetup_Load
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Setting DialogResult ends ShowDialog with OK; Close also dismisses the form when it is
        ' shown modelessly.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
