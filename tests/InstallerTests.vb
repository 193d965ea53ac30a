Imports GTAIVSavegameBackupTool

Public Class InstallerTests
    Private Const Profile As String = "user_e0000030748069bf"
    Private Const Installed As String = "GTA IV Savegame Installer: Installation completed !"
    Private Const NoSavegame As String = "There is no valid savegame files in this folder."
    ''' <summary>
    ''' Fresh deletes this folder, so each test rebuilds it with only the files it names.
    ''' </summary>
    Private ReadOnly Chosen As String = IO.Path.Combine(Documents, "chosen")
    Private ReadOnly GameSaves As String = IO.Path.Combine(Documents, "Rockstar Games", "GTA IV", "savegames")
    ''' <summary>
    ''' The installer's staging copy beside the executable; the install test checks that it is gone
    ''' afterwards.
    ''' </summary>
    Private ReadOnly Staged As String = IO.Path.Combine(Application.StartupPath, "Savegames", Profile, "SGTA400")

    ''' <summary>Browse, then OK in the folder dialog on folder, or Cancel where folder is Nothing.</summary>
    Private Function Browse(installer As GTAIVSavegameInstaller_f, folder As String) As List(Of String)
        ' This is set before the click so the dialog opens on folder; Nothing becomes an empty
        ' path.
        installer.folderBrowserDialog1.SelectedPath = If(folder, "")
        Return Run(Sub() Click(installer.button1), Sub(f)
                                                       ' The folder dialog comes first and is accepted or
                                                       ' cancelled; any later window, such as the result
                                                       ' message box, is closed.
                                                       If f.Text = "Browse For Folder" AndAlso folder IsNot Nothing Then Click(f.AcceptButton) Else f.Close()
                                                   End Sub)
    End Function

    <Fact>
    Public Sub Browse_ReportsTheFolderThatHoldsASavegame()
        ' Fresh writes each file with its own name as content, so SGTA400 here holds the text
        ' SGTA400.
        Fresh(IO.Path.Combine(Chosen, "SGTA400"), IO.Path.Combine(Chosen, "other.txt"))
        Dim said = Browse(New GTAIVSavegameInstaller_f, Chosen)
        Assert.Equal({"Browse For Folder", "GTA IV Savegame Installer: You selected the folder below : " & Chosen & " ."}, said)
    End Sub

    <Fact>
    Public Sub Browse_RefusesAFolderWithoutSavegame_AndCancel()
        Fresh(IO.Path.Combine(Chosen, "other.txt"))
        Dim installer As New GTAIVSavegameInstaller_f
        ' Item 1 is the message box that follows the dialog; cancelling gives the same no-savegame
        ' message.
        Assert.EndsWith(NoSavegame, Browse(installer, Chosen)(1))
        Assert.EndsWith(NoSavegame, Browse(installer, Nothing)(1))
    End Sub

    <Fact>
    Public Sub Install_PutsTheSavegameInTheGameFolder_InDocumentsElseLocalAppData()
        Fresh(IO.Path.Combine(Chosen, "SGTA400"), IO.Path.Combine(Chosen, "other.txt"))
        ' With this folder present the savegame goes to Documents; the second half deletes it to
        ' reach LocalAppData.
        Directory.CreateDirectory(GameSaves)
        Dim installer As New GTAIVSavegameInstaller_f
        Browse(installer, Chosen)
        Assert.Equal({Installed}, Run(Sub() Click(installer.button2)))
        ' The content SGTA400 shows that the chosen file itself was copied, under the profile
        ' folder.
        Assert.Equal("SGTA400", File.ReadAllText(IO.Path.Combine(GameSaves, Profile, "SGTA400")))
        Assert.False(File.Exists(Staged))

        ' The installer is the same one, so the folder chosen by the first Browse is installed
        ' again.
        Directory.Delete(IO.Path.Combine(Documents, "Rockstar Games"), True)
        Assert.Equal({Installed}, Run(Sub() Click(installer.button2)))
        Assert.Equal("SGTA400", File.ReadAllText(IO.Path.Combine(LocalAppData, "Rockstar Games", "GTA IV", "savegames", Profile, "SGTA400")))
        Assert.False(File.Exists(Staged))
    End Sub

    <Fact>
    Public Sub Install_WithoutAChosenSavegame_ShowsTheErrorAndInstallsNothing()
        Fresh()
        Directory.CreateDirectory(GameSaves)
        Dim installer As New GTAIVSavegameInstaller_f
        Browse(installer, Nothing)
        Dim said = Run(Sub() Click(installer.button2))
        Assert.Single(said)
        ' Error boxes are titled GTAIVSavegameBackupTool, and Run records the caption and then the
        ' text, which gives this prefix.
        Assert.StartsWith("GTAIVSavegameBackupTool: ", said(0))
        Assert.False(Directory.Exists(IO.Path.Combine(GameSaves, Profile)))
    End Sub
End Class
