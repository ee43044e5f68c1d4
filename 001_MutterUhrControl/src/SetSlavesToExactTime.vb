''' <summary>
''' A dialog where the user picks an hour and minute, sees that time previewed on a clock control,
''' and closes with OK or Cancel.
''' </summary>
Public Class SetSlavesToExactTime

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The caller gets this value as the ShowDialog result.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub SetSlavesToExactTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shows the starting up-down values on the clock: today's date with zero seconds, so hour
        ' 7 and minute 45 give 07:45:00.
        SetSlavesToExactTimeStationClockControl.Time = New Date(Now.Year, Now.Month, Now.Day, Convert.ToInt32(HourSetSlaveExactNumericUpDown.Value), Convert.ToInt32(MinuteSetSlaveExactNumericUpDown.Value), 0)
    End Sub

    Private Sub HourSetSlaveExactNumericUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HourSetSlaveExactNumericUpDown.ValueChanged
        ' Both up-downs are read on each change, so the clock always shows the current pair. Hours
        ' outside 0–23 or minutes outside 0–59 would make the Date constructor throw.
        SetSlavesToExactTimeStationClockControl.Time = New Date(Now.Year, Now.Month, Now.Day, Convert.ToInt32(HourSetSlaveExactNumericUpDown.Value), Convert.ToInt32(MinuteSetSlaveExactNumericUpDown.Value), 0)
    End Sub

    Private Sub MinuteSetSlaveExactNumericUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinuteSetSlaveExactNumericUpDown.ValueChanged
        SetSlavesToExactTimeStationClockControl.Time = New Date(Now.Year, Now.Month, Now.Day, Convert.ToInt32(HourSetSlaveExactNumericUpDown.Value), Convert.ToInt32(MinuteSetSlaveExactNumericUpDown.Value), 0)
    End Sub
End Class
