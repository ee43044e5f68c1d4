''' <summary>
''' Lets the user pick an hour and minute with two numeric spinners and shows that time on a clock
''' control. The load handler and both spinner handlers rebuild the same DateTime, so the clock
''' follows whichever spinner changes.
''' </summary>
Public Class SetMasterToTimeOnSlaves

    ''' <summary>
    ''' DialogResult is set before closing, so a caller that showed the dialog modally can tell
    ''' which button ended it.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub SetMasterToTimeOnSlaves_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Takes today's date and zeroes the seconds, so hour 14 and minute 5 give today at
        ' 14:05:00; an hour above 23 or a minute above 59 would make the DateTime constructor
        ' throw.
        Me.SetMasterFromSlaveStationClockControl.Time = New DateTime(Now.Year, Now.Month, Now.Day, Convert.ToInt32(Me.HourSetMasterNumericUpDown.Value), Convert.ToInt32(Me.MinuteSetMasterNumericUpDown.Value), 0)
    End Sub

    Private Sub HourSetMasterNumericUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HourSetMasterNumericUpDown.ValueChanged
        Me.SetMasterFromSlaveStationClockControl.Time = New DateTime(Now.Year, Now.Month, Now.Day, Convert.ToInt32(Me.HourSetMasterNumericUpDown.Value), Convert.ToInt32(Me.MinuteSetMasterNumericUpDown.Value), 0)
    End Sub

    Private Sub MinuteSetMasterNumericUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinuteSetMasterNumericUpDown.ValueChanged
        ' Both spinners are read again, not only the changed one, so the shown time always pairs
        ' the current hour with the current minute.
        Me.SetMasterFromSlaveStationClockControl.Time = New DateTime(Now.Year, Now.Month, Now.Day, Convert.ToInt32(Me.HourSetMasterNumericUpDown.Value), Convert.ToInt32(Me.MinuteSetMasterNumericUpDown.Value), 0)
    End Sub
End Class
