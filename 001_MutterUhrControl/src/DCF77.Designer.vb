<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DCF77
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.GroupBoxDCF77Sync = New System.Windows.Forms.GroupBox
        Me.RadioButtonDCF77SyncDisable = New System.Windows.Forms.RadioButton
        Me.RadioButtonDCF77SyncEnable = New System.Windows.Forms.RadioButton
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBoxDCF77Sync.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(144, 105)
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
        'GroupBoxDCF77Sync
        '
        Me.GroupBoxDCF77Sync.Controls.Add(Me.RadioButtonDCF77SyncDisable)
        Me.GroupBoxDCF77Sync.Controls.Add(Me.RadioButtonDCF77SyncEnable)
        Me.GroupBoxDCF77Sync.Location = New System.Drawing.Point(9, 12)
        Me.GroupBoxDCF77Sync.Name = "GroupBoxDCF77Sync"
        Me.GroupBoxDCF77Sync.Size = New System.Drawing.Size(280, 87)
        Me.GroupBoxDCF77Sync.TabIndex = 7
        Me.GroupBoxDCF77Sync.TabStop = False
        Me.GroupBoxDCF77Sync.Text = "DCF77 Syncronisation"
        '
        'RadioButtonDCF77SyncDisable
        '
        Me.RadioButtonDCF77SyncDisable.AutoSize = True
        Me.RadioButtonDCF77SyncDisable.Location = New System.Drawing.Point(16, 55)
        Me.RadioButtonDCF77SyncDisable.Name = "RadioButtonDCF77SyncDisable"
        Me.RadioButtonDCF77SyncDisable.Size = New System.Drawing.Size(60, 17)
        Me.RadioButtonDCF77SyncDisable.TabIndex = 1
        Me.RadioButtonDCF77SyncDisable.TabStop = True
        Me.RadioButtonDCF77SyncDisable.Text = "Disable"
        Me.RadioButtonDCF77SyncDisable.UseVisualStyleBackColor = True
        '
        'RadioButtonDCF77SyncEnable
        '
        Me.RadioButtonDCF77SyncEnable.AutoSize = True
        Me.RadioButtonDCF77SyncEnable.Location = New System.Drawing.Point(16, 19)
        Me.RadioButtonDCF77SyncEnable.Name = "RadioButtonDCF77SyncEnable"
        Me.RadioButtonDCF77SyncEnable.Size = New System.Drawing.Size(58, 17)
        Me.RadioButtonDCF77SyncEnable.TabIndex = 0
        Me.RadioButtonDCF77SyncEnable.TabStop = True
        Me.RadioButtonDCF77SyncEnable.Text = "Enable"
        Me.RadioButtonDCF77SyncEnable.UseVisualStyleBackColor = True
        '
        'DCF77
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(302, 146)
        Me.Controls.Add(Me.GroupBoxDCF77Sync)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DCF77"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DCF 77 clock control"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBoxDCF77Sync.ResumeLayout(False)
        Me.GroupBoxDCF77Sync.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBoxDCF77Sync As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonDCF77SyncDisable As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonDCF77SyncEnable As System.Windows.Forms.RadioButton

End Class
