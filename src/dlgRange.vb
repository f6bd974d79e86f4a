''' <summary>
''' Dialog for applying one change across many rows: the user picks either a numeric start-stop span
''' or the selected option, ticks which settings to change, and picks values from lists copied from
''' the main grid's combo columns. The span's upper limit is set on load from
''' Main.myAmp.glob.numBoxes. The two numeric boxes' handlers keep start below stop, each correcting
''' the other. OK and Cancel only set DialogResult and close, so the caller reads the controls
''' afterwards.
''' </summary>
Public Class dlgRange

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Range_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dgvItem As DataGridViewComboBoxColumn
        ' The top index is boxes times 32 minus one because counting starts at 0, so 2 boxes let
        ' nEnd reach 63.
        nEnd.Maximum = (Main.myAmp.glob.numBoxes * 32) - 1

        rbRange.Select()

        ' Each list is cleared before filling, so a reloaded form holds no duplicates; columns 2,
        ' 4 and 5 must be combo columns or this assignment fails.
        dgvItem = Main.ChannelData.Columns(2)
        cbHP.Items.Clear()
        For Each tmp In dgvItem.Items
            cbHP.Items.Add(tmp)
        Next

        dgvItem = Main.ChannelData.Columns(4)
        cbLP.Items.Clear()
        For Each tmp In dgvItem.Items
            cbLP.Items.Add(tmp)
        Next

        dgvItem = Main.ChannelData.Columns(5)
        cbGain.Items.Clear()
        For Each tmp In dgvItem.Items
            cbGain.Items.Add(tmp)
        Next

    End Sub

    Private Sub cngAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cngAll.CheckedChanged
        ' Unchecking cngAll also clears all five boxes, so any ones ticked singly are lost.
        If cngAll.CheckState = CheckState.Checked Then
            cngEnable.CheckState = CheckState.Checked
            cngGain.CheckState = CheckState.Checked
            cngHP.CheckState = CheckState.Checked
            cngLP.CheckState = CheckState.Checked
            cngNotch.CheckState = CheckState.Checked
        Else
            cngEnable.CheckState = CheckState.Unchecked
            cngGain.CheckState = CheckState.Unchecked
            cngHP.CheckState = CheckState.Unchecked
            cngLP.CheckState = CheckState.Unchecked
            cngNotch.CheckState = CheckState.Unchecked

        End If

    End Sub

    Private Sub rbRange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbRange.CheckedChanged
        ' Shows the span inputs, which only the range option uses.
        lbStart.Visible = True
        lbStop.Visible = True
        nStart.Visible = True
        nEnd.Visible = True
    End Sub

    Private Sub rbSelected_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSelected.CheckedChanged
        lbStart.Visible = False
        lbStop.Visible = False
        nStart.Visible = False
        nEnd.Visible = False
    End Sub

    ''' <summary>
    ''' Keeps Start at or below Stop by nudging Stop one past Start, but not past the last channel.
    ''' Stop 5 with Start raised to 7 becomes 8, which leaves the other handler nothing to undo.
    ''' </summary>
    Private Sub nStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nStart.ValueChanged
        If nEnd.Value < nStart.Value Then
            nEnd.Value = Math.Min(nStart.Value + 1, nEnd.Maximum)
        End If
    End Sub

    Private Sub nEnd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nEnd.ValueChanged
        ' Pulls Start to one below Stop: Start 10 with Stop lowered to 6 becomes 5, which nStart's
        ' handler then leaves alone.
        If nStart.Value > nEnd.Value Then
            nStart.Value = nEnd.Value - 1
        End If
    End Sub
End Class
