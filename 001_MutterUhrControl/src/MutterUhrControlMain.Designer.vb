<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MutterUhrControlMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MasterclockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COMPortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LanguageSpracheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeutschToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnglishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommandsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetTimeOnSlavesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveSlavesToExactThisTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveSlavesToTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PauseTheClockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DCF77ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetSyncoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetOutputpulsewidthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabelCOMPort = New System.Windows.Forms.ToolStripStatusLabel()
        Me.FirmwareVersionToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabelConnted = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TimerUpdateStatus = New System.Windows.Forms.Timer(Me.components)
        Me.TabPageDCF77 = New System.Windows.Forms.TabPage()
        Me.DCF77StateLabel = New System.Windows.Forms.Label()
        Me.LabelDCF = New System.Windows.Forms.Label()
        Me.DCF77GroupBox = New System.Windows.Forms.GroupBox()
        Me.DCF77CurrentStateLabel = New System.Windows.Forms.Label()
        Me.DCF77LastResultLabel = New System.Windows.Forms.Label()
        Me.DCF77ReceivedDateLabel = New System.Windows.Forms.Label()
        Me.LabelLastResult = New System.Windows.Forms.Label()
        Me.LabelDCF77LastRefDate = New System.Windows.Forms.Label()
        Me.LabelDCF77Stat = New System.Windows.Forms.Label()
        Me.TabPageSlaveTime = New System.Windows.Forms.TabPage()
        Me.SlaveTimeStationClockControl = New StationClockControl.StationClockControl()
        Me.LabelOutputPulseWidthValue = New System.Windows.Forms.Label()
        Me.LabelOutputPulseWidth = New System.Windows.Forms.Label()
        Me.Label24hModeValue = New System.Windows.Forms.Label()
        Me.LabelClockMode24h = New System.Windows.Forms.Label()
        Me.PauseSlavesLabel = New System.Windows.Forms.Label()
        Me.LabelSlaveClockState = New System.Windows.Forms.Label()
        Me.SyncingGroupBox = New System.Windows.Forms.GroupBox()
        Me.SyncSlavesToLabel = New System.Windows.Forms.Label()
        Me.MinutesLeftLabel = New System.Windows.Forms.Label()
        Me.LabelSyncSlavesTo = New System.Windows.Forms.Label()
        Me.LabelMinuteLeft = New System.Windows.Forms.Label()
        Me.NewClockTimeStationClockControl = New StationClockControl.StationClockControl()
        Me.TimeOnSlavesLabel = New System.Windows.Forms.Label()
        Me.GroupBoxLastPowerfault = New System.Windows.Forms.GroupBox()
        Me.DebugLabel = New System.Windows.Forms.Label()
        Me.PowerFaultDateOnSlavesLabel = New System.Windows.Forms.Label()
        Me.PowerFaultTimeOnSlavesLabel = New System.Windows.Forms.Label()
        Me.LabelDate = New System.Windows.Forms.Label()
        Me.LabelTimeSalevePowerfault = New System.Windows.Forms.Label()
        Me.LabelTimeOnSlaves = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TabPageDCF77.SuspendLayout()
        Me.DCF77GroupBox.SuspendLayout()
        Me.TabPageSlaveTime.SuspendLayout()
        Me.SyncingGroupBox.SuspendLayout()
        Me.GroupBoxLastPowerfault.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MasterclockToolStripMenuItem, Me.CommandsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(520, 24)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MasterclockToolStripMenuItem
        '
        Me.MasterclockToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.MasterclockToolStripMenuItem.Name = "MasterclockToolStripMenuItem"
        Me.MasterclockToolStripMenuItem.Size = New System.Drawing.Size(75, 20)
        Me.MasterclockToolStripMenuItem.Text = "Masterclock"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.COMPortToolStripMenuItem, Me.LanguageSpracheToolStripMenuItem})
        Me.SettingsToolStripMenuItem.Image = My.Resources.Resources.settings
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SettingsToolStripMenuItem.Text = "&Settings"
        '
        'COMPortToolStripMenuItem
        '
        Me.COMPortToolStripMenuItem.Name = "COMPortToolStripMenuItem"
        Me.COMPortToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.COMPortToolStripMenuItem.Text = "COM Port"
        '
        'LanguageSpracheToolStripMenuItem
        '
        Me.LanguageSpracheToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeutschToolStripMenuItem, Me.EnglishToolStripMenuItem})
        Me.LanguageSpracheToolStripMenuItem.Name = "LanguageSpracheToolStripMenuItem"
        Me.LanguageSpracheToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.LanguageSpracheToolStripMenuItem.Text = "Language/Sprache"
        '
        'DeutschToolStripMenuItem
        '
        Me.DeutschToolStripMenuItem.Name = "DeutschToolStripMenuItem"
        Me.DeutschToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.DeutschToolStripMenuItem.Text = "Deutsch"
        '
        'EnglishToolStripMenuItem
        '
        Me.EnglishToolStripMenuItem.Name = "EnglishToolStripMenuItem"
        Me.EnglishToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.EnglishToolStripMenuItem.Text = "English"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = My.Resources.Resources._Exit
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExitToolStripMenuItem.Text = "&Exit"
        '
        'CommandsToolStripMenuItem
        '
        Me.CommandsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectToolStripMenuItem, Me.SetTimeOnSlavesToolStripMenuItem, Me.MoveSlavesToExactThisTimeToolStripMenuItem, Me.MoveSlavesToTimeToolStripMenuItem, Me.PauseTheClockToolStripMenuItem, Me.DCF77ToolStripMenuItem, Me.SetSyncoToolStripMenuItem, Me.SetOutputpulsewidthToolStripMenuItem})
        Me.CommandsToolStripMenuItem.Name = "CommandsToolStripMenuItem"
        Me.CommandsToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.CommandsToolStripMenuItem.Text = "&Commands"
        '
        'ConnectToolStripMenuItem
        '
        Me.ConnectToolStripMenuItem.Image = My.Resources.Resources.Connect
        Me.ConnectToolStripMenuItem.Name = "ConnectToolStripMenuItem"
        Me.ConnectToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.ConnectToolStripMenuItem.Text = "Connect"
        '
        'SetTimeOnSlavesToolStripMenuItem
        '
        Me.SetTimeOnSlavesToolStripMenuItem.Enabled = False
        Me.SetTimeOnSlavesToolStripMenuItem.Image = My.Resources.Resources.clock
        Me.SetTimeOnSlavesToolStripMenuItem.Name = "SetTimeOnSlavesToolStripMenuItem"
        Me.SetTimeOnSlavesToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.SetTimeOnSlavesToolStripMenuItem.Text = "Set Masterclock to &Time on slaves"
        '
        'MoveSlavesToExactThisTimeToolStripMenuItem
        '
        Me.MoveSlavesToExactThisTimeToolStripMenuItem.Enabled = False
        Me.MoveSlavesToExactThisTimeToolStripMenuItem.Image = My.Resources.Resources.skip_forward_icon2
        Me.MoveSlavesToExactThisTimeToolStripMenuItem.Name = "MoveSlavesToExactThisTimeToolStripMenuItem"
        Me.MoveSlavesToExactThisTimeToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.MoveSlavesToExactThisTimeToolStripMenuItem.Text = "Move Slaves to exact this time"
        '
        'MoveSlavesToTimeToolStripMenuItem
        '
        Me.MoveSlavesToTimeToolStripMenuItem.Enabled = False
        Me.MoveSlavesToTimeToolStripMenuItem.Image = My.Resources.Resources.fast_forward_icon2
        Me.MoveSlavesToTimeToolStripMenuItem.Name = "MoveSlavesToTimeToolStripMenuItem"
        Me.MoveSlavesToTimeToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.MoveSlavesToTimeToolStripMenuItem.Text = "Move Slaves to time"
        '
        'PauseTheClockToolStripMenuItem
        '
        Me.PauseTheClockToolStripMenuItem.Enabled = False
        Me.PauseTheClockToolStripMenuItem.Image = My.Resources.Resources.halt
        Me.PauseTheClockToolStripMenuItem.Name = "PauseTheClockToolStripMenuItem"
        Me.PauseTheClockToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.PauseTheClockToolStripMenuItem.Text = "Halt slave clock(s)"
        '
        'DCF77ToolStripMenuItem
        '
        Me.DCF77ToolStripMenuItem.Enabled = False
        Me.DCF77ToolStripMenuItem.Image = My.Resources.Resources.antenna21
        Me.DCF77ToolStripMenuItem.Name = "DCF77ToolStripMenuItem"
        Me.DCF77ToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.DCF77ToolStripMenuItem.Text = "Enable Clock control with DCF77"
        '
        'SetSyncoToolStripMenuItem
        '
        Me.SetSyncoToolStripMenuItem.Enabled = False
        Me.SetSyncoToolStripMenuItem.Image = My.Resources.Resources.sync
        Me.SetSyncoToolStripMenuItem.Name = "SetSyncoToolStripMenuItem"
        Me.SetSyncoToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.SetSyncoToolStripMenuItem.Text = "Set syncronisationmode 12h/24h"
        '
        'SetOutputpulsewidthToolStripMenuItem
        '
        Me.SetOutputpulsewidthToolStripMenuItem.Enabled = False
        Me.SetOutputpulsewidthToolStripMenuItem.Image = My.Resources.Resources.pulse
        Me.SetOutputpulsewidthToolStripMenuItem.Name = "SetOutputpulsewidthToolStripMenuItem"
        Me.SetOutputpulsewidthToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.SetOutputpulsewidthToolStripMenuItem.Text = "Set Outputpulsewidth"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabelCOMPort, Me.FirmwareVersionToolStripStatusLabel, Me.ToolStripStatusLabelConnted})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 356)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(520, 22)
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabelCOMPort
        '
        Me.ToolStripStatusLabelCOMPort.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabelCOMPort.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.ToolStripStatusLabelCOMPort.Name = "ToolStripStatusLabelCOMPort"
        Me.ToolStripStatusLabelCOMPort.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripStatusLabelCOMPort.Size = New System.Drawing.Size(134, 17)
        Me.ToolStripStatusLabelCOMPort.Text = "COM Port: Not selected"
        '
        'FirmwareVersionToolStripStatusLabel
        '
        Me.FirmwareVersionToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.FirmwareVersionToolStripStatusLabel.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.FirmwareVersionToolStripStatusLabel.Name = "FirmwareVersionToolStripStatusLabel"
        Me.FirmwareVersionToolStripStatusLabel.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.FirmwareVersionToolStripStatusLabel.Size = New System.Drawing.Size(107, 17)
        Me.FirmwareVersionToolStripStatusLabel.Text = "Firmwareversion: "
        '
        'ToolStripStatusLabelConnted
        '
        Me.ToolStripStatusLabelConnted.AutoSize = False
        Me.ToolStripStatusLabelConnted.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabelConnted.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.ToolStripStatusLabelConnted.Name = "ToolStripStatusLabelConnted"
        Me.ToolStripStatusLabelConnted.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripStatusLabelConnted.Size = New System.Drawing.Size(175, 17)
        Me.ToolStripStatusLabelConnted.Text = "Status:Not connected"
        '
        'TimerUpdateStatus
        '
        Me.TimerUpdateStatus.Interval = 1000
        '
        'TabPageDCF77
        '
        Me.TabPageDCF77.Controls.Add(Me.DCF77StateLabel)
        Me.TabPageDCF77.Controls.Add(Me.LabelDCF)
        Me.TabPageDCF77.Controls.Add(Me.DCF77GroupBox)
        Me.TabPageDCF77.Location = New System.Drawing.Point(4, 22)
        Me.TabPageDCF77.Name = "TabPageDCF77"
        Me.TabPageDCF77.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDCF77.Size = New System.Drawing.Size(490, 303)
        Me.TabPageDCF77.TabIndex = 2
        Me.TabPageDCF77.Text = "DCF77"
        Me.TabPageDCF77.UseVisualStyleBackColor = True
        '
        'DCF77StateLabel
        '
        Me.DCF77StateLabel.AutoSize = True
        Me.DCF77StateLabel.Location = New System.Drawing.Point(227, 17)
        Me.DCF77StateLabel.Name = "DCF77StateLabel"
        Me.DCF77StateLabel.Size = New System.Drawing.Size(10, 13)
        Me.DCF77StateLabel.TabIndex = 3
        Me.DCF77StateLabel.Text = "-"
        '
        'LabelDCF
        '
        Me.LabelDCF.AutoSize = True
        Me.LabelDCF.Location = New System.Drawing.Point(29, 17)
        Me.LabelDCF.Name = "LabelDCF"
        Me.LabelDCF.Size = New System.Drawing.Size(131, 13)
        Me.LabelDCF.TabIndex = 2
        Me.LabelDCF.Text = "DCF 77 slave controlling : "
        '
        'DCF77GroupBox
        '
        Me.DCF77GroupBox.Controls.Add(Me.DCF77CurrentStateLabel)
        Me.DCF77GroupBox.Controls.Add(Me.DCF77LastResultLabel)
        Me.DCF77GroupBox.Controls.Add(Me.DCF77ReceivedDateLabel)
        Me.DCF77GroupBox.Controls.Add(Me.LabelLastResult)
        Me.DCF77GroupBox.Controls.Add(Me.LabelDCF77LastRefDate)
        Me.DCF77GroupBox.Controls.Add(Me.LabelDCF77Stat)
        Me.DCF77GroupBox.Location = New System.Drawing.Point(16, 42)
        Me.DCF77GroupBox.Name = "DCF77GroupBox"
        Me.DCF77GroupBox.Size = New System.Drawing.Size(459, 227)
        Me.DCF77GroupBox.TabIndex = 1
        Me.DCF77GroupBox.TabStop = False
        Me.DCF77GroupBox.Text = "DCF77 Status"
        Me.DCF77GroupBox.Visible = False
        '
        'DCF77CurrentStateLabel
        '
        Me.DCF77CurrentStateLabel.AutoSize = True
        Me.DCF77CurrentStateLabel.Location = New System.Drawing.Point(174, 92)
        Me.DCF77CurrentStateLabel.Name = "DCF77CurrentStateLabel"
        Me.DCF77CurrentStateLabel.Size = New System.Drawing.Size(16, 13)
        Me.DCF77CurrentStateLabel.TabIndex = 5
        Me.DCF77CurrentStateLabel.Text = "---"
        '
        'DCF77LastResultLabel
        '
        Me.DCF77LastResultLabel.AutoSize = True
        Me.DCF77LastResultLabel.Location = New System.Drawing.Point(174, 65)
        Me.DCF77LastResultLabel.Name = "DCF77LastResultLabel"
        Me.DCF77LastResultLabel.Size = New System.Drawing.Size(16, 13)
        Me.DCF77LastResultLabel.TabIndex = 4
        Me.DCF77LastResultLabel.Text = "---"
        '
        'DCF77ReceivedDateLabel
        '
        Me.DCF77ReceivedDateLabel.AutoSize = True
        Me.DCF77ReceivedDateLabel.Location = New System.Drawing.Point(174, 37)
        Me.DCF77ReceivedDateLabel.Name = "DCF77ReceivedDateLabel"
        Me.DCF77ReceivedDateLabel.Size = New System.Drawing.Size(109, 13)
        Me.DCF77ReceivedDateLabel.TabIndex = 3
        Me.DCF77ReceivedDateLabel.Text = "---------- --.--.---- --:--:-- ---"
        '
        'LabelLastResult
        '
        Me.LabelLastResult.AutoSize = True
        Me.LabelLastResult.Location = New System.Drawing.Point(13, 65)
        Me.LabelLastResult.Name = "LabelLastResult"
        Me.LabelLastResult.Size = New System.Drawing.Size(58, 13)
        Me.LabelLastResult.TabIndex = 2
        Me.LabelLastResult.Text = "Last result:"
        '
        'LabelDCF77LastRefDate
        '
        Me.LabelDCF77LastRefDate.AutoSize = True
        Me.LabelDCF77LastRefDate.Location = New System.Drawing.Point(13, 37)
        Me.LabelDCF77LastRefDate.Name = "LabelDCF77LastRefDate"
        Me.LabelDCF77LastRefDate.Size = New System.Drawing.Size(100, 13)
        Me.LabelDCF77LastRefDate.TabIndex = 1
        Me.LabelDCF77LastRefDate.Text = "Last received Date:"
        '
        'LabelDCF77Stat
        '
        Me.LabelDCF77Stat.AutoSize = True
        Me.LabelDCF77Stat.Location = New System.Drawing.Point(13, 92)
        Me.LabelDCF77Stat.Name = "LabelDCF77Stat"
        Me.LabelDCF77Stat.Size = New System.Drawing.Size(72, 13)
        Me.LabelDCF77Stat.TabIndex = 0
        Me.LabelDCF77Stat.Text = "Current State:"
        '
        'TabPageSlaveTime
        '
        Me.TabPageSlaveTime.BackColor = System.Drawing.Color.Transparent
        Me.TabPageSlaveTime.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPageSlaveTime.Controls.Add(Me.SlaveTimeStationClockControl)
        Me.TabPageSlaveTime.Controls.Add(Me.LabelOutputPulseWidthValue)
        Me.TabPageSlaveTime.Controls.Add(Me.LabelOutputPulseWidth)
        Me.TabPageSlaveTime.Controls.Add(Me.Label24hModeValue)
        Me.TabPageSlaveTime.Controls.Add(Me.LabelClockMode24h)
        Me.TabPageSlaveTime.Controls.Add(Me.PauseSlavesLabel)
        Me.TabPageSlaveTime.Controls.Add(Me.LabelSlaveClockState)
        Me.TabPageSlaveTime.Controls.Add(Me.SyncingGroupBox)
        Me.TabPageSlaveTime.Controls.Add(Me.TimeOnSlavesLabel)
        Me.TabPageSlaveTime.Controls.Add(Me.GroupBoxLastPowerfault)
        Me.TabPageSlaveTime.Controls.Add(Me.LabelTimeOnSlaves)
        Me.TabPageSlaveTime.ImageKey = "(Keine)"
        Me.TabPageSlaveTime.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSlaveTime.Name = "TabPageSlaveTime"
        Me.TabPageSlaveTime.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSlaveTime.Size = New System.Drawing.Size(490, 303)
        Me.TabPageSlaveTime.TabIndex = 0
        Me.TabPageSlaveTime.Text = "Time on Slaveclocks"
        '
        'SlaveTimeStationClockControl
        '
        Me.SlaveTimeStationClockControl.Location = New System.Drawing.Point(334, 8)
        Me.SlaveTimeStationClockControl.Name = "SlaveTimeStationClockControl"
        Me.SlaveTimeStationClockControl.Size = New System.Drawing.Size(150, 150)
        Me.SlaveTimeStationClockControl.TabIndex = 16
        Me.SlaveTimeStationClockControl.Time = New Date(0)
        '
        'LabelOutputPulseWidthValue
        '
        Me.LabelOutputPulseWidthValue.AutoSize = True
        Me.LabelOutputPulseWidthValue.Location = New System.Drawing.Point(182, 92)
        Me.LabelOutputPulseWidthValue.Name = "LabelOutputPulseWidthValue"
        Me.LabelOutputPulseWidthValue.Size = New System.Drawing.Size(10, 13)
        Me.LabelOutputPulseWidthValue.TabIndex = 15
        Me.LabelOutputPulseWidthValue.Text = "-"
        '
        'LabelOutputPulseWidth
        '
        Me.LabelOutputPulseWidth.AutoSize = True
        Me.LabelOutputPulseWidth.Location = New System.Drawing.Point(13, 92)
        Me.LabelOutputPulseWidth.Name = "LabelOutputPulseWidth"
        Me.LabelOutputPulseWidth.Size = New System.Drawing.Size(92, 13)
        Me.LabelOutputPulseWidth.TabIndex = 14
        Me.LabelOutputPulseWidth.Text = "Outputpulsewidth:"
        '
        'Label24hModeValue
        '
        Me.Label24hModeValue.AutoSize = True
        Me.Label24hModeValue.Location = New System.Drawing.Point(182, 66)
        Me.Label24hModeValue.Name = "Label24hModeValue"
        Me.Label24hModeValue.Size = New System.Drawing.Size(10, 13)
        Me.Label24hModeValue.TabIndex = 13
        Me.Label24hModeValue.Text = "-"
        '
        'LabelClockMode24h
        '
        Me.LabelClockMode24h.AutoSize = True
        Me.LabelClockMode24h.Location = New System.Drawing.Point(13, 66)
        Me.LabelClockMode24h.Name = "LabelClockMode24h"
        Me.LabelClockMode24h.Size = New System.Drawing.Size(108, 13)
        Me.LabelClockMode24h.TabIndex = 12
        Me.LabelClockMode24h.Text = "Syncronisationmode: "
        '
        'PauseSlavesLabel
        '
        Me.PauseSlavesLabel.AutoSize = True
        Me.PauseSlavesLabel.Location = New System.Drawing.Point(182, 38)
        Me.PauseSlavesLabel.Name = "PauseSlavesLabel"
        Me.PauseSlavesLabel.Size = New System.Drawing.Size(10, 13)
        Me.PauseSlavesLabel.TabIndex = 11
        Me.PauseSlavesLabel.Text = "-"
        '
        'LabelSlaveClockState
        '
        Me.LabelSlaveClockState.AutoSize = True
        Me.LabelSlaveClockState.Location = New System.Drawing.Point(13, 38)
        Me.LabelSlaveClockState.Name = "LabelSlaveClockState"
        Me.LabelSlaveClockState.Size = New System.Drawing.Size(132, 13)
        Me.LabelSlaveClockState.TabIndex = 10
        Me.LabelSlaveClockState.Text = "Slaveclocks are currently: "
        '
        'SyncingGroupBox
        '
        Me.SyncingGroupBox.Controls.Add(Me.SyncSlavesToLabel)
        Me.SyncingGroupBox.Controls.Add(Me.MinutesLeftLabel)
        Me.SyncingGroupBox.Controls.Add(Me.LabelSyncSlavesTo)
        Me.SyncingGroupBox.Controls.Add(Me.LabelMinuteLeft)
        Me.SyncingGroupBox.Controls.Add(Me.NewClockTimeStationClockControl)
        Me.SyncingGroupBox.Location = New System.Drawing.Point(7, 119)
        Me.SyncingGroupBox.Name = "SyncingGroupBox"
        Me.SyncingGroupBox.Size = New System.Drawing.Size(310, 83)
        Me.SyncingGroupBox.TabIndex = 9
        Me.SyncingGroupBox.TabStop = False
        Me.SyncingGroupBox.Text = "Syncing active"
        Me.SyncingGroupBox.Visible = False
        '
        'SyncSlavesToLabel
        '
        Me.SyncSlavesToLabel.AutoSize = True
        Me.SyncSlavesToLabel.Font = New System.Drawing.Font("Lucida Sans Typewriter", 8.25!)
        Me.SyncSlavesToLabel.Location = New System.Drawing.Point(169, 56)
        Me.SyncSlavesToLabel.Name = "SyncSlavesToLabel"
        Me.SyncSlavesToLabel.Size = New System.Drawing.Size(61, 12)
        Me.SyncSlavesToLabel.TabIndex = 4
        Me.SyncSlavesToLabel.Text = "--.--.--"
        '
        'MinutesLeftLabel
        '
        Me.MinutesLeftLabel.AutoSize = True
        Me.MinutesLeftLabel.Location = New System.Drawing.Point(168, 26)
        Me.MinutesLeftLabel.Name = "MinutesLeftLabel"
        Me.MinutesLeftLabel.Size = New System.Drawing.Size(13, 13)
        Me.MinutesLeftLabel.TabIndex = 3
        Me.MinutesLeftLabel.Text = "0"
        '
        'LabelSyncSlavesTo
        '
        Me.LabelSyncSlavesTo.AutoSize = True
        Me.LabelSyncSlavesTo.Location = New System.Drawing.Point(6, 55)
        Me.LabelSyncSlavesTo.Name = "LabelSyncSlavesTo"
        Me.LabelSyncSlavesTo.Size = New System.Drawing.Size(96, 13)
        Me.LabelSyncSlavesTo.TabIndex = 2
        Me.LabelSyncSlavesTo.Text = "Syncing slaves to: "
        '
        'LabelMinuteLeft
        '
        Me.LabelMinuteLeft.AutoSize = True
        Me.LabelMinuteLeft.Location = New System.Drawing.Point(6, 26)
        Me.LabelMinuteLeft.Name = "LabelMinuteLeft"
        Me.LabelMinuteLeft.Size = New System.Drawing.Size(64, 13)
        Me.LabelMinuteLeft.TabIndex = 1
        Me.LabelMinuteLeft.Text = "Minutes left:"
        '
        'NewClockTimeStationClockControl
        '
        Me.NewClockTimeStationClockControl.ClockDisabled = False
        Me.NewClockTimeStationClockControl.Location = New System.Drawing.Point(236, 9)
        Me.NewClockTimeStationClockControl.Name = "NewClockTimeStationClockControl"
        Me.NewClockTimeStationClockControl.Size = New System.Drawing.Size(68, 68)
        Me.NewClockTimeStationClockControl.TabIndex = 0
        Me.NewClockTimeStationClockControl.Time = New Date(0)
        '
        'TimeOnSlavesLabel
        '
        Me.TimeOnSlavesLabel.AutoSize = True
        Me.TimeOnSlavesLabel.Font = New System.Drawing.Font("Lucida Sans Typewriter", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeOnSlavesLabel.Location = New System.Drawing.Point(183, 13)
        Me.TimeOnSlavesLabel.Name = "TimeOnSlavesLabel"
        Me.TimeOnSlavesLabel.Size = New System.Drawing.Size(61, 12)
        Me.TimeOnSlavesLabel.TabIndex = 7
        Me.TimeOnSlavesLabel.Text = "--:--:--"
        '
        'GroupBoxLastPowerfault
        '
        Me.GroupBoxLastPowerfault.Controls.Add(Me.DebugLabel)
        Me.GroupBoxLastPowerfault.Controls.Add(Me.PowerFaultDateOnSlavesLabel)
        Me.GroupBoxLastPowerfault.Controls.Add(Me.PowerFaultTimeOnSlavesLabel)
        Me.GroupBoxLastPowerfault.Controls.Add(Me.LabelDate)
        Me.GroupBoxLastPowerfault.Controls.Add(Me.LabelTimeSalevePowerfault)
        Me.GroupBoxLastPowerfault.Location = New System.Drawing.Point(7, 208)
        Me.GroupBoxLastPowerfault.Name = "GroupBoxLastPowerfault"
        Me.GroupBoxLastPowerfault.Size = New System.Drawing.Size(477, 89)
        Me.GroupBoxLastPowerfault.TabIndex = 6
        Me.GroupBoxLastPowerfault.TabStop = False
        Me.GroupBoxLastPowerfault.Text = "At last Powerfault"
        '
        'DebugLabel
        '
        Me.DebugLabel.AutoSize = True
        Me.DebugLabel.Location = New System.Drawing.Point(251, 26)
        Me.DebugLabel.Name = "DebugLabel"
        Me.DebugLabel.Size = New System.Drawing.Size(39, 13)
        Me.DebugLabel.TabIndex = 12
        Me.DebugLabel.Text = "Label1"
        Me.DebugLabel.Visible = False
        '
        'PowerFaultDateOnSlavesLabel
        '
        Me.PowerFaultDateOnSlavesLabel.AutoSize = True
        Me.PowerFaultDateOnSlavesLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.PowerFaultDateOnSlavesLabel.Location = New System.Drawing.Point(155, 57)
        Me.PowerFaultDateOnSlavesLabel.Name = "PowerFaultDateOnSlavesLabel"
        Me.PowerFaultDateOnSlavesLabel.Size = New System.Drawing.Size(109, 13)
        Me.PowerFaultDateOnSlavesLabel.TabIndex = 8
        Me.PowerFaultDateOnSlavesLabel.Text = "---------- --.--.---- --:--:-- ---"
        '
        'PowerFaultTimeOnSlavesLabel
        '
        Me.PowerFaultTimeOnSlavesLabel.AutoSize = True
        Me.PowerFaultTimeOnSlavesLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.PowerFaultTimeOnSlavesLabel.Location = New System.Drawing.Point(155, 27)
        Me.PowerFaultTimeOnSlavesLabel.Name = "PowerFaultTimeOnSlavesLabel"
        Me.PowerFaultTimeOnSlavesLabel.Size = New System.Drawing.Size(22, 13)
        Me.PowerFaultTimeOnSlavesLabel.TabIndex = 7
        Me.PowerFaultTimeOnSlavesLabel.Text = "--:--"
        '
        'LabelDate
        '
        Me.LabelDate.AutoSize = True
        Me.LabelDate.Location = New System.Drawing.Point(6, 56)
        Me.LabelDate.Name = "LabelDate"
        Me.LabelDate.Size = New System.Drawing.Size(135, 13)
        Me.LabelDate.TabIndex = 6
        Me.LabelDate.Text = "Date(only in DCF77 Mode):"
        '
        'LabelTimeSalevePowerfault
        '
        Me.LabelTimeSalevePowerfault.AutoSize = True
        Me.LabelTimeSalevePowerfault.Location = New System.Drawing.Point(6, 26)
        Me.LabelTimeSalevePowerfault.Name = "LabelTimeSalevePowerfault"
        Me.LabelTimeSalevePowerfault.Size = New System.Drawing.Size(81, 13)
        Me.LabelTimeSalevePowerfault.TabIndex = 5
        Me.LabelTimeSalevePowerfault.Text = "Time on slaves:"
        '
        'LabelTimeOnSlaves
        '
        Me.LabelTimeOnSlaves.AutoSize = True
        Me.LabelTimeOnSlaves.Location = New System.Drawing.Point(13, 12)
        Me.LabelTimeOnSlaves.Name = "LabelTimeOnSlaves"
        Me.LabelTimeOnSlaves.Size = New System.Drawing.Size(81, 13)
        Me.LabelTimeOnSlaves.TabIndex = 3
        Me.LabelTimeOnSlaves.Text = "Time on slaves:"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageSlaveTime)
        Me.TabControl1.Controls.Add(Me.TabPageDCF77)
        Me.TabControl1.Location = New System.Drawing.Point(10, 27)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(498, 329)
        Me.TabControl1.TabIndex = 5
        '
        'MutterUhrControlMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 378)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MutterUhrControlMain"
        Me.Text = "Masterclock Controlprogram"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabPageDCF77.ResumeLayout(False)
        Me.TabPageDCF77.PerformLayout()
        Me.DCF77GroupBox.ResumeLayout(False)
        Me.DCF77GroupBox.PerformLayout()
        Me.TabPageSlaveTime.ResumeLayout(False)
        Me.TabPageSlaveTime.PerformLayout()
        Me.SyncingGroupBox.ResumeLayout(False)
        Me.SyncingGroupBox.PerformLayout()
        Me.GroupBoxLastPowerfault.ResumeLayout(False)
        Me.GroupBoxLastPowerfault.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MasterclockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents COMPortToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabelConnted As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabelCOMPort As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TimerUpdateStatus As System.Windows.Forms.Timer
    Friend WithEvents FirmwareVersionToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CommandsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetTimeOnSlavesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveSlavesToExactThisTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveSlavesToTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PauseTheClockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPageDCF77 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageSlaveTime As System.Windows.Forms.TabPage
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents DCF77GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents LabelDCF77Stat As System.Windows.Forms.Label
    Friend WithEvents LabelLastResult As System.Windows.Forms.Label
    Friend WithEvents LabelDCF77LastRefDate As System.Windows.Forms.Label
    Friend WithEvents LabelTimeOnSlaves As System.Windows.Forms.Label
    Friend WithEvents GroupBoxLastPowerfault As System.Windows.Forms.GroupBox
    Friend WithEvents LabelDate As System.Windows.Forms.Label
    Friend WithEvents LabelTimeSalevePowerfault As System.Windows.Forms.Label
    Friend WithEvents PowerFaultDateOnSlavesLabel As System.Windows.Forms.Label
    Friend WithEvents PowerFaultTimeOnSlavesLabel As System.Windows.Forms.Label
    Friend WithEvents TimeOnSlavesLabel As System.Windows.Forms.Label
    Friend WithEvents SyncingGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents NewClockTimeStationClockControl As StationClockControl.StationClockControl
    Friend WithEvents DCF77ReceivedDateLabel As System.Windows.Forms.Label
    Friend WithEvents DCF77LastResultLabel As System.Windows.Forms.Label
    Friend WithEvents DCF77CurrentStateLabel As System.Windows.Forms.Label
    Friend WithEvents PauseSlavesLabel As System.Windows.Forms.Label
    Friend WithEvents LabelSlaveClockState As System.Windows.Forms.Label
    Friend WithEvents LabelMinuteLeft As System.Windows.Forms.Label
    Friend WithEvents SyncSlavesToLabel As System.Windows.Forms.Label
    Friend WithEvents MinutesLeftLabel As System.Windows.Forms.Label
    Friend WithEvents LabelSyncSlavesTo As System.Windows.Forms.Label
    Friend WithEvents DCF77ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DCF77StateLabel As System.Windows.Forms.Label
    Friend WithEvents LabelDCF As System.Windows.Forms.Label
    Friend WithEvents DebugLabel As System.Windows.Forms.Label
    Friend WithEvents LanguageSpracheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeutschToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnglishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label24hModeValue As System.Windows.Forms.Label
    Friend WithEvents LabelClockMode24h As System.Windows.Forms.Label
    Friend WithEvents SetSyncoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelOutputPulseWidth As System.Windows.Forms.Label
    Friend WithEvents LabelOutputPulseWidthValue As System.Windows.Forms.Label
    Friend WithEvents ConnectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetOutputpulsewidthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SlaveTimeStationClockControl As StationClockControl.StationClockControl
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
