Partial Class GTAIVSavegameBackupToolHelp_f
    Inherits System.Windows.Forms.Form

    Public WithEvents label1 As System.Windows.Forms.Label
    Public WithEvents button1 As System.Windows.Forms.Button
    Public WithEvents components As System.ComponentModel.IContainer
    Private Sub InitializeComponent()
        Me.label1 = New System.Windows.Forms.Label
        Me.button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(12, 12)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(400, 180)
        Me.label1.TabIndex = 0
        Me.label1.Text = "Backup : copies the XLive folder (Local AppData\Microsoft\XLive) and the GTA IV savegames folder (Documents or Local AppData\Rockstar Games\GTA IV\savegames) into Documents\GTA IV Savegame Backup Tool." & System.Environment.NewLine & System.Environment.NewLine & _
            "Restore : copies the backed up savegames and XLive folder back to where the game reads them." & System.Environment.NewLine & System.Environment.NewLine & _
            "Launch GTA IV Savegame Installer : select a folder holding a SGTA400 savegame file, then click on ""Install"" to install it in the GTA IV savegames folder."
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(337, 200)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(75, 23)
        Me.button1.TabIndex = 1
        Me.button1.Text = "OK"
        Me.button1.UseVisualStyleBackColor = True
        '
        'GTAIVSavegameBackupToolHelp
        '
        Me.ClientSize = New System.Drawing.Size(424, 235)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GTAIVSavegameBackupToolHelp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Help ?"
        Me.ResumeLayout(False)

    End Sub

End Class
