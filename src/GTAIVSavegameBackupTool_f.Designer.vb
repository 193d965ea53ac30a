Partial Public Class GTAIVSavegameBackupTool_f
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Public WithEvents components As System.ComponentModel.IContainer

    Public WithEvents button1 As System.Windows.Forms.Button
    Public WithEvents button2 As System.Windows.Forms.Button
    Public WithEvents button4 As System.Windows.Forms.Button
    Public WithEvents linkLabel1 As System.Windows.Forms.LinkLabel
    Public WithEvents linkLabel2 As System.Windows.Forms.LinkLabel
    Public WithEvents button5 As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GTAIVSavegameBackupTool_f))
        Me.button1 = New System.Windows.Forms.Button()
        Me.button2 = New System.Windows.Forms.Button()
        Me.button4 = New System.Windows.Forms.Button()
        Me.linkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.linkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.button5 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'button1
        '
        Me.button1.Font = New System.Drawing.Font("Segoe UI", 10.25!)
        Me.button1.Location = New System.Drawing.Point(163, 55)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(125, 49)
        Me.button1.TabIndex = 0
        Me.button1.Text = "Backup"
        Me.button1.UseVisualStyleBackColor = True
        '
        'button2
        '
        Me.button2.Font = New System.Drawing.Font("Segoe UI", 10.25!)
        Me.button2.Location = New System.Drawing.Point(163, 121)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(125, 49)
        Me.button2.TabIndex = 1
        Me.button2.Text = "Restore"
        Me.button2.UseVisualStyleBackColor = True
        '
        'button4
        '
        Me.button4.Location = New System.Drawing.Point(356, 245)
        Me.button4.Name = "button4"
        Me.button4.Size = New System.Drawing.Size(75, 23)
        Me.button4.TabIndex = 3
        Me.button4.Text = "Exit"
        Me.button4.UseVisualStyleBackColor = True
        '
        'linkLabel1
        '
        Me.linkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.linkLabel1.Location = New System.Drawing.Point(335, 9)
        Me.linkLabel1.Name = "linkLabel1"
        Me.linkLabel1.Size = New System.Drawing.Size(51, 23)
        Me.linkLabel1.TabIndex = 4
        Me.linkLabel1.TabStop = True
        Me.linkLabel1.Text = "About..."
        '
        'linkLabel2
        '
        Me.linkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.linkLabel2.Location = New System.Drawing.Point(392, 9)
        Me.linkLabel2.Name = "linkLabel2"
        Me.linkLabel2.Size = New System.Drawing.Size(39, 17)
        Me.linkLabel2.TabIndex = 5
        Me.linkLabel2.TabStop = True
        Me.linkLabel2.Text = "Help ?"
        '
        'button5
        '
        Me.button5.Location = New System.Drawing.Point(131, 194)
        Me.button5.Name = "button5"
        Me.button5.Size = New System.Drawing.Size(203, 23)
        Me.button5.TabIndex = 6
        Me.button5.Text = "Launch GTA IV Savegame Installer"
        Me.button5.UseVisualStyleBackColor = True
        '
        'GTAIVSavegameBackupTool
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(443, 280)
        Me.Controls.Add(Me.button5)
        Me.Controls.Add(Me.linkLabel2)
        Me.Controls.Add(Me.linkLabel1)
        Me.Controls.Add(Me.button4)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.button1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "GTAIVSavegameBackupTool"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GTA IV Savegame Backup Tool - By SelteTec"
        Me.ResumeLayout(False)

    End Sub

End Class
