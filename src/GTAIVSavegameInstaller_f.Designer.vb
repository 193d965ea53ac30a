Partial Class GTAIVSavegameInstaller_f
    Inherits System.Windows.Forms.Form

    Public WithEvents linkLabel1 As System.Windows.Forms.LinkLabel
    Public WithEvents button1 As System.Windows.Forms.Button
    Public WithEvents button2 As System.Windows.Forms.Button
    Public WithEvents button3 As System.Windows.Forms.Button
    Public WithEvents label1 As System.Windows.Forms.Label
    Public WithEvents label2 As System.Windows.Forms.Label
    Public WithEvents folderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Public WithEvents components As System.ComponentModel.IContainer
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GTAIVSavegameInstaller_f))
        Me.linkLabel1 = New System.Windows.Forms.LinkLabel
        Me.button1 = New System.Windows.Forms.Button
        Me.button2 = New System.Windows.Forms.Button
        Me.button3 = New System.Windows.Forms.Button
        Me.label1 = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.folderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.SuspendLayout()
        '
        'linkLabel1
        '
        Me.linkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.linkLabel1.Location = New System.Drawing.Point(12, 238)
        Me.linkLabel1.Name = "linkLabel1"
        Me.linkLabel1.Size = New System.Drawing.Size(64, 18)
        Me.linkLabel1.TabIndex = 2
        Me.linkLabel1.TabStop = True
        Me.linkLabel1.Text = "About..."
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(257, 83)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(85, 23)
        Me.button1.TabIndex = 3
        Me.button1.Text = "Browse..."
        Me.button1.UseVisualStyleBackColor = True
        '
        'button2
        '
        Me.button2.Location = New System.Drawing.Point(257, 173)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(85, 23)
        Me.button2.TabIndex = 4
        Me.button2.Text = "Install"
        Me.button2.UseVisualStyleBackColor = True
        '
        'button3
        '
        Me.button3.Location = New System.Drawing.Point(346, 233)
        Me.button3.Name = "button3"
        Me.button3.Size = New System.Drawing.Size(75, 23)
        Me.button3.TabIndex = 5
        Me.button3.Text = "Close"
        Me.button3.UseVisualStyleBackColor = True
        '
        'label1
        '
        Me.label1.BackColor = System.Drawing.Color.Transparent
        Me.label1.Location = New System.Drawing.Point(176, 38)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(245, 42)
        Me.label1.TabIndex = 6
        Me.label1.Text = "1) Select the folder containing the GTA IV savegame file that you want to install :"
        '
        'label2
        '
        Me.label2.BackColor = System.Drawing.Color.Transparent
        Me.label2.Location = New System.Drawing.Point(176, 126)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(245, 44)
        Me.label2.TabIndex = 7
        Me.label2.Text = "2) Click on the ""Install"" button to install the GTA IV savegame files located in " & _
            "the folder previously selected :"
        '
        'GTAIVSavegameInstaller
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(433, 270)
        Me.Controls.Add(Me.button3)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.linkLabel1)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "GTAIVSavegameInstaller"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GTA IV Savegame Installer - By SelteTec"
        Me.ResumeLayout(False)

    End Sub

End Class
