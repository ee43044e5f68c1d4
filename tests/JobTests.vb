Imports System.Globalization

''' <summary>
''' One test a job of the program, driven as a user drives it, against the master clock stand-in.
''' </summary>
Public Class JobTests
    Private Const NO_POWER_FAULT As String = "Es wurde noch kein Spannungsausfall erfasst"

    <Fact>
    Public Sub J1_FirstStartAsksForThePortStoresItAndConnects()
        fRunProgram("name=Bahnhof", Sub(oMain)
                                        ' The test's port ends up in the registry under the
                                        ' program's port key, so later starts can find it.
                                        Assert.Equal(STANDIN_PORT, fGetRegistry().GetValue(MutterUhrControlMain.REGISTRY_KEY_COMPORT))
                                        Assert.Equal("Verbindung trennen", oMain.ConnectToolStripMenuItem.Text)
                                        ' Polling runs only while connected, so an enabled timer
                                        ' also shows that the connection stands.
                                        Assert.True(oMain.TimerUpdateStatus.Enabled)
                                        ' The title carries the name from the gv reply, which
                                        ' comes only after the first poll, so the test waits for
                                        ' it rather than checking at once.
                                        Assert.True(fWaitFor(Function() oMain.Text = "Steuerprogramm für Mutteruhr: Bahnhof"))
                                        ' An empty list means the start showed no message box.
                                        Assert.Empty(aMessages)
                                    End Sub, False)
    End Sub

    <Fact>
    Public Sub J2_PollingShowsTheStatusOfTheClock()
        fRunProgram("name=Bahnhof firmware=2.5", Sub(oMain)
                                                     Dim sFirst As String = oMain.TimeOnSlavesLabel.Text
                                                     Assert.True(fWaitFor(Function() oMain.TimeOnSlavesLabel.Text <> sFirst))
                                                     ' The label and the clock face are filled from the
                                                     ' same reply and must agree to the second.
                                                     Assert.Equal(oMain.SlaveTimeStationClockControl.Time.ToString("HH:mm:ss"), oMain.TimeOnSlavesLabel.Text)
                                                     Assert.False(oMain.SlaveTimeStationClockControl.ClockDisabled)
                                                     Assert.True(fWaitFor(Function() oMain.Text = "Steuerprogramm für Mutteruhr: Bahnhof"))
                                                     Assert.Equal("Firmwareversion: 2.5", oMain.FirmwareVersionToolStripStatusLabel.Text)
                                                     Assert.Equal("in Betrieb", oMain.PauseSlavesLabel.Text)
                                                     Assert.Equal("12 Stunden", oMain.Label24hModeValue.Text)
                                                     Assert.Equal("400 ms", oMain.LabelOutputPulseWidthValue.Text)
                                                     Assert.Equal(STANDIN_PORT & ": Verbunden", oMain.ToolStripStatusLabelCOMPort.Text)
                                                     ' Only the start of the status text is fixed, so the
                                                     ' rest is left unchecked.
                                                     Assert.StartsWith("Status: Ok(", oMain.ToolStripStatusLabelConnted.Text)
                                                 End Sub)
    End Sub

    <Fact>
    Public Sub J3_ComPortDialogSwitchesToTheChosenPortAndStoresIt()
        fRunProgram("", Sub(oMain)
                            Dim oComSettings As ComSettings = Global.MutterUhrControl.My.MyProject.Forms.MutterUhrControl_ComSettings
                            Dim oSecond As Process = fStartStandIn("/dev/ttyUSB1", "name=Zweite")
                            Try
                                ' Cancel keeps the stored port, and the open port with it.
                                fAnswer(oComSettings, Sub()
                                                          oComSettings.ComboBoxComPorts.SelectedItem = "/dev/ttyUSB1"
                                                          oComSettings.Cancel_Button.PerformClick()
                                                      End Sub)
                                oMain.COMPortToolStripMenuItem.PerformClick()
                                ' Cancel must neither switch ports nor close the one that is open.
                                Assert.Equal(STANDIN_PORT, oMain.oCOMPort.PortName)
                                Assert.True(oMain.oCOMPort.IsOpen)
                                fAnswer(oComSettings, Sub()
                                                          oComSettings.ComboBoxComPorts.SelectedItem = "/dev/ttyUSB1"
                                                          oComSettings.OK_Button.PerformClick()
                                                      End Sub)
                                oMain.COMPortToolStripMenuItem.PerformClick()
                                Assert.Equal("/dev/ttyUSB1", fGetRegistry().GetValue(MutterUhrControlMain.REGISTRY_KEY_COMPORT))
                                ' Opening the new port and the first poll take a while, so this
                                ' wait is given a longer limit.
                                Assert.True(fWaitFor(Function() oMain.Text = "Steuerprogramm für Mutteruhr: Zweite", 12))
                                Assert.Equal("/dev/ttyUSB1: Verbunden", oMain.ToolStripStatusLabelCOMPort.Text)
                                oMain.ConnectToolStripMenuItem.PerformClick()
                            Finally
                                fStopStandIn(oSecond)
                            End Try
                            ' The stored port is gone, so nothing is chosen: OK keeps the stored port.
                            fAnswer(oComSettings, Sub() oComSettings.OK_Button.PerformClick())
                            oMain.COMPortToolStripMenuItem.PerformClick()
                            Assert.Equal(-1, oComSettings.ComboBoxComPorts.SelectedIndex)
                            ' OK with nothing chosen must leave the stored port as it was.
                            Assert.Equal("/dev/ttyUSB1", fGetRegistry().GetValue(MutterUhrControlMain.REGISTRY_KEY_COMPORT))
                        End Sub)
    End Sub

    <Fact>
    Public Sub J4_LanguageSwitchesEveryTextAndIsStored()
        fRunProgram("", Sub(oMain)
                            ' The 12/24-hour dialog is not open, yet its title must follow the
                            ' language too.
                            Dim oSyncMode As SyncMode24h = Global.MutterUhrControl.My.MyProject.Forms.SyncMode24h
                            oMain.EnglishToolStripMenuItem.PerformClick()
                            Assert.Equal("Masterclock", oMain.MasterclockToolStripMenuItem.Text)
                            Assert.Equal("Disconnect", oMain.ConnectToolStripMenuItem.Text)
                            Assert.Equal("Set syncmode 12/24Hours", oSyncMode.Text)
                            Assert.True(oMain.EnglishToolStripMenuItem.Checked)
                            ' The choice is written to the registry at once, so the next start
                            ' uses the same language.
                            Assert.Equal("EN", fGetRegistry().GetValue(MutterUhrControlMain.REGISTRY_KEY_LANGUAGE))
                            oMain.DeutschToolStripMenuItem.PerformClick()
                            Assert.Equal("Mutteruhr", oMain.MasterclockToolStripMenuItem.Text)
                            Assert.Equal("Verbindung trennen", oMain.ConnectToolStripMenuItem.Text)
                            Assert.Equal("Synchronisationsmodus 12/24 Stunden", oSyncMode.Text)
                            Assert.False(oMain.EnglishToolStripMenuItem.Checked)
                            Assert.Equal("DE", fGetRegistry().GetValue(MutterUhrControlMain.REGISTRY_KEY_LANGUAGE))
                        End Sub)
    End Sub

    <Fact>
    Public Sub J5_DisconnectThenConnect()
        fRunProgram("", Sub(oMain)
                            ' The program starts connected, so this first click disconnects.
                            oMain.ConnectToolStripMenuItem.PerformClick()
                            Assert.Equal("Verbinden", oMain.ConnectToolStripMenuItem.Text)
                            Assert.Equal("Nicht verbunden", oMain.PauseSlavesLabel.Text)
                            ' While disconnected, commands to the clock are disabled and polling
                            ' stops.
                            Assert.False(oMain.SetTimeOnSlavesToolStripMenuItem.Enabled)
                            Assert.False(oMain.TimerUpdateStatus.Enabled)
                            oMain.ConnectToolStripMenuItem.PerformClick()
                            Assert.Equal("Verbindung trennen", oMain.ConnectToolStripMenuItem.Text)
                            Assert.True(oMain.SetTimeOnSlavesToolStripMenuItem.Enabled)
                            Assert.True(oMain.TimerUpdateStatus.Enabled)
                        End Sub)
    End Sub

    <Fact>
    Public Sub J6_SetMasterToTheTimeOnTheSlaves()
        fRunProgram("", Sub(oMain)
                            Dim oDialog As SetMasterToTimeOnSlaves = Global.MutterUhrControl.My.MyProject.Forms.SetMasterToTimeOnSlaves
                            fAnswer(oDialog, Sub()
                                                 oDialog.HourSetMasterNumericUpDown.Value = 7
                                                 oDialog.MinuteSetMasterNumericUpDown.Value = 5
                                                 oDialog.OK_Button.PerformClick()
                                             End Sub)
                            oMain.SetTimeOnSlavesToolStripMenuItem.PerformClick()
                            ' The dialog's clock face shows the time chosen in the spinners.
                            Assert.Equal("07:05", oDialog.SetMasterFromSlaveStationClockControl.Time.ToString("HH:mm"))
                            ' Because the slaves run on from 07:05:00, gst gives 07:05:ss only for
                            ' a minute, so the poll has to come within that time.
                            Assert.True(fWaitFor(Function() oMain.TimeOnSlavesLabel.Text.StartsWith("07:05:")))
                            Assert.Empty(aMessages)
                        End Sub)
    End Sub

    <Fact>
    Public Sub J7_MoveSlavesToExactlyThisTime()
        fRunProgram("", Sub(oMain)
                            ' Two hours ahead is reached forward at a minute per second, which
                            ' takes about 7200 / 60 = 120 seconds, so the move is still under way
                            ' while the test looks.
                            Dim oTarget As Date = Now.AddHours(2)
                            fMoveSlaves(oMain, Global.MutterUhrControl.My.MyProject.Forms.SetSlavesToExactTime, oTarget)
                            Assert.True(fWaitFor(Function() oMain.SyncingGroupBox.Visible))
                            Assert.Equal("Synchronisation aktiv (Vorwärts)", oMain.SyncingGroupBox.Text)
                            ' Only hour and minute are sent, so the target's seconds field is 0.
                            Assert.Equal(oTarget.ToString("HH:mm") & ":00", oMain.SyncSlavesToLabel.Text)
                            ' The target stands still while the slaves move.
                            fWaitFor(Function() oMain.SyncSlavesToLabel.Text <> oTarget.ToString("HH:mm") & ":00", 3)
                            Assert.Equal(oTarget.ToString("HH:mm") & ":00", oMain.SyncSlavesToLabel.Text)
                        End Sub)
    End Sub

    <Fact>
    Public Sub J8_MoveSlavesToThisTimePlusTheTimeNeeded()
        fRunProgram("", Sub(oMain)
                            Dim oTarget As Date = Now.AddHours(1)
                            fMoveSlaves(oMain, Global.MutterUhrControl.My.MyProject.Forms.SetSlaveTime, oTarget)
                            Assert.True(fWaitFor(Function() oMain.SyncingGroupBox.Visible))
                            Dim sFirst As String = oMain.SyncSlavesToLabel.Text
                            Assert.StartsWith(oTarget.ToString("HH:mm"), sFirst)
                            ' The target runs on while the slaves move.
                            Assert.True(fWaitFor(Function() oMain.SyncSlavesToLabel.Text <> sFirst))
                        End Sub)
    End Sub

    <Fact>
    Public Sub J9_HaltThenContinueTheSlaves()
        fRunProgram("", Sub(oMain)
                            Dim oDialog As PauseSlaves = Global.MutterUhrControl.My.MyProject.Forms.PauseSlaves
                            fAnswer(oDialog, Sub()
                                                 oDialog.RadioButtonPause.Checked = True
                                                 oDialog.OK_Button.PerformClick()
                                             End Sub)
                            oMain.PauseTheClockToolStripMenuItem.PerformClick()
                            Assert.Equal("gestoppt", oMain.PauseSlavesLabel.Text)
                            ' The menu item offers the opposite of the current state.
                            Assert.Equal("Nebenuhren starten", oMain.PauseTheClockToolStripMenuItem.Text)
                            fAnswer(oDialog, Sub()
                                                 oDialog.RadioButtonContinue.Checked = True
                                                 oDialog.OK_Button.PerformClick()
                                             End Sub)
                            oMain.PauseTheClockToolStripMenuItem.PerformClick()
                            Assert.Equal("in Betrieb", oMain.PauseSlavesLabel.Text)
                            Assert.Equal("Nebenuhren anhalten", oMain.PauseTheClockToolStripMenuItem.Text)
                        End Sub)
    End Sub

    <Fact>
    Public Sub J10_DCF77OnShowsTheDCF77TabAndOffHidesIt()
        fRunProgram("", Sub(oMain)
                            Dim oDialog As DCF77 = Global.MutterUhrControl.My.MyProject.Forms.DCF77
                            ' A control on a tab page that is not shown reports Visible as False,
                            ' so the second page is selected first, letting DCF77GroupBox.Visible
                            ' reflect the program's choice.
                            oMain.TabControl1.SelectedIndex = 1
                            fAnswer(oDialog, Sub()
                                                 oDialog.RadioButtonDCF77SyncEnable.Checked = True
                                                 oDialog.OK_Button.PerformClick()
                                             End Sub)
                            oMain.DCF77ToolStripMenuItem.PerformClick()
                            ' While DCF77 is enabled, gd7 reports state 1 and result 0, shown as
                            ' Empfange Daten and Ok.
                            Assert.Equal("Aktiv", oMain.DCF77StateLabel.Text)
                            Assert.True(oMain.DCF77GroupBox.Visible)
                            Assert.StartsWith(Now.ToString("dddd dd.MM.yyyy", New CultureInfo("de-DE")), oMain.DCF77ReceivedDateLabel.Text)
                            ' The zone suffix depends on whether daylight-saving time is in force
                            ' on this machine, so either is accepted.
                            Assert.Matches(" MES?Z$", oMain.DCF77ReceivedDateLabel.Text)
                            Assert.Equal("Ok", oMain.DCF77LastResultLabel.Text)
                            Assert.Equal("Empfange Daten", oMain.DCF77CurrentStateLabel.Text)
                            ' While DCF77 sets the slaves, both manual move commands are disabled.
                            Assert.False(oMain.MoveSlavesToExactThisTimeToolStripMenuItem.Enabled)
                            Assert.False(oMain.MoveSlavesToTimeToolStripMenuItem.Enabled)
                            fAnswer(oDialog, Sub()
                                                 oDialog.RadioButtonDCF77SyncDisable.Checked = True
                                                 oDialog.OK_Button.PerformClick()
                                             End Sub)
                            oMain.DCF77ToolStripMenuItem.PerformClick()
                            Assert.Equal("Deaktiviert", oMain.DCF77StateLabel.Text)
                            Assert.False(oMain.DCF77GroupBox.Visible)
                            ' Turning DCF77 off enables the move commands again and hides its
                            ' group.
                            Assert.True(oMain.MoveSlavesToTimeToolStripMenuItem.Enabled)
                        End Sub)
    End Sub

    <Fact>
    Public Sub J11_SyncMode24hThen12h()
        fRunProgram("", Sub(oMain)
                            Dim oDialog As SyncMode24h = Global.MutterUhrControl.My.MyProject.Forms.SyncMode24h
                            fAnswer(oDialog, Sub()
                                                 oDialog.RadioButton24h.Checked = True
                                                 oDialog.OK_Button.PerformClick()
                                             End Sub)
                            oMain.SetSyncoToolStripMenuItem.PerformClick()
                            Assert.Equal("24 Stunden", oMain.Label24hModeValue.Text)
                            fAnswer(oDialog, Sub()
                                                 oDialog.RadioButton12h.Checked = True
                                                 oDialog.OK_Button.PerformClick()
                                             End Sub)
                            oMain.SetSyncoToolStripMenuItem.PerformClick()
                            Assert.Equal("12 Stunden", oMain.Label24hModeValue.Text)
                        End Sub)
    End Sub

    <Fact>
    Public Sub J12_OutputPulseWidth()
        fRunProgram("", Sub(oMain)
                            Dim oDialog As SetPulseWidth = Global.MutterUhrControl.My.MyProject.Forms.SetPulseWidth
                            fAnswer(oDialog, Sub()
                                                 oDialog.ComboBoxPulseWidth.SelectedItem = "700 ms"
                                                 oDialog.OK_Button.PerformClick()
                                             End Sub)
                            oMain.SetOutputpulsewidthToolStripMenuItem.PerformClick()
                            Assert.Equal("700 ms", oMain.LabelOutputPulseWidthValue.Text)
                        End Sub)
    End Sub

    <Fact>
    Public Sub J13_SyncingDisplayForwardThenWaiting()
        fRunProgram("", Sub(oMain)
                            Dim oDialog As SetSlaveTime = Global.MutterUhrControl.My.MyProject.Forms.SetSlaveTime
                            Dim iMinutesLeft As Integer
                            ' Thirty minutes ahead, less the dropped seconds, is 1741 to 1800
                            ' seconds, and ceil(floor(ahead) / 60) makes 30 minutes left in each
                            ' case.
                            fMoveSlaves(oMain, oDialog, Now.AddMinutes(30))
                            Assert.True(fWaitFor(Function() oMain.SyncingGroupBox.Visible))
                            Assert.Equal("Synchronisation aktiv (Vorwärts)", oMain.SyncingGroupBox.Text)
                            ' The label text is converted to a number for the later comparison.
                            iMinutesLeft = oMain.MinutesLeftLabel.Text
                            ' The lower bound allows for polls that come after the slaves have
                            ' already closed part of the distance.
                            Assert.InRange(iMinutesLeft, 25, 30)
                            ' The slaves gain a minute a second on the target.
                            Assert.True(fWaitFor(Function() oMain.MinutesLeftLabel.Text < iMinutesLeft))
                            ' A target behind the slaves is waited for.
                            Dim oTarget As Date = Now.AddMinutes(-10)
                            fMoveSlaves(oMain, oDialog, oTarget)
                            Assert.True(fWaitFor(Function() oMain.SyncingGroupBox.Text = "Synchronisation aktiv (Wartenend)"))
                            Assert.True(oMain.SyncingGroupBox.Visible)
                            ' The distance counts the ten minutes plus whatever the slaves had
                            ' already gained in the first move, hence the wide range.
                            Assert.InRange(CInt(oMain.MinutesLeftLabel.Text), 10, 40)
                            Assert.StartsWith(oTarget.ToString("HH:mm"), oMain.SyncSlavesToLabel.Text)
                            ' The target's clock face and its label are filled from the same gnt
                            ' reply.
                            Assert.Equal(oMain.SyncSlavesToLabel.Text, oMain.NewClockTimeStationClockControl.Time.ToString("HH:mm:ss"))
                        End Sub)
    End Sub

    <Fact>
    Public Sub J14_LastPowerFaultWithAndWithoutARecord()
        ' faultslaves=7:5 makes the gls reply 7,5, which the program shows zero-padded; fault
        ' gives the glp date fields with weekday 2, shown as Dienstag.
        fRunProgram("fault=2026-12-01T07:05:00 faultslaves=7:5", Sub(oMain)
                                                                      Assert.Equal("07:05", oMain.PowerFaultTimeOnSlavesLabel.Text)
                                                                      Assert.Equal("Dienstag 01.12.2026 07:05:00", oMain.PowerFaultDateOnSlavesLabel.Text)
                                                                  End Sub)
        ' A second run without fault arguments, so glp answers with day 255.
        fRunProgram("", Sub(oMain)
                            Assert.Equal(NO_POWER_FAULT, oMain.PowerFaultTimeOnSlavesLabel.Text)
                            Assert.Equal(NO_POWER_FAULT, oMain.PowerFaultDateOnSlavesLabel.Text)
                        End Sub)
    End Sub

    <Fact>
    Public Sub J15_AboutShowsNameVersionAndAuthor()
        fRunProgram("", Sub(oMain)
                            oMain.AboutToolStripMenuItem.PerformClick()
                            ' The About box must be the only message shown, with exactly this
                            ' text.
                            Assert.Equal("Mutteruhr Verwaltungsprogramm Version 0.27 " & vbCrLf & vbCrLf & "Max Mustermann", aMessages.Single())
                        End Sub)
    End Sub

    <Fact>
    Public Sub J16_ExitEndsTheMessageLoop()
        fRunProgram("", Sub(oMain)
                            Dim bExitClicked As Boolean = False
                            ' The first tick after half a second clicks Exit and stretches the
                            ' interval to ten seconds; a second tick comes only if Exit did not
                            ' end the loop, and it ends the loop itself.
                            Dim oUser As New Timer With {.Interval = 500}
                            ' Clicks Exit; should the loop go on, it is ended after ten seconds.
                            AddHandler oUser.Tick, Sub()
                                                       If bExitClicked Then
                                                           oUser.Stop()
                                                           Application.ExitThread()
                                                       Else
                                                           bExitClicked = True
                                                           oUser.Interval = 10000
                                                           oMain.ExitToolStripMenuItem.PerformClick()
                                                       End If
                                                   End Sub
                            oUser.Start()
                            ' Application.Run blocks until the message loop on this thread ends.
                            Application.Run(oMain)
                            ' Only the second tick stops the timer, so a timer that is still
                            ' enabled shows that Exit ended the loop.
                            Assert.True(oUser.Enabled)
                            oUser.Stop()
                            oMain.oCOMPort.Close()
                        End Sub)
    End Sub

    <Fact>
    Public Sub ErrorPaths_AReplyOtherThanOkAndAClockThatStopsAnswering()
        fRunProgram("", Sub(oMain)
                            Dim oDialog As SetPulseWidth = Global.MutterUhrControl.My.MyProject.Forms.SetPulseWidth
                            ' With nothing chosen the width 1 is sent, which the clock refuses.
                            fAnswer(oDialog, Sub()
                                                 oDialog.ComboBoxPulseWidth.SelectedIndex = -1
                                                 oDialog.OK_Button.PerformClick()
                                             End Sub)
                            oMain.SetOutputpulsewidthToolStripMenuItem.PerformClick()
                            Assert.Equal("Fehler beim setzen der Ausgangspulsweite ERR", aMessages.Single())
                            Assert.Equal("400 ms", oMain.LabelOutputPulseWidthValue.Text)

                            fSignal(oStandIn, "STOP")
                            ' A timeout stops polling and disconnects, so this waits up to 15 for
                            ' the timer to turn off.
                            Assert.True(fWaitFor(Function() Not oMain.TimerUpdateStatus.Enabled, 15))
                            Assert.StartsWith("Status: Zeitüberschreitung", oMain.ToolStripStatusLabelConnted.Text)
                            Assert.Equal("Verbinden", oMain.ConnectToolStripMenuItem.Text)
                            Assert.Equal("Nicht verbunden", oMain.PauseSlavesLabel.Text)
                            Assert.True(oMain.SlaveTimeStationClockControl.ClockDisabled)
                            fSignal(oStandIn, "CONT")
                            oMain.ConnectToolStripMenuItem.PerformClick()
                            Assert.Equal("Verbindung trennen", oMain.ConnectToolStripMenuItem.Text)
                            Assert.True(oMain.TimerUpdateStatus.Enabled)
                        End Sub)
    End Sub

    ''' <summary>
    ''' Answers one of the two move dialogs with the hour and minute of oTarget, then opens it.
    ''' </summary>
    Private Sub fMoveSlaves(ByVal oMain As MutterUhrControlMain, ByVal oDialog As Form, ByVal oTarget As Date)
        ' The Controls order follows the designer, not the layout, so sorting by Left gives the
        ' hour spinner first and the minute spinner second.
        Dim aSpinners As NumericUpDown() = oDialog.Controls.OfType(Of NumericUpDown).OrderBy(Function(o) o.Left).ToArray()
        fAnswer(oDialog, Sub()
                             aSpinners(0).Value = oTarget.Hour
                             aSpinners(1).Value = oTarget.Minute
                             ' AcceptButton works for both dialogs without knowing the names of
                             ' their OK buttons.
                             oDialog.AcceptButton.PerformClick()
                         End Sub)
        ' Each dialog belongs to its own menu item, and SetSlaveTime is the one that moves to a
        ' target that runs on.
        If TypeOf oDialog Is SetSlaveTime Then
            oMain.MoveSlavesToTimeToolStripMenuItem.PerformClick()
        Else
            oMain.MoveSlavesToExactThisTimeToolStripMenuItem.PerformClick()
        End If
    End Sub
End Class
