''' <summary>
''' Lets the user pick a folder that holds an SGTA400 savegame, then copies it into the game's
''' savegames folder under the user's documents, or under the LOCALAPPDATA path when that folder is
''' absent. Browsing stores the chosen path in folderbrowser1, which install_click reads later, so
''' browsing must happen first for the install to find a source file. Installing puts the file into
''' a Savegames folder beside the executable, copies that whole folder to the target and then
''' deletes the staged file. Every handler catches exceptions and shows them in a message box
''' instead of letting them escape.
''' </summary>
Public Class GTAIVSavegameInstaller_f
    Public Sub New()
        InitializeComponent()
    End Sub
    Sub browse_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button1.Click
        Try
            If (folderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                folderbrowser1 = folderBrowserDialog1.SelectedPath
            Else
                ' On cancel the path is cleared; concatenation treats Nothing as empty, so the
                ' check below tests "\SGTA400" and the message shows no folder.
                folderbrowser1 = Nothing
            End If
            ' Only the presence of a file named SGTA400 is checked; its contents are not examined.
            fileexist1 = My.Computer.FileSystem.FileExists(folderbrowser1 & "\SGTA400")
            If fileexist1 = False Then
                MessageBox.Show("You selected the folder below : " & folderbrowser1 & " ." & System.Environment.NewLine & System.Environment.NewLine & "There is no valid savegame files in this folder.", "GTA IV Savegame Installer", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("You selected the folder below : " & folderbrowser1 & " .", "GTA IV Savegame Installer", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GTAIVSavegameBackupTool", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Sub install_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button2.Click
        Try
            folderexist3 = My.Computer.FileSystem.DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\Rockstar Games\GTA IV\savegames")
            ' The documents location is used only when its savegames folder already exists;
            ' otherwise the LOCALAPPDATA location is used, and CopyDirectory creates the missing
            ' folders.
            If folderexist3 = "True" Then
                ' Overwrite is True on both copies, so an existing savegame at the staging folder
                ' or the destination is replaced.
                My.Computer.FileSystem.CopyFile(folderbrowser1 & "\SGTA400", Application.StartupPath + "\Savegames\user_e0000030748069bf\SGTA400", True)
                My.Computer.FileSystem.CopyDirectory(Application.StartupPath + "\Savegames\user_e0000030748069bf", Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\Rockstar Games\GTA IV\savegames\user_e0000030748069bf", True)
                ' The staged copy is removed permanently, bypassing the recycle bin, so the
                ' bundled folder holds no user file between runs.
                My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\Savegames\user_e0000030748069bf\SGTA400", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                MessageBox.Show("Installation completed !", "GTA IV Savegame Installer", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' The same three steps as above, with only the destination root changed.
                My.Computer.FileSystem.CopyFile(folderbrowser1 & "\SGTA400", Application.StartupPath + "\Savegames\user_e0000030748069bf\SGTA400", True)
                My.Computer.FileSystem.CopyDirectory(Application.StartupPath + "\Savegames\user_e0000030748069bf", LOCALAPPDATA & "\Rockstar Games\GTA IV\savegames\user_e0000030748069bf", True)
                My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\Savegames\user_e0000030748069bf\SGTA400", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                MessageBox.Show("Installation completed !", "GTA IV Savegame Installer", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GTAIVSavegameBackupTool", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Sub about_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles linkLabel1.Click
        Try
            ' The dialog is modal, so this handler returns only after the about window closes.
            GTAIVSavegameBackupToolAbout.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GTAIVSavegameBackupTool", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Sub close_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button3.Click
        Try
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GTAIVSavegameBackupTool", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
