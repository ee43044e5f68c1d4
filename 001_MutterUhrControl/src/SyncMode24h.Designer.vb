<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SyncMode24h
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
        Me.GroupBoxSyncmode = New System.Windows.Forms.GroupBox
        Me.RadioButton24h = New System.Windows.Forms.RadioButton
        Me.RadioButton12h = New System.Windows.Forms.RadioButton
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBoxSyncmode.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(133, 113)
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
        'GroupBoxSyncmode
        '
        Me.GroupBoxSyncmode.Controls.Add(Me.RadioButton24h)
        Me.GroupBoxSyncmode.Controls.Add(Me.RadioButton12h)
        Me.GroupBoxSyncmode.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxSyncmode.Name = "GroupBoxSyncmode"
        Me.GroupBoxSyncmode.Size = New System.Drawing.Size(261, 88)
        Me.GroupBoxSyncmode.TabIndex = 1
        Me.GroupBoxSyncmode.TabStop = False
        Me.GroupBoxSyncmode.Text = "Choose syncmode"
        '
        'RadioButton24h
        '
        Me.RadioButton24h.AutoSize = True
        Me.RadioButton24h.Location = New System.Drawing.Point(15, 52)
        Me.RadioButton24h.Name = "RadioButton24h"
        Me.RadioButton24h.Size = New System.Drawing.Size(68, 17)
        Me.RadioButton24h.TabIndex = 1
        Me.RadioButton24h.Text = "24 Hours"
        Me.RadioButton24h.UseVisualStyleBackColor = True
        '
        'RadioButton12h
        '
        Me.RadioButton12h.AutoSize = True
        Me.RadioButton12h.Checked = True
        Me.RadioButton12h.Location = New System.Drawing.Point(15, 19)
        Me.RadioButton12h.Name = "RadioButton12h"
        Me.RadioButton12h.Size = New System.Drawing.Size(68, 17)
        Me.RadioButton12h.TabIndex = 0
        Me.RadioButton12h.TabStop = True
        Me.RadioButton12h.Text = "12 Hours"
        Me.RadioButton12h.UseVisualStyleBackColor = True
        '
        'SyncMode24h
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(291, 154)
        Me.Controls.Add(Me.GroupBoxSyncmode)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SyncMode24h"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Syncmode"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBoxSyncmode.ResumeLayout(False)
        Me.GroupBoxSyncmode.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBoxSyncmode As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton24h As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton12h As System.Windows.Forms.RadioButton

End Class
