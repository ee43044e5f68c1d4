<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetMasterToTimeOnSlaves
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.HourSetMasterNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.MinuteSetMasterNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.DoppelPunkt = New System.Windows.Forms.Label()
        Me.SetMasterFromSlaveStationClockControl = New StationClockControl.StationClockControl()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.HourSetMasterNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MinuteSetMasterNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(132, 123)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Abbrechen"
        '
        'HourSetMasterNumericUpDown
        '
        Me.HourSetMasterNumericUpDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourSetMasterNumericUpDown.Location = New System.Drawing.Point(23, 46)
        Me.HourSetMasterNumericUpDown.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.HourSetMasterNumericUpDown.Name = "HourSetMasterNumericUpDown"
        Me.HourSetMasterNumericUpDown.Size = New System.Drawing.Size(55, 38)
        Me.HourSetMasterNumericUpDown.TabIndex = 1
        Me.HourSetMasterNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'MinuteSetMasterNumericUpDown
        '
        Me.MinuteSetMasterNumericUpDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinuteSetMasterNumericUpDown.Location = New System.Drawing.Point(108, 46)
        Me.MinuteSetMasterNumericUpDown.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.MinuteSetMasterNumericUpDown.Name = "MinuteSetMasterNumericUpDown"
        Me.MinuteSetMasterNumericUpDown.Size = New System.Drawing.Size(59, 38)
        Me.MinuteSetMasterNumericUpDown.TabIndex = 2
        Me.MinuteSetMasterNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DoppelPunkt
        '
        Me.DoppelPunkt.AutoSize = True
        Me.DoppelPunkt.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DoppelPunkt.Location = New System.Drawing.Point(84, 46)
        Me.DoppelPunkt.Name = "DoppelPunkt"
        Me.DoppelPunkt.Size = New System.Drawing.Size(23, 31)
        Me.DoppelPunkt.TabIndex = 3
        Me.DoppelPunkt.Text = ":"
        '
        'SetMasterFromSlaveStationClockControl
        '
        Me.SetMasterFromSlaveStationClockControl.ClockDisabled = False
        Me.SetMasterFromSlaveStationClockControl.Location = New System.Drawing.Point(191, 23)
        Me.SetMasterFromSlaveStationClockControl.Name = "SetMasterFromSlaveStationClockControl"
        Me.SetMasterFromSlaveStationClockControl.ShowSecond = False
        Me.SetMasterFromSlaveStationClockControl.Size = New System.Drawing.Size(84, 84)
        Me.SetMasterFromSlaveStationClockControl.TabIndex = 4
        Me.SetMasterFromSlaveStationClockControl.Time = New Date(CType(0, Long))
        '
        'SetMasterToTimeOnSlaves
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(290, 164)
        Me.Controls.Add(Me.SetMasterFromSlaveStationClockControl)
        Me.Controls.Add(Me.DoppelPunkt)
        Me.Controls.Add(Me.MinuteSetMasterNumericUpDown)
        Me.Controls.Add(Me.HourSetMasterNumericUpDown)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SetMasterToTimeOnSlaves"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Set Masterclock to time on slave(s)"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.HourSetMasterNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MinuteSetMasterNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents HourSetMasterNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents MinuteSetMasterNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents DoppelPunkt As System.Windows.Forms.Label
    Friend WithEvents SetMasterFromSlaveStationClockControl As StationClockControl.StationClockControl

End Class
