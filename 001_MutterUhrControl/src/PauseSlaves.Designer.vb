<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PauseSlaves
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GroupBoxPauseContinue = New System.Windows.Forms.GroupBox()
        Me.RadioButtonPause = New System.Windows.Forms.RadioButton()
        Me.RadioButtonContinue = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBoxPauseContinue.SuspendLayout()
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
        'GroupBoxPauseContinue
        '
        Me.GroupBoxPauseContinue.Controls.Add(Me.RadioButtonPause)
        Me.GroupBoxPauseContinue.Controls.Add(Me.RadioButtonContinue)
        Me.GroupBoxPauseContinue.Location = New System.Drawing.Point(9, 12)
        Me.GroupBoxPauseContinue.Name = "GroupBoxPauseContinue"
        Me.GroupBoxPauseContinue.Size = New System.Drawing.Size(281, 87)
        Me.GroupBoxPauseContinue.TabIndex = 4
        Me.GroupBoxPauseContinue.TabStop = False
        Me.GroupBoxPauseContinue.Text = "Slaveclock(s) mode"
        '
        'RadioButtonPause
        '
        Me.RadioButtonPause.AutoSize = True
        Me.RadioButtonPause.Location = New System.Drawing.Point(15, 53)
        Me.RadioButtonPause.Name = "RadioButtonPause"
        Me.RadioButtonPause.Size = New System.Drawing.Size(55, 17)
        Me.RadioButtonPause.TabIndex = 1
        Me.RadioButtonPause.TabStop = True
        Me.RadioButtonPause.Text = "Pause"
        Me.RadioButtonPause.UseVisualStyleBackColor = True
        '
        'RadioButtonContinue
        '
        Me.RadioButtonContinue.AutoSize = True
        Me.RadioButtonContinue.Location = New System.Drawing.Point(15, 20)
        Me.RadioButtonContinue.Name = "RadioButtonContinue"
        Me.RadioButtonContinue.Size = New System.Drawing.Size(67, 17)
        Me.RadioButtonContinue.TabIndex = 0
        Me.RadioButtonContinue.TabStop = True
        Me.RadioButtonContinue.Text = "Continue"
        Me.RadioButtonContinue.UseVisualStyleBackColor = True
        '
        'PauseSlaves
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(302, 146)
        Me.Controls.Add(Me.GroupBoxPauseContinue)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PauseSlaves"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pause/continue Slaveclock(s)"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBoxPauseContinue.ResumeLayout(False)
        Me.GroupBoxPauseContinue.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBoxPauseContinue As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonPause As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonContinue As System.Windows.Forms.RadioButton

End Class
