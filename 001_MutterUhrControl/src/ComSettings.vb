''' <summary>
''' Dialog for choosing a serial port and switching the port shared through MutterUhrControlMain to
''' it. Loading fills the list from the ports the system reports and preselects the saved name.
''' Every selection change closes the live port and opens the chosen one through fOpenCOM, so the
''' list switches the port while the dialog is still open. OK stores the choice in sCOMPort and the
''' registry and opens it. Any other close reopens the saved port, or closes the live one if no port
''' is saved.
''' </summary>
Public Class ComSettings

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The choice is applied only when the selected item is a String longer than two
        ' characters, such as "COM3". With nothing selected, TypeName gives "Nothing" and the
        ' dialog closes with OK, leaving the port as it is.
        If TypeName(ComboBoxComPorts.SelectedItem) = "String" Then
            If ComboBoxComPorts.SelectedItem.ToString.Length > 2 Then
                'Close COM Port
                If TypeName(MutterUhrControlMain.oCOMPort) <> "Nothing" Then
                    If MutterUhrControlMain.oCOMPort.IsOpen = True Then
                        MutterUhrControlMain.oCOMPort.Close()
                    End If
                End If
                'Update Selected COM Port in Registry
                MutterUhrControlMain.sCOMPort = ComboBoxComPorts.SelectedItem.ToString()
                ' The registry copy lets a later load of this dialog preselect the same name.
                MutterUhrControlMain.oRegApplication.SetValue(MutterUhrControlMain.REGISTRY_KEY_COMPORT, ComboBoxComPorts.SelectedItem)
                'Enable COM Port and set Parameters
                MutterUhrControlMain.fOpenCOM(MutterUhrControlMain.sCOMPort, MutterUhrControlMain.SERIAL_BAUD_RATE, MutterUhrControlMain.SERIAL_DATA_BITS, MutterUhrControlMain.SERIAL_PARITY, _
                                              MutterUhrControlMain.SERIAL_STOP_BITS, MutterUhrControlMain.SERIAL_HANDSHAKE, MutterUhrControlMain.oCOMPort)
            End If
        End If
        ' Setting OK before Close makes FormClosing skip its restore step.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ComSettings_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim sPortName As String
        ComboBoxComPorts.Items.Clear()

        ' An empty list would make Items(0) below fail, so the application is asked to exit and
        ' the handler returns at once.
        If (System.IO.Ports.SerialPort.GetPortNames.Length = 0) Then
            MsgBox("No COM Ports found! Exit Applications", MsgBoxStyle.Critical, "ERR0R")
            Application.Exit()
            Exit Sub
        End If

        For Each sPortName In System.IO.Ports.SerialPort.GetPortNames()
            ComboBoxComPorts.Items.Add(sPortName)
        Next sPortName

        'set ComPort to be selected
        If Not IsNothing(MutterUhrControlMain.sCOMPort) Then
            ' Setting SelectedItem in code also raises SelectedIndexChanged when the index
            ' changes, which opens that port right away.
            If MutterUhrControlMain.sCOMPort.Length > 2 Then
                ComboBoxComPorts.SelectedItem = MutterUhrControlMain.sCOMPort
            End If
        Else
            ComboBoxComPorts.SelectedItem = ComboBoxComPorts.Items(0).ToString
        End If
    End Sub

    Private Sub ComboBoxComPorts_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxComPorts.SelectedIndexChanged
        'Enable COM Port and set Parameters
        If MutterUhrControlMain.oCOMPort IsNot Nothing AndAlso MutterUhrControlMain.oCOMPort.IsOpen = True Then
            MutterUhrControlMain.oCOMPort.Close()
        End If
        ' Falls back to the first listed port when no index is selected. Load guarantees the list
        ' is not empty.
        Dim sSelectedPort As String = ComboBoxComPorts.Items(0).ToString
        If ComboBoxComPorts.SelectedIndex >= 0 Then sSelectedPort = ComboBoxComPorts.SelectedItem.ToString
        MutterUhrControlMain.fOpenCOM(sSelectedPort, MutterUhrControlMain.SERIAL_BAUD_RATE, MutterUhrControlMain.SERIAL_DATA_BITS, MutterUhrControlMain.SERIAL_PARITY, _
                                      MutterUhrControlMain.SERIAL_STOP_BITS, MutterUhrControlMain.SERIAL_HANDSHAKE, MutterUhrControlMain.oCOMPort)
    End Sub

    Private Sub Cancel_Button_Click_1(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ComSettings_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel or the close box: the list may have switched the live port, so the saved port
        ' is opened again, or the live one closed when no port is saved yet.
        If Me.DialogResult <> Windows.Forms.DialogResult.OK AndAlso MutterUhrControlMain.oCOMPort IsNot Nothing _
           AndAlso MutterUhrControlMain.oCOMPort.PortName <> MutterUhrControlMain.sCOMPort Then
            ' Names of two characters or fewer count as no saved port, so the live port is only
            ' closed.
            If Not IsNothing(MutterUhrControlMain.sCOMPort) AndAlso MutterUhrControlMain.sCOMPort.Length > 2 Then
                MutterUhrControlMain.fOpenCOM(MutterUhrControlMain.sCOMPort, MutterUhrControlMain.SERIAL_BAUD_RATE, MutterUhrControlMain.SERIAL_DATA_BITS, MutterUhrControlMain.SERIAL_PARITY, _
                                              MutterUhrControlMain.SERIAL_STOP_BITS, MutterUhrControlMain.SERIAL_HANDSHAKE, MutterUhrControlMain.oCOMPort)
            Else
                MutterUhrControlMain.oCOMPort.Close()
            End If
        End If
    End Sub
End Class
