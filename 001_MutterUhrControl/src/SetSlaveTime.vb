''' <summary>
''' Dialog for picking a time. The analogue preview follows the hour (0 to 23) and minute (0 to 59)
''' spinners.
''' </summary>
Public Class SetSlaveTime

    ''' <summary>
    ''' Buttonclick-Event, Endeschleife mit Dialogergebnis "OK"
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Pressing Enter also lands here, because OK_Button is the form's AcceptButton.
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' Buttonclick-Event, Endeschleife mit Dialogergebnis "Cancel"
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' Lesehinweis: Setzt zu folgenden Zeiten die Slaveuhr im Bereich der Knöpfle
    ''' </summary>
    Private Sub HourSetSlaveTimeNumericUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HourSetSlaveTimeNumericUpDown.ValueChanged
        ' Both spinners are read, not just the changed one. The designer limits keep New Date from
        ' throwing, so 23 and 59 give today at 23:59:00.
        SetSlavesTimeStationClockControl.Time = New Date(Now.Year, Now.Month, Now.Day, _
                                                          Convert.ToInt32(HourSetSlaveTimeNumericUpDown.Value), _
                                                          Convert.ToInt32(MinuteSetSlaveTimeExactNumericUpDown.Value), 0)
    End Sub

    ''' <summary>
    ''' Lesehinweis: Setzt zu folgenden Zeiten die Slaveuhr im Bereich der Knöpfle
    ''' </summary>
    Private Sub MinuteSetSlaveTimeExactNumericUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinuteSetSlaveTimeExactNumericUpDown.ValueChanged
        SetSlavesTimeStationClockControl.Time = New Date(Now.Year, Now.Month, Now.Day, _
                                                         Convert.ToInt32(HourSetSlaveTimeNumericUpDown.Value), _
                                                         Convert.ToInt32(MinuteSetSlaveTimeExactNumericUpDown.Value), 0)
    End Sub


    ''' <summary>
    ''' Load-Ereignis. Eingestellte Zeit für Lesehinweis setzen
    ''' </summary>
    Private Sub SetSlaveTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The designer sets the preview to Date tick 0. This matches it to the spinners before
        ' either one changes, which is 0:00 by default.
        SetSlavesTimeStationClockControl.Time = New Date(Now.Year, Now.Month, Now.Day, _
                                                         Convert.ToInt32(HourSetSlaveTimeNumericUpDown.Value), _
                                                         Convert.ToInt32(MinuteSetSlaveTimeExactNumericUpDown.Value), 0)
    End Sub
End Class
