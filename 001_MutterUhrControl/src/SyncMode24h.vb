''' <summary>
''' Chooses 12-hour or 24-hour sync. 12 Hours starts checked, and the two radio buttons in the group
''' box exclude each other.
''' </summary>
Public Class SyncMode24h

    ''' <summary>
    ''' Buttonclick-Event, Endeschleife mit Dialogergebnis "OK"
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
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

End Class
