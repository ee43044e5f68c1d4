' Lists the machine's serial ports, preselects the port held in MutterUhrControlMain.sCOMPort, and
' on OK writes a valid choice back to that shared field, its status label and the registry value;
' Cancel changes nothing.
Imports MutterUhrControl
Imports System.IO.Ports

Namespace Global.WindowsApplication1
Public Class ComSettings

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Only a string item longer than two characters is saved; with no selection, nothing is
        ' stored, yet the dialog still returns OK.
        If ((TypeName(ComboBoxComPorts.SelectedItem) = "String") AndAlso (ComboBoxComPorts.SelectedItem.ToString().Length > 2)) Then
            MutterUhrControlMain.sCOMPort = ComboBoxComPorts.SelectedItem.ToString()
            MutterUhrControlMain.ToolStripStatusLabelCOMPort.Text = "COM Port: " & MutterUhrControlMain.sCOMPort
            MutterUhrControlMain.oRegApplication.SetValue(MutterUhrControlMain.REGISTRY_KEY_COMPORT, ComboBoxComPorts.SelectedItem)
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ComSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The list is cleared before refilling so it holds only the ports present now.
        ComboBoxComPorts.Items.Clear()
        For Each sPortName As String In SerialPort.GetPortNames
            ComboBoxComPorts.Items.Add(sPortName)
        Next

        ' The stored port is selected only if it matches one of the listed port names.
        If (MutterUhrControlMain.sCOMPort.Length > 2) Then
            ComboBoxComPorts.SelectedItem = MutterUhrControlMain.sCOMPort
        End If
    End Sub
End Class
End Namespace
