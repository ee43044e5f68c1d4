''' <summary>
''' Dialog holding a pulse-width combo box with OK and Cancel buttons; each button records its
''' DialogResult before closing, which tells a modal caller how the dialog ended.
''' </summary>
Public Class SetPulseWidth

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ComboBoxPulseWidth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxPulseWidth.SelectedIndexChanged

    End Sub
End Class
