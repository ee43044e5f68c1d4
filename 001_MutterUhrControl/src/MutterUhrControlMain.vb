' Runs the main window of a desktop controller for a master clock that drives slave clocks over
' one serial line. On load it lists the serial ports, reads or creates the port and language
' values under the current user's registry key, opens the stored port, and then reads the clock's
' modes, times, power-fault data and DCF77 data. Every status read goes through fGetStatus, which
' wraps the wake, send, echo and reply exchange in fExecuteCommandSerial. fGetStatus also switches
' the form between connected and disconnected state through fOnConnectSerial and
' fOnDisconnectSerial. A timer then polls the clock on a rotating counter, and menu handlers send
' set commands and re-read the modes when the clock answers OK. fSetLanguageStrings relabels this
' form and the dialog forms in German or English.
Imports Microsoft.Win32
Imports System.IO.Ports
Imports System.Threading

Public Class MutterUhrControlMain
    ''' <summary>
    ''' Serial line settings handed to fOpenCOM: 9600 baud, 8 data bits and one stop bit. The parity
    ''' value 0 is passed as the SerialPort constructor's Parity argument, where 0 is Parity.None.
    ''' </summary>
    Public Const SERIAL_BAUD_RATE As Integer = 9600
    Public Const SERIAL_STOP_BITS As Integer = 1
    Public Const SERIAL_DATA_BITS As Integer = 8
    Public Const SERIAL_PARITY As Integer = 0
    Public Const SERIAL_HANDSHAKE As Integer = 0
    ''' <summary>
    ''' The application's values live under HKEY_CURRENT_USER in the root key, then the vendor key,
    ''' then the application key. COMPort and Language are the two value names read and written
    ''' there.
    ''' </summary>
    Private Const REGISTRY_CURRENTUSER_ROOT_PATH As String = "Software"
    Private Const REGISTRY_CURRENTUSER_VENDOR_PATH As String = "ZalbeRex"
    Public Const REGISTRY_CURRENTUSER_APPLICATION_PATH As String = "Motherclock"
    Public Const REGISTRY_KEY_COMPORT As String = "COMPort"
    Public Const REGISTRY_KEY_LANGUAGE As String = "Language"
    ''' <summary>
    ''' DE selects the German texts in fSetLanguageStrings; every other code falls through to the
    ''' English branch.
    ''' </summary>
    Public Const DEFAULT_LANGUAGE As String = "DE"
    Public Const DEFAULT_PULSEWIDTH As Integer = 4

    ''' <summary>
    ''' Writable application key, opened or created during load and kept open so the language menu
    ''' handlers can write the chosen code back.
    ''' </summary>
    Public oRegApplication As Microsoft.Win32.RegistryKey
    ''' <summary>
    ''' Port name last read from the registry; cleared to an empty string when the stored port no
    ''' longer exists, which fUpdateStatusBarCOMPort shows as no port selected.
    ''' </summary>
    Public sCOMPort As String
    ''' <summary>
    ''' The one SerialPort used by every command. It stays Nothing until fOpenCOM creates it; it is
    ''' passed ByRef so fOpenCOM can store the new object here.
    ''' </summary>
    Public oCOMPort As SerialPort
    ''' <summary>
    ''' Follows the result of the status reads. fGetStatus sets it through fOnConnectSerial on the
    ''' first good reply and clears it through fOnDisconnectSerial on a failed one; load and timer
    ''' polling skip most reads while it is False.
    ''' </summary>
    Public bSerialConnected As Boolean = False
    ''' <summary>
    ''' Set by fGetClockModes from the ggs reply: forward when the minutes-left field is positive,
    ''' waiting when it is negative. The branches there leave at most one of the two True.
    ''' </summary>
    Dim bIsSyncingForward As Boolean = False
    Dim bIsSyncingWaiting As Boolean = False
    ''' <summary>
    ''' 24 h sync mode as last reported by field 5 of the ggs reply; it decides which radio button
    ''' the sync-mode dialog preselects.
    ''' </summary>
    Public bSyncMode24h As Boolean = False
    ''' <summary>
    ''' Output pulse width in units of 100 ms, taken from the clock only when it lies between 2 and
    ''' 8; its label text is the value followed by "00 ms", e.g. 4 shows "400 ms".
    ''' </summary>
    Public iPulsWidthIn100ms As Int16 = 0
    ''' <summary>
    ''' Taken from field 1 of the ggs reply and reset to False when that read fails.
    ''' </summary>
    Dim bNewClockTimeInc As Boolean = False
    ''' <summary>
    ''' Pause state of the slave clocks, refreshed from field 0 of the ggs reply. It decides which
    ''' radio button the pause dialog preselects and which texts fSetLanguageStrings puts on the
    ''' pause menu and label.
    ''' </summary>
    Public bSlaveClockPaused As Boolean = False
    ''' <summary>
    ''' DCF77 mode from field 4 of the ggs reply; the timer reads DCF77 data only while it is True
    ''' and the DCF77 tab is selected.
    ''' </summary>
    Public bDCF77Enabled As Boolean = False
    Public sLanguage As String
    ''' <summary>
    ''' The translation object must exist before the next two fields, because they take it in their
    ''' constructors; field initializers run in declaration order.
    ''' </summary>
    Dim oTranslatedStrings As New header.TranslatedString("")
    Dim oDCF77 As New header.DCF77DateTime(oTranslatedStrings)
    Dim oPowerFaultDate As New header.PowerFaultDateTime(oTranslatedStrings)

    ''' <summary>
    '''     Form loaded, get settings from registry
    '''     and set variables of language.
    '''     Set name of clock and firmwareversion in titlebar.
    '''     Open Serialconnection.
    '''     Set form parameters and update it after a defined time
    '''     -----------------------------------------------------------------------------
    ''' </summary>
    Private Sub MutterUhrControlMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sPort As String
        Dim oRegSoftware As Microsoft.Win32.RegistryKey
        Dim oRegVendor As Microsoft.Win32.RegistryKey
        ' The combo box of the port dialog is refilled with the port names the system reports.
        ' With none found, the outer Else shows an error and exits.
        ComSettings.ComboBoxComPorts.Items.Clear()


        For Each sPort In System.IO.Ports.SerialPort.GetPortNames()
            ComSettings.ComboBoxComPorts.Items.Add(sPort)
        Next
        If (ComSettings.ComboBoxComPorts.Items.Count >= 1) Then
            ' OpenSubKey with True opens the key writable. Missing vendor and application keys are
            ' created, so oRegApplication is set for everything after this.
            oRegSoftware = Registry.CurrentUser.OpenSubKey(REGISTRY_CURRENTUSER_ROOT_PATH, True)
            oRegVendor = oRegSoftware.OpenSubKey(REGISTRY_CURRENTUSER_VENDOR_PATH, True)
            If (IsNothing(oRegVendor)) Then
                oRegVendor = oRegSoftware.CreateSubKey(REGISTRY_CURRENTUSER_VENDOR_PATH)
            End If
            oRegApplication = oRegVendor.OpenSubKey(REGISTRY_CURRENTUSER_APPLICATION_PATH, True)
            If (IsNothing(oRegApplication)) Then
                oRegApplication = oRegVendor.CreateSubKey(REGISTRY_CURRENTUSER_APPLICATION_PATH)
            End If
            ' A missing COMPort value is created empty and the port dialog is shown; a stored
            ' value of length 0 or 1 also counts as unset. The value is read again below, after
            ' the dialog had its chance to change it.
            sCOMPort = oRegApplication.GetValue(REGISTRY_KEY_COMPORT)
            If (IsNothing(sCOMPort)) Then
                oRegApplication.SetValue(REGISTRY_KEY_COMPORT, "", RegistryValueKind.String)
                ComSettings.ShowDialog()
            Else
                If (sCOMPort.Length <= 1) Then
                    ComSettings.ShowDialog()
                End If
            End If

            ' A missing Language value is stored as DE and used; a stored value is taken as it is.
            oTranslatedStrings.Language = oRegApplication.GetValue(REGISTRY_KEY_LANGUAGE)
            If (IsNothing(oTranslatedStrings.Language)) Then
                oRegApplication.SetValue(REGISTRY_KEY_LANGUAGE, DEFAULT_LANGUAGE, RegistryValueKind.String)
                oTranslatedStrings.Language = DEFAULT_LANGUAGE
            End If
            fUpdateLanguageMenuChecked(oTranslatedStrings.Language)

            sCOMPort = oRegApplication.GetValue(REGISTRY_KEY_COMPORT)
            ' Only a port that still exists on this machine is opened. A stored port that has
            ' vanished is deleted from the registry and sCOMPort is cleared, so the status bar
            ' shows no port selected.
            If (ComSettings.ComboBoxComPorts.Items.Contains(sCOMPort)) Then
                ' The COM port dialog above may have opened this port already.
                If fOpenCOM(sCOMPort, SERIAL_BAUD_RATE, SERIAL_DATA_BITS, SERIAL_PARITY, SERIAL_STOP_BITS, SERIAL_HANDSHAKE, oCOMPort) OrElse oCOMPort.IsOpen Then
                    fUpdateStatusBarCOMPort(oCOMPort, sCOMPort)
                    ' This ggs read is the first query; a valid reply runs fOnConnectSerial inside
                    ' fGetStatus and sets bSerialConnected, so the reads below run only when the
                    ' clock answered.
                    fGetClockModes()
                    If bSerialConnected Then
                        fUpdateClientTime()
                        fUpdateNameAndFirmwareVersion()
                        fUpdateLastPowerFault(oPowerFaultDate)
                        fUpdateClientTimeLastPowerFault()
                        fUpdateDCF77Time(oDCF77)
                        ' Starts polling; fOnDisconnectSerial stops it again on the first failed
                        ' read.
                        TimerUpdateStatus.Enabled = True
                    End If
                Else
                    ' Reached when fOpenCOM reports no successful open and the port is also not
                    ' open afterwards; the form stays disconnected and the timer stays off.
                    MsgBox("Cannot open COM Port " & sCOMPort, MsgBoxStyle.Critical, "Error")
                End If
            Else
                oRegApplication.DeleteValue(REGISTRY_KEY_COMPORT)
                sCOMPort = ""
            End If
        Else
            MsgBox("No COM Ports found! Exiting Application" & vbCrLf & vbCrLf _
                   & "You need at least one COM Port!", MsgBoxStyle.Critical, "ERR0R")
            ' Execution continues after Application.Exit, so the language texts below are still
            ' applied once before the form closes.
            Application.Exit()
        End If
        ' Runs on every path, so the form's texts match the stored language even when no port was
        ' opened.
        fSetLanguageStrings(oTranslatedStrings.Language)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub

    Private Sub COMPortToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COMPortToolStripMenuItem.Click
        ComSettings.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns True only when this call performed a successful Open. With oCOM Nothing it creates a
    ''' new SerialPort; with an existing port on another name it closes, renames and reopens it; on
    ''' the same name it opens it only if it is closed. A port already open on the same name returns
    ''' False, which is why the load code also checks IsOpen. An Open failure shows the exception
    ''' text and returns False.
    ''' </summary>
    Public Function fOpenCOM(ByVal sCOMPort, ByVal iBAUDRate, ByVal iDataBits, ByVal iParity, ByVal iStopBits, _
                     ByVal iHandShake, ByRef oCOM) As Object
        If IsNothing(oCOM) Then
            'Not open yet!
            oCOM = New SerialPort(sCOMPort, iBAUDRate, iParity, iDataBits, iStopBits)
            fOpenCOM = True
            Try
                oCOM.Open()
            Catch ex As Exception
                fOpenCOM = False
                MsgBox(ex.Message, , oTranslatedStrings.ErrorMessage)
            End Try
        ElseIf TypeName(oCOM) = "SerialPort" Then
            'ReOpen ?
            If (oCOM.PortName <> sCOMPort) Then
                oCOM.Close()
                oCOM.PortName = sCOMPort
                fOpenCOM = True
                Try
                    oCOM.Open()
                Catch ex As Exception
                    fOpenCOM = False
                    MsgBox(ex.Message, , oTranslatedStrings.ErrorMessage)
                End Try
            ElseIf Not (oCOM.IsOpen) Then
                fOpenCOM = True
                Try
                    oCOM.Open()
                Catch ex As Exception
                    fOpenCOM = False
                    MsgBox(ex.Message, , oTranslatedStrings.ErrorMessage)
                End Try
            Else
                'Already open!
                fOpenCOM = False
            End If
        Else
            'No COM!
            fOpenCOM = False
        End If
    End Function

    ''' <summary>
    ''' Sends a status query as the _stat command with the query name as parameter and checks the
    ''' reply shape. The reply must be exactly "values;OK", and the comma-separated values must
    ''' match the count in the table below. On success aRetValues is replaced by the split array, so
    ''' the caller's preset array size does not matter. Each failure writes a timeout or a numbered
    ''' protocol error to the status bar and switches the form to disconnected if it was connected.
    ''' </summary>
    Private Function fGetStatus(ByRef oSerialPort As SerialPort, ByVal sCommand As String, ByRef aRetValues As Array) As Object
        Dim sDummy As String = ""
        Dim oCommand As New Collections.Hashtable
        Dim aRetArray As Array

        'Table of commands and their length:
        '-------------------------------------------------------------
        'Getstatuscommands gv; gst; gnt; gd7; gda; glp; ggs; gls
        oCommand.Add("gv", 2) 'Getversion and name
        oCommand.Add("gst", 3) 'Gettime of Slaveclock
        oCommand.Add("gnt", 3) 'Gettime of New Time for SetSlaveToTime
        oCommand.Add("gd7", 12) 'get Datetime of last DCF77
        oCommand.Add("gda", 61) 'Getdatetime of All DCF
        oCommand.Add("glp", 7) 'Getlastpowerfaultdatetime
        oCommand.Add("ggs", 7) 'Getgenerally status of clocks
        oCommand.Add("gls", 2) 'Getlittleinfostatus(power fault)


        ' An unknown query name shows a message box and also drops the connected state.
        If (oCommand.ContainsKey(sCommand)) Then 'Command known
            If (fExecuteCommandSerial(oSerialPort, "_stat", sCommand, sDummy)) Then
                ToolStripStatusLabelConnted.Text = oTranslatedStrings.StateConnected
                ' Example: the reply "12,30,05;OK" splits into two parts, the second part is OK,
                ' and the first splits into three values, which matches the count for gst.
                aRetArray = sDummy.Split(";")
                ' Numbered errors in the status text: 1 means the reply did not split into exactly
                ' two parts at ";", 2 means the second part was not OK, and 3 means the number of
                ' values differs from the table.
                If aRetArray.GetLength(0) = 2 Then
                    'Status ans parameter correct so far
                    If aRetArray(1) = "OK" Then
                        'Check Length of ReturnValues
                        aRetValues = aRetArray(0).ToString.Split(",")
                        If aRetValues.GetLength(0) = oCommand.Item(sCommand) Then
                            ToolStripStatusLabelConnted.Text = "Status: Ok(" & UCase(sCommand) & ")"
                            ' Reconnects on the first good reply after a disconnect; later good
                            ' replies leave the state alone.
                            If (bSerialConnected = False) Then
                                fOnConnectSerial()
                            End If
                            Return True
                        Else
                            ToolStripStatusLabelConnted.Text = oTranslatedStrings.StateProtokollError & "3(" & UCase(sCommand) & ")"
                            If (bSerialConnected) Then
                                fOnDisconnectSerial()
                            End If
                            Return False
                        End If
                    Else
                        ToolStripStatusLabelConnted.Text = oTranslatedStrings.StateProtokollError & "2(" & UCase(sCommand) & ")"
                        If (bSerialConnected) Then
                            fOnDisconnectSerial()
                        End If
                        Return False
                    End If
                Else
                    'Wrong return parameters or format
                    ToolStripStatusLabelConnted.Text = oTranslatedStrings.StateProtokollError & "1(" & UCase(sCommand) & ")"
                    If (bSerialConnected) Then
                        fOnDisconnectSerial()
                    End If
                    Return False
                End If
            Else
                'Statuscommand not worked
                ToolStripStatusLabelConnted.Text = oTranslatedStrings.StateTimeout & "(" & UCase(sCommand) & ")"
                If (bSerialConnected) Then
                    fOnDisconnectSerial()
                End If
                Return False
            End If
        Else
            MsgBox(oTranslatedStrings.Command & ":" & sCommand)
            ToolStripStatusLabelConnted.Text = oTranslatedStrings.StateUnknownCommand & "(" & UCase(sCommand) & ")"
            If (bSerialConnected) Then
                fOnDisconnectSerial()
            End If
            Return False
        End If
        'Commandtable
        'sName=Command; iVal1=Lenght
    End Function

    ''' <summary>
    ''' Performs one request and reply exchange. It returns True with the reply text in sReturn, or
    ''' False when the port is Nothing or closed, or when a read times out. It sends ETX, waits 100
    ''' ms, drops whatever arrived meanwhile, then sends "command;parameter;" plus CR. The slave
    ''' first echoes the command line, which is read and thrown away, and then sends the reply line.
    ''' Both lines end at CR, and CR and LF are left out of the collected text.
    ''' </summary>
    Private Function fExecuteCommandSerial(ByRef oSerialPort As SerialPort, ByVal sCommand As String, _
                                            ByVal sParameter As String, ByRef sReturn As String) As Object
        If oSerialPort IsNot Nothing AndAlso oSerialPort.IsOpen Then
            Dim iReturn As Integer
            Dim sReturnDummy1 As String = ""
            Dim sReturnDummy2 As String = ""
            Dim bTimeOutReady As Boolean = False
            Dim sComToSend As String

            ToolStripStatusLabelConnted.Text = oTranslatedStrings.StateConnecting
            'Wake up and set seriel communication mode.
            oSerialPort.Write(Chr(3)) 'ETX
            ' The pause gives the slave time to react to the ETX; DiscardInBuffer then removes
            ' anything it sent back, so the echo read starts clean.
            Threading.Thread.Sleep(100)
            'Empty Input Buffer
            oSerialPort.DiscardInBuffer()
            'Send Command
            sComToSend = sCommand & ";" & sParameter & ";" & Chr(13)
            oSerialPort.Write(sComToSend)
            ' Each ReadChar below waits at most 1000 ms; the timeout is set on the shared port
            ' before every exchange.
            oSerialPort.ReadTimeout = 1000

            '1. Read Echo from Slave
            Do
                Try
                    ' Any exception from the read, such as a timeout, ends the loop and fails the
                    ' whole call.
                    iReturn = oSerialPort.ReadChar 'Wait, read...
                    If (iReturn <> 13) And (iReturn <> 10) Then sReturnDummy1 = sReturnDummy1 & Convert.ToChar(iReturn)
                    ToolStripStatusLabelConnted.Text = oTranslatedStrings.StateConnected
                Catch ex As Exception
                    bTimeOutReady = True
                End Try
            Loop Until (iReturn = 13) Or (bTimeOutReady = True)
            If bTimeOutReady = True Then
                ToolStripStatusLabelConnted.Text = oTranslatedStrings.StateTimeout & "(" & sCommand & ")"
                Return False
            End If
            '/Read Echo from Slave

            '2. Read Ret from Slave
            Do
                ' This loop tests at its end, so its body always reads at least one character even
                ' though iReturn still holds 13 from the echo.
                Try
                    iReturn = oSerialPort.ReadChar 'Wait, read...
                    If (iReturn <> 13) And (iReturn <> 10) Then sReturnDummy2 = sReturnDummy2 & Convert.ToChar(iReturn)
                    ToolStripStatusLabelConnted.Text = oTranslatedStrings.StateConnected
                Catch ex As Exception
                    bTimeOutReady = True
                End Try
            Loop Until (iReturn = 13) Or (bTimeOutReady = True)
            If bTimeOutReady = True Then
                ToolStripStatusLabelConnted.Text = oTranslatedStrings.StateTimeout & "(" & sCommand & ")"
                Return False
            End If
            ' sReturn is written only on success; on a timeout the caller's variable keeps its old
            ' value.
            sReturn = sReturnDummy2
            '/Read Ret from Slave
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Puts the form into disconnected state. It clears the connected, DCF77 and pause flags, hides
    ''' the DCF77 and sync groups, blanks the time labels, disables the clock commands and stops the
    ''' poll timer. The serial port itself stays open.
    ''' </summary>
    Private Sub fOnDisconnectSerial()
        SlaveTimeStationClockControl.ClockDisabled = True
        bSerialConnected = False
        ConnectToolStripMenuItem.Text = oTranslatedStrings.Connect
        ConnectToolStripMenuItem.Image = My.Resources.Connect
        TimeOnSlavesLabel.Text = "--.--.--"
        bDCF77Enabled = False
        DCF77GroupBox.Visible = False
        SyncingGroupBox.Visible = False
        PauseSlavesLabel.Text = oTranslatedStrings.IsDisconnected
        bSlaveClockPaused = False
        SlaveTimeStationClockControl.ClockDisabled = True
        FirmwareVersionToolStripStatusLabel.Text = oTranslatedStrings.Firmwareversion
        TimeOnSlavesLabel.Text = "--:--:--"
        SetTimeOnSlavesToolStripMenuItem.Enabled = False
        PauseTheClockToolStripMenuItem.Enabled = False
        DCF77ToolStripMenuItem.Enabled = False
        SetSyncoToolStripMenuItem.Enabled = False
        SetOutputpulsewidthToolStripMenuItem.Enabled = False
        ' With the timer stopped, nothing polls by itself. Only an action that runs a status read,
        ' such as Connect, can bring the form back to connected.
        TimerUpdateStatus.Enabled = False
    End Sub

    ''' <summary>
    ''' Called from fGetStatus on the first good reply after being disconnected. It enables the
    ''' commands and at once issues the gv, glp and gls reads; bSerialConnected is already True, so
    ''' those nested reads do not call back into this method.
    ''' </summary>
    Private Sub fOnConnectSerial()
        SlaveTimeStationClockControl.ClockDisabled = False
        bSerialConnected = True
        ConnectToolStripMenuItem.Text = oTranslatedStrings.Disconnect
        ConnectToolStripMenuItem.Image = My.Resources.Disconnect
        SetTimeOnSlavesToolStripMenuItem.Enabled = True
        PauseTheClockToolStripMenuItem.Enabled = True
        SetSyncoToolStripMenuItem.Enabled = True
        DCF77ToolStripMenuItem.Enabled = True
        SetOutputpulsewidthToolStripMenuItem.Enabled = True
        ' Treated as paused until fGetClockModes, which called fGetStatus, reads field 0 of the
        ' same ggs reply and sets the real value.
        bSlaveClockPaused = True
        fUpdateNameAndFirmwareVersion()
        fUpdateLastPowerFault(oPowerFaultDate)
        fUpdateClientTimeLastPowerFault()
        TimerUpdateStatus.Enabled = True
    End Sub

    ''' <summary>
    ''' Port names shorter than four characters count as no selection, so a cleared sCOMPort ("")
    ''' shows the not-selected text. With a name but no SerialPort object, the label keeps its old
    ''' text.
    ''' </summary>
    Private Sub fUpdateStatusBarCOMPort(ByVal oCOMPort As SerialPort, ByVal sPort As String)
        If (sPort.Length >= 4) Then
            If (Not (IsNothing(oCOMPort))) Then
                If (oCOMPort.IsOpen()) Then
                    ToolStripStatusLabelCOMPort.Text = oCOMPort.PortName & ": " & oTranslatedStrings.Open
                Else
                    ToolStripStatusLabelCOMPort.Text = oCOMPort.PortName & ": " & oTranslatedStrings.Closed
                End If
            End If
        Else
            ToolStripStatusLabelCOMPort.Text = "COM Port: " & oTranslatedStrings.COMPortNotSelected
        End If
    End Sub

    ''' <summary>
    ''' Reads the ggs status, seven comma-separated fields, and maps them onto flags and controls.
    ''' Field 4 is DCF77 on or off, and field 0 is halted when "0" and running otherwise. Field 1 is
    ''' the increment flag, fields 2 and 3 are the syncing flag and the signed minutes left, field 5
    ''' is the 12/24 h mode, and field 6 is the pulse width.
    ''' </summary>
    Private Sub fGetClockModes()
        Dim aRetValues(5) As Object
        If fGetStatus(oCOMPort, "ggs", aRetValues) Then
            'DCF77
            If (aRetValues.GetValue(4) = "1") Then
                bDCF77Enabled = True
                DCF77StateLabel.Text = oTranslatedStrings.Enabled
                DCF77GroupBox.Visible = True
                DCF77ToolStripMenuItem.Text = oTranslatedStrings.DCF77DisableClock
                MoveSlavesToExactThisTimeToolStripMenuItem.Enabled = False
                MoveSlavesToTimeToolStripMenuItem.Enabled = False
            Else
                bDCF77Enabled = False
                DCF77StateLabel.Text = oTranslatedStrings.Disabled
                DCF77GroupBox.Visible = False
                DCF77ToolStripMenuItem.Text = oTranslatedStrings.DCF77EnableClock
                MoveSlavesToExactThisTimeToolStripMenuItem.Enabled = True
                MoveSlavesToTimeToolStripMenuItem.Enabled = True
            End If
            'PauseTheClockToolStripMenuItem
            If (aRetValues.GetValue(0) = "0") Then
                PauseSlavesLabel.Text = oTranslatedStrings.Halted
                PauseTheClockToolStripMenuItem.Text = oTranslatedStrings.ContinueSlaveClocks
                PauseTheClockToolStripMenuItem.Image = My.Resources.Play
                bSlaveClockPaused = True
            Else
                PauseSlavesLabel.Text = oTranslatedStrings.Running
                PauseTheClockToolStripMenuItem.Text = oTranslatedStrings.HaltSlaveClocks
                PauseTheClockToolStripMenuItem.Image = My.Resources.halt
                bSlaveClockPaused = False
            End If

            'New Clocktime inc or dec
            If (aRetValues.GetValue(1) = "1") Then
                bNewClockTimeInc = True
            Else
                bNewClockTimeInc = False
            End If

            'is Syncing ?
            If ((Convert.ToInt32(aRetValues.GetValue(3)) > 0) And (aRetValues.GetValue(2) = "1")) Then
                'Forward
                bIsSyncingForward = True
                bIsSyncingWaiting = False
                SyncingGroupBox.Text = oTranslatedStrings.SyncActiveForward
                If (Not SyncingGroupBox.Visible) Then
                    SyncingGroupBox.Visible = True
                End If
                ' Passes the signed minutes on; fUpdateNewClientTime then runs a gnt read for the
                ' target time.
                fUpdateNewClientTime(aRetValues.GetValue(3))
            ElseIf ((Convert.ToInt32(aRetValues.GetValue(3)) < 0) And (aRetValues.GetValue(2) = "1")) Then
                'Waiting
                bIsSyncingWaiting = True
                bIsSyncingForward = False
                SyncingGroupBox.Text = oTranslatedStrings.SyncActiveWaiting
                If (Not SyncingGroupBox.Visible) Then
                    SyncingGroupBox.Visible = True
                End If
                fUpdateNewClientTime(aRetValues.GetValue(3))
            Else
                'No Syncing active
                bIsSyncingForward = False
                bIsSyncingWaiting = False
                SyncingGroupBox.Visible = False
            End If

            '24h/12h
            If (aRetValues.GetValue(5) = 1) Then
                bSyncMode24h = True
                Label24hModeValue.Text = oTranslatedStrings.M24h
            Else
                bSyncMode24h = False
                Label24hModeValue.Text = oTranslatedStrings.M12h
            End If
            ' Pulse widths outside 2 to 8 are ignored, so the previous value and label stay.
            If (Convert.ToInt16(aRetValues.GetValue(6))) >= 2 And (Convert.ToInt16(aRetValues.GetValue(6))) <= 8 Then
                iPulsWidthIn100ms = Convert.ToInt16(aRetValues.GetValue(6))
                LabelOutputPulseWidthValue.Text = iPulsWidthIn100ms.ToString & "00 ms"
            End If
        Else
            ' When the read failed, fGetStatus has already run fOnDisconnectSerial if the form was
            ' connected; this branch resets the shown state again in either case.
            DCF77GroupBox.Visible = False
            PauseSlavesLabel.Text = oTranslatedStrings.IsDisconnected
            bSlaveClockPaused = False
            bNewClockTimeInc = False
        End If
    End Sub

    ''' <summary>
    ''' Reads the slave time with gst as hour, minute and second, shows it on the clock control with
    ''' today's date, and then copies it to the text label.
    ''' </summary>
    Private Sub fUpdateClientTime()
        Dim aRetValues(3) As String
        If fGetStatus(oCOMPort, "gst", aRetValues) Then
            SlaveTimeStationClockControl.ClockDisabled = False
            SlaveTimeStationClockControl.Time = New Date(Now.Year, Now.Month, Now.Day, _
                                                         Convert.ToInt32(aRetValues.GetValue(0)), _
                                                         Convert.ToInt32(aRetValues.GetValue(1)), _
                                                         Convert.ToInt32(aRetValues.GetValue(2)))
            fUpdateClientTimeLabelFromClock()
        End If
    End Sub

    Private Sub fUpdateClientTimeLastPowerFault()
        Dim aRetValues(2) As String
        If fGetStatus(oCOMPort, "gls", aRetValues) Then
            ' gls gives two fields. A second field of 255 means no power fault was recorded;
            ' otherwise both fields are shown two-digit, e.g. 7 and 5 give "07:05".
            If (Convert.ToInt64(aRetValues.GetValue(1)) <> 255) Then
                PowerFaultTimeOnSlavesLabel.Text = fGetIntAS2DigitString(Convert.ToInt16(aRetValues.GetValue(0))) _
                                                  & ":" & fGetIntAS2DigitString(Convert.ToInt16(aRetValues.GetValue(1)))
            Else
                PowerFaultTimeOnSlavesLabel.Text = oTranslatedStrings.NoPowerfaultDetected
            End If 'Powerfault Detected?
        End If
    End Sub

    Private Sub fUpdateLastPowerFault(ByRef oPF As header.PowerFaultDateTime)
        Dim aRetValues(7) As String
        If fGetStatus(oCOMPort, "glp", aRetValues) Then
            ' glp gives seven fields. A third field of 255 means no power fault was recorded;
            ' otherwise the whole array is handed to the shared power-fault object, which builds
            ' the date text.
            If (Convert.ToInt64(aRetValues.GetValue(2)) <> 255) Then
                oPowerFaultDate.inall = aRetValues
                PowerFaultDateOnSlavesLabel.Text = oPowerFaultDate.datetimestring
            Else
                PowerFaultDateOnSlavesLabel.Text = oTranslatedStrings.NoPowerfaultDetected
            End If 'Powerfault Detected?
        End If
    End Sub
    Private Sub fUpdateDCF77Time(ByRef oDCF As header.DCF77DateTime)
        Dim aRetValues(11) As String
        If fGetStatus(oCOMPort, "gd7", aRetValues) Then
            ' gd7 gives twelve fields, handed over as one array; the DCF77 object builds the date,
            ' last-result and state texts from them.
            oDCF.inall = aRetValues
            DCF77ReceivedDateLabel.Text = oDCF.datetimestring
            DCF77LastResultLabel.Text = oDCF.lastresultstring
            DCF77CurrentStateLabel.Text = oDCF.currentstatestring
        Else
            'Disconnect (in fGetStuatus)
            fOnDisconnectSerial()
        End If
    End Sub

    ''' <summary>
    ''' Reads gnt, the target time of the running sync, as hour, minute and second, and shows it
    ''' next to the minutes left. Negative minutes from waiting mode are shown without the sign,
    ''' e.g. -3 shows as 3.
    ''' </summary>
    Private Sub fUpdateNewClientTime(ByVal iMinutesLeft)
        Dim aRetValues(3) As String
        If fGetStatus(oCOMPort, "gnt", aRetValues) Then
            NewClockTimeStationClockControl.Time = New Date(Now.Year, Now.Month, Now.Day, _
                                                            Convert.ToInt32(aRetValues.GetValue(0)), _
                                                            Convert.ToInt32(aRetValues.GetValue(1)), _
                                                            Convert.ToInt32(aRetValues.GetValue(2)))
            If iMinutesLeft < 0 Then iMinutesLeft = iMinutesLeft * -1
            MinutesLeftLabel.Text = iMinutesLeft
            fUpdateNewClientTimeLabelFromClock()
        End If
    End Sub

    ''' <summary>
    ''' Builds "hh:mm:ss" from the clock control's time, so the label always shows what the control
    ''' holds.
    ''' </summary>
    Private Sub fUpdateNewClientTimeLabelFromClock()
        SyncSlavesToLabel.Text = fGetIntAS2DigitString(NewClockTimeStationClockControl.Time.Hour) _
                                             & ":" & fGetIntAS2DigitString(NewClockTimeStationClockControl.Time.Minute) _
                                             & ":" & fGetIntAS2DigitString(NewClockTimeStationClockControl.Time.Second)
    End Sub

    Private Sub fUpdateClientTimeLabelFromClock()
        TimeOnSlavesLabel.Text = fGetIntAS2DigitString(SlaveTimeStationClockControl.Time.Hour) _
                                             & ":" & fGetIntAS2DigitString(SlaveTimeStationClockControl.Time.Minute) _
                                             & ":" & fGetIntAS2DigitString(SlaveTimeStationClockControl.Time.Second)
    End Sub

    ''' <summary>
    ''' gv returns two fields, the clock's name and its firmware version. The name goes into the
    ''' window title after the program name until fSetLanguageStrings resets the title.
    ''' </summary>
    Private Sub fUpdateNameAndFirmwareVersion()
        Dim aRetValues(2) As String
        If (fGetStatus(oCOMPort, "gv", aRetValues)) Then
            Me.Text = oTranslatedStrings.ProgramName & ": " & aRetValues.GetValue(0)
            FirmwareVersionToolStripStatusLabel.Text = oTranslatedStrings.Firmwareversion & aRetValues.GetValue(1)
        End If
    End Sub

    ''' <summary>
    ''' Each tick refreshes the port label and, while connected, runs ggs and then a rotation of
    ''' other reads driven by a static counter. On the first tab the slave time is read on every
    ''' tick. On the DCF77 tab, DCF77 data is read only while DCF77 is enabled.
    ''' </summary>
    Private Sub TimerUpdateStatus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerUpdateStatus.Tick
        Static iPollCounter As Integer = 0

        fUpdateStatusBarCOMPort(oCOMPort, sCOMPort)
        ' The reset happens before use, so the counter values seen below run 0 through 8, a cycle
        ' of nine ticks; the counter also advances while disconnected.
        If (iPollCounter >= 9) Then iPollCounter = 0

        If bSerialConnected Then
            fGetClockModes()

            If (TabControl1.SelectedIndex = 0) Then
                fUpdateClientTime()
                If (bIsSyncingForward Or bIsSyncingWaiting) Then
                End If
                ' With the counter running 0 to 8, the power-fault date is read at 0 and 5 and the
                ' power-fault time at 4, so nine ticks read the date twice and the time once.
                If (iPollCounter Mod 5) = 0 Then
                    fUpdateLastPowerFault(oPowerFaultDate)
                ElseIf (((iPollCounter + 1) Mod 5) = 0) Then
                    fUpdateClientTimeLastPowerFault()
                End If
            ElseIf ((TabControl1.SelectedIndex = 1) And bDCF77Enabled) Then
                ' Even counts are 0, 2, 4, 6 and 8, so the DCF77 read runs five times per cycle,
                ' twice in a row across the wrap from 8 to 0.
                If (iPollCounter Mod 2) = 0 Then
                    fUpdateDCF77Time(oDCF77)
                End If
            End If
            ' Name and firmware are re-read at counts 0 and 5 on either tab.
            If (iPollCounter Mod 5) = 0 Then
                fUpdateNameAndFirmwareVersion()
            End If
        End If
        iPollCounter = iPollCounter + 1
    End Sub

    Private Sub ConnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ConnectToolStripMenuItem.Text = oTranslatedStrings.Connect Then
            fGetClockModes()
            'Clock disconnect or even not connected or nocom
            ' Connection will be open by MutterUhrControlMain_Load, but who knows?
        Else
            fOnDisconnectSerial()
        End If
    End Sub

    ''' <summary>
    ''' Sends _smt with the dialog's hour and minute as "h:m" without padding, e.g. 9 and 5 send
    ''' "9:5". Only the reply text OK counts as success; any other reply text is shown after the
    ''' error message.
    ''' </summary>
    Private Sub SetTimeOnSlavesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetTimeOnSlavesToolStripMenuItem.Click
        Dim sReturn As String = ""
        If (SetMasterToTimeOnSlaves.ShowDialog = Windows.Forms.DialogResult.OK) Then
            If fExecuteCommandSerial(oCOMPort, "_smt", SetMasterToTimeOnSlaves.HourSetMasterNumericUpDown.Value.ToString _
                                    & ":" & SetMasterToTimeOnSlaves.MinuteSetMasterNumericUpDown.Value.ToString, sReturn) Then
                If sReturn = "OK" Then
                    'Form is open, and postions cannot be changed automaticly. A loop in a background thread
                    'is to complex.
                Else
                    MsgBox(oTranslatedStrings.ErrorMaster2Slave _
                           & sReturn, MsgBoxStyle.Critical, oTranslatedStrings.ErrorMessage)
                End If
            Else
                MsgBox(oTranslatedStrings.ErrorMaster2SlaveTimeout, MsgBoxStyle.Critical, oTranslatedStrings.ErrorMessage)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends _nst with this dialog's hour and minute in the same "h:m" form. Nothing is re-read
    ''' here; the next timer tick shows the result.
    ''' </summary>
    Private Sub MoveSlavesToExactThisTimeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveSlavesToExactThisTimeToolStripMenuItem.Click
        Dim sReturn As String = ""
        If (SetSlavesToExactTime.ShowDialog = Windows.Forms.DialogResult.OK) Then
            If fExecuteCommandSerial(oCOMPort, "_nst", SetSlavesToExactTime.HourSetSlaveExactNumericUpDown.Value.ToString _
                                    & ":" & SetSlavesToExactTime.MinuteSetSlaveExactNumericUpDown.Value.ToString, sReturn) Then
                If sReturn = "OK" Then
                Else
                    MsgBox(oTranslatedStrings.SetFailed _
                           & sReturn, MsgBoxStyle.Critical, oTranslatedStrings.ErrorMessage)
                End If
            Else
                MsgBox(oTranslatedStrings.SetFailedTimeout, MsgBoxStyle.Critical, oTranslatedStrings.ErrorMessage)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sends _ast with its own dialog's hour and minute; the reply is handled the same way as for
    ''' _nst.
    ''' </summary>
    Private Sub MoveSlavesToTimeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveSlavesToTimeToolStripMenuItem.Click
        Dim sReturn As String = ""
        If (SetSlaveTime.ShowDialog = Windows.Forms.DialogResult.OK) Then
            If fExecuteCommandSerial(oCOMPort, "_ast", SetSlaveTime.HourSetSlaveTimeNumericUpDown.Value.ToString _
                                    & ":" & SetSlaveTime.MinuteSetSlaveTimeExactNumericUpDown.Value.ToString, sReturn) Then
                If sReturn = "OK" Then
                Else
                    MsgBox(oTranslatedStrings.SetFailed _
                            & sReturn, MsgBoxStyle.Critical, oTranslatedStrings.ErrorMessage)
                End If
            Else
                MsgBox(oTranslatedStrings.SetFailedTimeout, MsgBoxStyle.Critical, oTranslatedStrings.ErrorMessage)
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Preselects the radio button from bSlaveClockPaused, then sends _pst with 0 to continue or 1
    ''' to pause. On OK it flips the menu text and re-reads ggs, so the flag and labels follow what
    ''' the clock reports.
    ''' </summary>
    Private Sub PauseTheClockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PauseTheClockToolStripMenuItem.Click
        Dim sReturn As String = ""
        If bSlaveClockPaused Then
            PauseSlaves.RadioButtonContinue.Checked = False
            PauseSlaves.RadioButtonPause.Checked = True
        Else    'Not paused,started before or never paused yet
            PauseSlaves.RadioButtonContinue.Checked = True
            PauseSlaves.RadioButtonPause.Checked = False
        End If
        If (PauseSlaves.ShowDialog = Windows.Forms.DialogResult.OK) Then
            If PauseSlaves.RadioButtonContinue.Checked Then
                'Continue
                If fExecuteCommandSerial(oCOMPort, "_pst", "0", sReturn) Then
                    If sReturn = "OK" Then
                        PauseTheClockToolStripMenuItem.Text = oTranslatedStrings.HaltSlaveClocks
                        PauseTheClockToolStripMenuItem.Image = My.Resources.halt
                        fGetClockModes()
                    Else
                        MsgBox(oTranslatedStrings.SetContinueFailed _
                            & sReturn, MsgBoxStyle.Critical, oTranslatedStrings.ErrorMessage)
                    End If
                Else
                    MsgBox(oTranslatedStrings.SetFailedTimeout, MsgBoxStyle.Critical, oTranslatedStrings.ErrorMessage)
                End If
            Else
                'Pause
                If fExecuteCommandSerial(oCOMPort, "_pst", "1", sReturn) Then
                    If sReturn = "OK" Then
                        PauseTheClockToolStripMenuItem.Text = oTranslatedStrings.ContinueSlaveClocks
                        PauseTheClockToolStripMenuItem.Image = My.Resources.Play
                        fGetClockModes()
                    Else
                        MsgBox(oTranslatedStrings.SetHaltFailed _
                            & sReturn, MsgBoxStyle.Critical, oTranslatedStrings.ErrorMessage)
                    End If
                Else
                    MsgBox(oTranslatedStrings.SetFailedTimeout, MsgBoxStyle.Critical, oTranslatedStrings.ErrorMessage)
                End If 'execute
            End If
        End If
    End Sub

    ''' <summary>
    ''' Preselects from bDCF77Enabled and sends _dcf with 1 or 0. A timeout gives no message here,
    ''' because fExecuteCommandSerial only writes the timeout to the status bar.
    ''' </summary>
    Private Sub DCF77ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DCF77ToolStripMenuItem.Click
        If bDCF77Enabled Then
            DCF77.RadioButtonDCF77SyncDisable.Checked = False
            DCF77.RadioButtonDCF77SyncEnable.Checked = True
        Else
            DCF77.RadioButtonDCF77SyncDisable.Checked = True
            DCF77.RadioButtonDCF77SyncEnable.Checked = False
        End If

        If (DCF77.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Dim sDummy As String = ""
            If (DCF77.RadioButtonDCF77SyncEnable.Checked) Then
                If (fExecuteCommandSerial(oCOMPort, "_dcf", "1", sDummy)) Then
                    If (sDummy = "OK") Then
                        ' After enabling, DCF77 data is read first and then ggs, which sets
                        ' bDCF77Enabled and disables the manual move commands.
                        fUpdateDCF77Time(oDCF77)
                        fGetClockModes()
                    Else
                        MsgBox(oTranslatedStrings.DCF77ErrorEnabling, MsgBoxStyle.Critical, oTranslatedStrings.ErrorMessage)
                    End If
                End If
            Else
                If (fExecuteCommandSerial(oCOMPort, "_dcf", "0", sDummy)) Then
                    If sDummy = "OK" Then
                        fGetClockModes()
                    Else
                        MsgBox(oTranslatedStrings.DCF77ErrorDisabling, MsgBoxStyle.Critical, oTranslatedStrings.ErrorMessage)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Pads 0 to 9 with a leading zero, e.g. 7 gives "07". Negative numbers and numbers of 10 or
    ''' more come back from plain ToString, e.g. -5 stays "-5".
    ''' </summary>
    Private Function fGetIntAS2DigitString(ByVal iIn As Integer) As String
        If iIn <= 9 And iIn >= 0 Then
            Return ("0" & iIn.ToString)
        Else
            Return (iIn.ToString)
        End If
    End Function

    Private Sub TabPageDCF77_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPageDCF77.Click
        ' Reads gd7 on a click whether or not DCF77 is enabled; when the read fails,
        ' fUpdateDCF77Time disconnects the form.
        fUpdateDCF77Time(oDCF77)
    End Sub

    Private Sub DeutschToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeutschToolStripMenuItem.Click
        oTranslatedStrings.Language = DEFAULT_LANGUAGE
        ' The code is stored in the registry first so the choice persists, then the form is
        ' relabelled and the menu check mark moved.
        oRegApplication.SetValue(REGISTRY_KEY_LANGUAGE, oTranslatedStrings.Language)
        fSetLanguageStrings(oTranslatedStrings.Language)
        fUpdateLanguageMenuChecked(oTranslatedStrings.Language)
    End Sub

    Private Sub EnglishToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnglishToolStripMenuItem.Click
        oTranslatedStrings.Language = "EN"
        ' Same order as the German handler: store the code, relabel, then move the check mark.
        oRegApplication.SetValue(REGISTRY_KEY_LANGUAGE, oTranslatedStrings.Language)
        fSetLanguageStrings(oTranslatedStrings.Language)
        fUpdateLanguageMenuChecked(oTranslatedStrings.Language)
    End Sub

    ''' <summary>
    '''   Checked/Unchecks the menue option of current language from toolBar
    '''     -----------------------------------------------------------------------------
    ''' </summary>
    ''' <param name="sLang">LanguageCode/String for language and registry value</param>
    ''' <remarks>
    '''     Used in Loading procedure and in selection changed.
    '''  </remarks>
    Private Sub fUpdateLanguageMenuChecked(ByVal sLang)
        Me.EnglishToolStripMenuItem.Checked = False
        Me.DeutschToolStripMenuItem.Checked = False
        If (sLang = DEFAULT_LANGUAGE) Then
            Me.DeutschToolStripMenuItem.Checked = True
        End If
        ' An empty code also checks English, which matches fSetLanguageStrings, where every code
        ' except DE gets the English texts.
        If (sLang = "EN") Or (Len(sLang) = 0) Then
            Me.EnglishToolStripMenuItem.Checked = True
        End If
    End Sub

    Private Sub ConnectToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectToolStripMenuItem.Click
        ' The menu text decides the action, so it must stay in step with the texts set by
        ' fOnConnectSerial, fOnDisconnectSerial and fSetLanguageStrings. Connect runs a ggs read,
        ' which reconnects the form through fGetStatus when the clock answers.
        If ConnectToolStripMenuItem.Text = oTranslatedStrings.Connect Then
            fGetClockModes()
            'Clock disconnect or even not connected or nocom
            ' Connection will be open by MutterUhrControlMain_Load, but who knows?
        Else
            ' Disconnect only changes the form's state and stops the timer; the serial port stays
            ' open.
            fOnDisconnectSerial()
        End If
    End Sub

    ''' <summary>
    ''' Shows the current mode on the label and radio button, then sends _ssm with 1 for 24 h or 0
    ''' for 12 h. The ggs read after an OK reply sets bSyncMode24h from the clock.
    ''' </summary>
    Private Sub SetSyncoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetSyncoToolStripMenuItem.Click
        If bSyncMode24h Then
            Label24hModeValue.Text = oTranslatedStrings.M24h
            SyncMode24h.RadioButton24h.Checked = True
        Else
            Label24hModeValue.Text = oTranslatedStrings.M12h
            SyncMode24h.RadioButton12h.Checked = True
        End If
        If (SyncMode24h.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Dim sDummy1 As String = ""
            If (SyncMode24h.RadioButton24h.Checked) Then
                If (fExecuteCommandSerial(oCOMPort, "_ssm", "1", sDummy1)) Then
                    If (sDummy1 = "OK") Then
                        fGetClockModes()
                    Else
                        MsgBox(oTranslatedStrings.SetSyncMode24Failed & " " & sDummy1, MsgBoxStyle.Critical, oTranslatedStrings.ErrorMessage)
                    End If
                End If
            Else
                If (fExecuteCommandSerial(oCOMPort, "_ssm", "0", sDummy1)) Then
                    If sDummy1 = "OK" Then
                        fGetClockModes()
                    Else
                        MsgBox(oTranslatedStrings.SetSyncMode12Failed & " " & sDummy1, MsgBoxStyle.Critical, oTranslatedStrings.ErrorMessage)
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub SetOutputpulsewidthToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetOutputpulsewidthToolStripMenuItem.Click
        ' The combo item is selected by its text, so 4 selects "400 ms". An item whose text does
        ' not match leaves the selection unchanged.
        SetPulseWidth.ComboBoxPulseWidth.SelectedItem = iPulsWidthIn100ms.ToString & "00 ms"
        Dim sDummy1 As String
        Dim iDummy1 As Integer
        If SetPulseWidth.ShowDialog = Windows.Forms.DialogResult.OK Then
            sDummy1 = ""
            ' The list index plus 2 is the width sent with _spw, e.g. index 0 sends 2 (200 ms) and
            ' index 2 sends 4, so the list order must follow the widths.
            iDummy1 = SetPulseWidth.ComboBoxPulseWidth.SelectedIndex + 2
            If (fExecuteCommandSerial(oCOMPort, "_spw", iDummy1.ToString, sDummy1)) Then
                If (sDummy1 = "OK") Then
                    fGetClockModes()
                Else
                    MsgBox(oTranslatedStrings.SetPulseWidthFailed & " " & sDummy1, MsgBoxStyle.Critical, oTranslatedStrings.ErrorMessage)
                End If
            End If
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        MsgBox(oTranslatedStrings.About)
    End Sub

    ''' <summary>
    '''   Sets language of Form
    '''     -----------------------------------------------------------------------------
    ''' </summary>
    ''' <param name="sLanguageCode">LanguageCode/String for language (DE,EN)</param>
    ''' <remarks>
    '''   Just sets Strings of language
    '''  </remarks>
    Public Sub fSetLanguageStrings(ByVal sLanguageCode)
        ' Only DE gives German texts; any other code, including an empty or unknown one, takes the
        ' English branch.
        If (sLanguageCode = DEFAULT_LANGUAGE) Then
            'Main
            With Me
                .TabControl1.TabPages(0).Text = "Zeit auf Nebenuhren"
                ' Menu entries are looked up by their Name key in DropDownItems, so renaming one
                ' of these items in the designer breaks the lookup.
                .MasterclockToolStripMenuItem.DropDownItems("SettingsToolStripMenuItem").Text = "Ein&stellungen"
                .MasterclockToolStripMenuItem.DropDownItems("ExitToolStripMenuItem").Text = "&Beenden"
                .CommandsToolStripMenuItem.DropDownItems("SetTimeOnSlavesToolStripMenuItem").Text = "Mu&tteruhr auf Zeit von Nebenuhren setzen"
                .CommandsToolStripMenuItem.DropDownItems("MoveSlavesToExactThisTimeToolStripMenuItem").Text = "Nebenuhren auf exakt diese Zeit stellen"
                .CommandsToolStripMenuItem.DropDownItems("MoveSlavesToTimeToolStripMenuItem").Text = "Nebenuhren auf diese Zeit stellen."
                .LabelTimeOnSlaves.Text = "Zeit auf Nebenuhren:"
                .LabelSlaveClockState.Text = "Nebenuhren: "
                .DCF77ToolStripMenuItem.Text = "DCF77 Sychronisation aktivieren"
                .MasterclockToolStripMenuItem.Text = "Mutteruhr"
                .CommandsToolStripMenuItem.Text = "Befehle"
                .GroupBoxLastPowerfault.Text = "Status letzter Spannungsfall"
                .LabelTimeSalevePowerfault.Text = "Zeit auf Nebenuhren:"
                .LabelDate.Text = "Datum(nur im DCF77 Modus):"
                .SyncingGroupBox.Text = "Synchronisation aktiv"
                .LabelMinuteLeft.Text = "Verbleibende Minuten:"
                .LabelSyncSlavesTo.Text = "Synchronisiere Nebenuhren auf:"
                .LabelDCF.Text = "DCF 77 Nebenuhrsynchronisation ist: "
                .DCF77GroupBox.Text = "DCF77 Status"
                .LabelDCF77LastRefDate.Text = "Letzte empfangen Zeit:"
                .LabelLastResult.Text = "Letztes Ergebnis: "
                .LabelDCF77Stat.Text = "Status: "
                .LabelClockMode24h.Text = "Synchronisierungsmodus: "
                .LabelOutputPulseWidth.Text = "Ausgangspulsweite:"
                .SetSyncoToolStripMenuItem.Text = "Synchronisationmodus 12/24Stunden ändern"
                .SetOutputpulsewidthToolStripMenuItem.Text = "Ausgangspulsweite ändern"
                .HelpToolStripMenuItem.Text = "&Hilfe"
                .AboutToolStripMenuItem.Text = "Über"
            End With
            'SyncMode24hForm
            With SyncMode24h
                .Text = "Synchronisationsmodus 12/24 Stunden"
                .GroupBoxSyncmode.Text = "Synchronisationsmodus auswählen"
            End With
            'PulseWidthForm
            With SetPulseWidth
                .Text = "Ausgangspulsbreite"
                .GroupBoxSetOutputPulseWidth.Text = "Ausgangspulsbreite ändern"
            End With
            With PauseSlaves
                .Text = "Nebenuhr(en) Starten/Anhalten"
                .GroupBoxPauseContinue.Text = "Nebenuhr(en) Modus"
                ' These radio texts come from the translation object, so its Language must already
                ' be set before this method is called, as every caller does.
                .RadioButtonContinue.Text = oTranslatedStrings.ContinueSlaveClocks
                .RadioButtonPause.Text = oTranslatedStrings.HaltSlaveClocks
            End With
            With SetSlavesToExactTime
                .Text = "Nebenuhr(en) auf exakt diese Zeit stellen"
            End With
            With SetMasterToTimeOnSlaves
                .Text = "Mutteruhr auf die Zeit der Nebenuhr(en) stellen"
            End With
            With SetSlaveTime
                .Text = "Nebenuhr(en) auf diese Zeit stellen (+Zeit die dafür gebraucht wird)"
            End With
            With DCF77
                .Text = "Synchronisation mit DCF 77"
                .GroupBoxDCF77Sync.Text = "DCF77 Synchronisation"
                .RadioButtonDCF77SyncEnable.Text = oTranslatedStrings.DCF77EnableClock
                .RadioButtonDCF77SyncDisable.Text = oTranslatedStrings.DCF77DisableClock
            End With

            With ComSettings
                .Text = "COM Port auswählen"
            End With
            If Not bSerialConnected Then
                PauseSlavesLabel.Text = oTranslatedStrings.IsDisconnected
            Else
                If bSlaveClockPaused Then
                    PauseSlavesLabel.Text = oTranslatedStrings.Halted
                Else
                    PauseSlavesLabel.Text = oTranslatedStrings.Running
                End If
            End If
        Else
            'EN
            With Me
                .TabControl1.TabPages(0).Text = "Time on Slaveclocks"
                .MasterclockToolStripMenuItem.DropDownItems("SettingsToolStripMenuItem").Text = "&Settings"
                .MasterclockToolStripMenuItem.DropDownItems("ExitToolStripMenuItem").Text = "&Exit"
                .CommandsToolStripMenuItem.DropDownItems("SetTimeOnSlavesToolStripMenuItem").Text = "Set Masterclock to &Time on slaves"
                .CommandsToolStripMenuItem.DropDownItems("MoveSlavesToExactThisTimeToolStripMenuItem").Text = "Move Slaveclocks to exact this time"
                .CommandsToolStripMenuItem.DropDownItems("MoveSlavesToTimeToolStripMenuItem").Text = "Move Slaveclocks to this time"
                .CommandsToolStripMenuItem.DropDownItems("ConnectToolStripMenuItem").Text = "Connect"
                .LabelTimeOnSlaves.Text = "Time on slaves:"
                .LabelSlaveClockState.Text = "Slaveclocks are currently: "
                .DCF77ToolStripMenuItem.Text = "Enable Clock control with DCF77"
                .MasterclockToolStripMenuItem.Text = "Masterclock"
                .CommandsToolStripMenuItem.Text = "Commands"
                .GroupBoxLastPowerfault.Text = "At last Powerfault"
                .LabelTimeSalevePowerfault.Text = "Time on slaves:"
                .LabelDate.Text = "Date(only in DCF77 Mode):"
                .SyncingGroupBox.Text = "Syncing active"
                .LabelMinuteLeft.Text = "Minutes left:"
                .LabelSyncSlavesTo.Text = "Syncing slaves to: "
                .LabelDCF.Text = "DCF 77 slave controlling : "
                .DCF77GroupBox.Text = "DCF77 State"
                .LabelDCF77LastRefDate.Text = "Last received time:"
                .LabelLastResult.Text = "Last result: "
                .LabelDCF77Stat.Text = "Current State: "
                .LabelClockMode24h.Text = "Syncronisationmode: "
                .LabelOutputPulseWidth.Text = "Outputpulsewidth: "
                .SetSyncoToolStripMenuItem.Text = "Set syncronisationmode 12h/24h"
                .SetOutputpulsewidthToolStripMenuItem.Text = "Set Outputpulsewidth"
                .HelpToolStripMenuItem.Text = "&Help"
                .AboutToolStripMenuItem.Text = "About"
            End With
            'SyncMode24hForm

            With SyncMode24h
                SyncMode24h.Text = "Set syncmode 12/24Hours"
                .GroupBoxSyncmode.Text = "Choose syncmode"
            End With
            'PulseWidthForm
            With SetPulseWidth
                .Text = "Outputpulsewidth"
                .GroupBoxSetOutputPulseWidth.Text = "Changet outputpulsewidth"
            End With
            With PauseSlaves
                .Text = "Pause/continue Slaveclock(s)"
                .GroupBoxPauseContinue.Text = "Slaveclock(s) mode"
                .RadioButtonContinue.Text = oTranslatedStrings.ContinueSlaveClocks
                .RadioButtonPause.Text = oTranslatedStrings.HaltSlaveClocks
            End With
            With SetSlavesToExactTime
                .Text = "Set Slaveclock(s) to exact this time"
            End With
            With SetMasterToTimeOnSlaves
                .Text = "Set Masterclock to time on slave(s)"
            End With
            With SetSlaveTime
                .Text = "Set slaveclocks(Elapsed Time for set is added)"
            End With
            With DCF77
                .Text = "DCF 77 Clock control"
                .GroupBoxDCF77Sync.Text = "DCF77 Syncronisation"
                .RadioButtonDCF77SyncEnable.Text = oTranslatedStrings.DCF77EnableClock
                .RadioButtonDCF77SyncDisable.Text = oTranslatedStrings.DCF77DisableClock
            End With
            With ComSettings
                .Text = "Select COM Port"
            End With
        End If
            ' From here on the code runs for both languages. The state-dependent texts are rebuilt
            ' from the current flags, because the fixed texts above overwrite them, e.g. the DCF77
            ' menu item.
            With ComSettings.Cancel_Button
                .Text = oTranslatedStrings.cancel
            End With
            ' The title is reset to the program name alone; the clock's name comes back with the
            ' next gv read in fUpdateNameAndFirmwareVersion.
            Me.Text = oTranslatedStrings.ProgramName

            If bSerialConnected Then
                ConnectToolStripMenuItem.Text = oTranslatedStrings.Disconnect
            Else
                ConnectToolStripMenuItem.Text = oTranslatedStrings.Connect
            End If

            If bDCF77Enabled Then
                DCF77ToolStripMenuItem.Text = oTranslatedStrings.DCF77DisableClock
                DCF77StateLabel.Text = oTranslatedStrings.Enabled
            Else
                DCF77ToolStripMenuItem.Text = oTranslatedStrings.DCF77EnableClock
                DCF77StateLabel.Text = oTranslatedStrings.Disabled
            End If

            'PauseTheClockToolStripMenuItem
            If bSlaveClockPaused Then
                PauseTheClockToolStripMenuItem.Text = oTranslatedStrings.ContinueSlaveClocks
            Else    'Not paused,started before or never paused yet
                PauseTheClockToolStripMenuItem.Text = oTranslatedStrings.HaltSlaveClocks
            End If

            If Not bSerialConnected Then
                PauseSlavesLabel.Text = oTranslatedStrings.IsDisconnected
            Else
                If bSlaveClockPaused Then
                    PauseSlavesLabel.Text = oTranslatedStrings.Halted
                Else
                    PauseSlavesLabel.Text = oTranslatedStrings.Running
                End If
            End If

            ' Redraws the port label in the new language, unless no SerialPort object exists yet
            ' for a selected port name.
            fUpdateStatusBarCOMPort(oCOMPort, sCOMPort)
    End Sub

End Class
