Partial Class GTAIVSavegameBackupToolAbout_f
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
        Me.label1.Size = New System.Drawing.Size(300, 60)
        Me.label1.TabIndex = 0
        Me.label1.Text = "GTA IV Savegame Backup Tool + GTA IV Savegame Installer" & System.Environment.NewLine & System.Environment.NewLine & "By SelteTec"
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(237, 80)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(75, 23)
        Me.button1.TabIndex = 1
        Me.button1.Text = "OK"
        Me.button1.UseVisualStyleBackColor = True
        '
        'GTAIVSavegameBackupToolAbout
        '
        Me.ClientSize = New System.Drawing.Size(324, 115)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GTAIVSavegameBackupToolAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About..."
        Me.ResumeLayout(False)

    End Sub

End Class
