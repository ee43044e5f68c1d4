<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetSlaveTime
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.SetSlavesTimeStationClockControl = New StationClockControl.StationClockControl
        Me.DoppelPunkt = New System.Windows.Forms.Label
        Me.MinuteSetSlaveTimeExactNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.HourSetSlaveTimeNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.MinuteSetSlaveTimeExactNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HourSetSlaveTimeNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(158, 123)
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
        'SetSlavesTimeStationClockControl
        '
        Me.SetSlavesTimeStationClockControl.ClockDisabled = False
        Me.SetSlavesTimeStationClockControl.Location = New System.Drawing.Point(191, 23)
        Me.SetSlavesTimeStationClockControl.Name = "SetSlavesTimeStationClockControl"
        Me.SetSlavesTimeStationClockControl.ShowSecond = False
        Me.SetSlavesTimeStationClockControl.Size = New System.Drawing.Size(84, 84)
        Me.SetSlavesTimeStationClockControl.TabIndex = 10
        Me.SetSlavesTimeStationClockControl.Time = New Date(CType(0, Long))
        '
        'DoppelPunkt
        '
        Me.DoppelPunkt.AutoSize = True
        Me.DoppelPunkt.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DoppelPunkt.Location = New System.Drawing.Point(84, 46)
        Me.DoppelPunkt.Name = "DoppelPunkt"
        Me.DoppelPunkt.Size = New System.Drawing.Size(23, 31)
        Me.DoppelPunkt.TabIndex = 9
        Me.DoppelPunkt.Text = ":"
        '
        'MinuteSetSlaveTimeExactNumericUpDown
        '
        Me.MinuteSetSlaveTimeExactNumericUpDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinuteSetSlaveTimeExactNumericUpDown.Location = New System.Drawing.Point(108, 46)
        Me.MinuteSetSlaveTimeExactNumericUpDown.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.MinuteSetSlaveTimeExactNumericUpDown.Name = "MinuteSetSlaveTimeExactNumericUpDown"
        Me.MinuteSetSlaveTimeExactNumericUpDown.Size = New System.Drawing.Size(59, 38)
        Me.MinuteSetSlaveTimeExactNumericUpDown.TabIndex = 8
        Me.MinuteSetSlaveTimeExactNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'HourSetSlaveTimeNumericUpDown
        '
        Me.HourSetSlaveTimeNumericUpDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourSetSlaveTimeNumericUpDown.Location = New System.Drawing.Point(23, 46)
        Me.HourSetSlaveTimeNumericUpDown.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.HourSetSlaveTimeNumericUpDown.Name = "HourSetSlaveTimeNumericUpDown"
        Me.HourSetSlaveTimeNumericUpDown.Size = New System.Drawing.Size(55, 38)
        Me.HourSetSlaveTimeNumericUpDown.TabIndex = 7
        Me.HourSetSlaveTimeNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SetSlaveTime
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(316, 164)
        Me.Controls.Add(Me.SetSlavesTimeStationClockControl)
        Me.Controls.Add(Me.DoppelPunkt)
        Me.Controls.Add(Me.MinuteSetSlaveTimeExactNumericUpDown)
        Me.Controls.Add(Me.HourSetSlaveTimeNumericUpDown)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SetSlaveTime"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Set slaveclocks(Elapsed Time for set is added)"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.MinuteSetSlaveTimeExactNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HourSetSlaveTimeNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents SetSlavesTimeStationClockControl As StationClockControl.StationClockControl
    Friend WithEvents DoppelPunkt As System.Windows.Forms.Label
    Friend WithEvents MinuteSetSlaveTimeExactNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents HourSetSlaveTimeNumericUpDown As System.Windows.Forms.NumericUpDown
End Class
