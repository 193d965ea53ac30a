Imports GTAIVSavegameBackupTool

Public Class MainWindowTests
    ''' <summary>
    ''' This lies under LocalAppData\Microsoft, which Fresh deletes, so XLive exists only when a
    ''' test writes into it.
    ''' </summary>
    Private ReadOnly XLive As String = IO.Path.Combine(LocalAppData, "Microsoft", "XLive")
    Private ReadOnly GameSaves As String = IO.Path.Combine(Documents, "Rockstar Games", "GTA IV", "savegames")
    ''' <summary>
    ''' The other savegame location, which backup and restore reach when Documents has no Rockstar
    ''' Games folder.
    ''' </summary>
    Private ReadOnly LocalSaves As String = IO.Path.Combine(LocalAppData, "Rockstar Games", "GTA IV", "savegames")
    Private ReadOnly Backup As String = IO.Path.Combine(Documents, "GTA IV Savegame Backup Tool")
    Private Const Success As String = "GTA IV Savegame Backup Tool: Backup successful !"
    ''' <summary>
    ''' It ends with a space, and Assert.Equal compares the whole text, so the space must stay.
    ''' </summary>
    Private Const Restored As String = "GTA IV Savegame Backup Tool: Restoration successful ! "

    <Fact>
    Public Sub Start_OpensTheMainWindowWithItsArt_AndGathersTheArguments()
        Dim art As Boolean
        ' Run waits up to 30 seconds for Main to return, so the answer closes the window after
        ' noting whether its background image and icon loaded.
        Dim said = Run(AddressOf GTAIVSavegameBackupTool_f.Main, Sub(f)
                                                                     art = f.BackgroundImage IsNot Nothing AndAlso f.Icon IsNot Nothing
                                                                     f.Close()
                                                                 End Sub)
        ' A single entry means the main window opened with no message box.
        Assert.Equal({"GTA IV Savegame Backup Tool - By SelteTec"}, said)
        Assert.True(art)
        Dim expected = Environment.GetCommandLineArgs().Where(Function(a) a <> Application.ExecutablePath).ToArray()
        Dim gathered = ALL_ARGUMENTS_APPLICATIONS
        ' Only the tail is compared, so anything gathered before the command-line arguments is
        ' ignored; with 3 gathered and 2 expected, Skip(1) leaves the last 2.
        Assert.Equal(expected, gathered.Skip(gathered.Length - expected.Length).Cast(Of String)())
    End Sub

    <Fact>
    Public Sub Exit_EndsTheProgram()
        ' Clicking button4 from the answer must let Main return, or Run times out.
        Dim said = Run(AddressOf GTAIVSavegameBackupTool_f.Main, Sub(f) Click(DirectCast(f, GTAIVSavegameBackupTool_f).button4))
        Assert.Equal({"GTA IV Savegame Backup Tool - By SelteTec"}, said)
    End Sub

    <Fact>
    Public Sub Backup_CopiesXLiveAndTheSavegames()
        ' The nested Content file checks that XLive is copied as a whole tree, not only its top
        ' level.
        Fresh(IO.Path.Combine(XLive, "a.dat"), IO.Path.Combine(XLive, "Content", "b.dat"), IO.Path.Combine(GameSaves, "user_1", "SGTA400"), IO.Path.Combine(GameSaves, "user_1", "SGTA401"))
        ' The handler runs on a form that is never shown, so only the message box is recorded.
        Dim said = Run(Sub() Click(New GTAIVSavegameBackupTool_f().button1))
        Assert.Equal({Success}, said)
        Assert.Equal("b.dat", File.ReadAllText(IO.Path.Combine(Backup, "XLive", "Content", "b.dat")))
        Assert.True(File.Exists(IO.Path.Combine(Backup, "XLive", "a.dat")))
        Assert.Equal("SGTA401", File.ReadAllText(IO.Path.Combine(Backup, "savegames", "user_1", "SGTA401")))
        Assert.True(File.Exists(IO.Path.Combine(Backup, "savegames", "user_1", "SGTA400")))
    End Sub

    <Fact>
    Public Sub Backup_WarnsWithoutXLive_AndFailsWithoutSavegames()
        ' Only LocalAppData savegames exist, so the backup warns about XLive first and then
        ' succeeds from that folder.
        Fresh(IO.Path.Combine(LocalSaves, "user_1", "SGTA400"))
        Dim said = Run(Sub() Click(New GTAIVSavegameBackupTool_f().button1))
        Assert.StartsWith("GTA IV Savegame Backup Tool: XLive folder has not been found", said(0))
        Assert.Equal(Success, said(1))
        Assert.True(File.Exists(IO.Path.Combine(Backup, "savegames", "user_1", "SGTA400")))
        Assert.False(Directory.Exists(IO.Path.Combine(Backup, "XLive")))

        ' With XLive alone and no savegames anywhere, the result is one error box and no savegames
        ' folder in the backup.
        Fresh(IO.Path.Combine(XLive, "a.dat"))
        said = Run(Sub() Click(New GTAIVSavegameBackupTool_f().button1))
        Assert.Single(said)
        Assert.StartsWith("GTAIVSavegameBackupTool: ", said(0))
        Assert.False(Directory.Exists(IO.Path.Combine(Backup, "savegames")))
    End Sub

    <Fact>
    Public Sub Restore_CopiesTheBackupBack()
        Fresh(IO.Path.Combine(Backup, "savegames", "user_1", "SGTA400"), IO.Path.Combine(Backup, "XLive", "a.dat"))
        ' Creating the Documents savegames folder makes the restore write there and not to
        ' LocalAppData.
        Directory.CreateDirectory(GameSaves)
        Dim said = Run(Sub() Click(New GTAIVSavegameBackupTool_f().button2))
        Assert.Equal({Restored}, said)
        Assert.Equal("SGTA400", File.ReadAllText(IO.Path.Combine(GameSaves, "user_1", "SGTA400")))
        ' XLive is recreated under LocalAppData\Microsoft, which Fresh had deleted.
        Assert.Equal("a.dat", File.ReadAllText(IO.Path.Combine(XLive, "a.dat")))
    End Sub

    <Fact>
    Public Sub Restore_WarnsWithoutXLiveBackup_AndFailsWithoutBackup()
        ' There is no Documents savegames folder here, so the restored files land under
        ' LocalSaves, as checked below.
        Fresh(IO.Path.Combine(Backup, "savegames", "user_1", "SGTA400"))
        Dim said = Run(Sub() Click(New GTAIVSavegameBackupTool_f().button2))
        Assert.StartsWith("GTA IV Savegame Backup Tool: The XLive folder has not been backuped", said(0))
        Assert.Equal(Restored, said(1))
        Assert.True(File.Exists(IO.Path.Combine(LocalSaves, "user_1", "SGTA400")))

        ' With no backup at all, the restore shows one error and must not create XLive.
        Fresh()
        said = Run(Sub() Click(New GTAIVSavegameBackupTool_f().button2))
        Assert.Single(said)
        Assert.StartsWith("GTAIVSavegameBackupTool: ", said(0))
        Assert.False(Directory.Exists(XLive))
    End Sub

    <Fact>
    Public Sub LaunchInstaller_ShowsTheInstallerWithItsArt()
        Dim art As Boolean
        ' button5 opens the installer; the answer receives it, notes its art and closes it.
        Dim said = Run(Sub() Click(New GTAIVSavegameBackupTool_f().button5), Sub(f)
                                                                               art = f.BackgroundImage IsNot Nothing AndAlso f.Icon IsNot Nothing
                                                                               f.Close()
                                                                           End Sub)
        Assert.Equal({"GTA IV Savegame Installer - By SelteTec"}, said)
        Assert.True(art)
    End Sub

    <Fact>
    Public Sub CloseInstaller_LeavesTheMainWindowOpen()
        Dim mainStayed As Boolean
        Dim said = Run(AddressOf GTAIVSavegameBackupTool_f.Main, Sub(f)
                                                                     ' Both windows reach this answer: the installer is
                                                                     ' closed with its button3, and the main window opens
                                                                     ' the installer and then closes itself.
                                                                     If TypeOf f Is GTAIVSavegameInstaller_f Then
                                                                         Click(DirectCast(f, GTAIVSavegameInstaller_f).button3)
                                                                     Else
                                                                         Click(DirectCast(f, GTAIVSavegameBackupTool_f).button5)
                                                                         ' This is read after Click returns, to show that
                                                                         ' closing the installer did not hide or close the
                                                                         ' main window.
                                                                         mainStayed = f.Visible
                                                                         f.Close()
                                                                     End If
                                                                 End Sub)
        ' Captions come in opening order: the main window first, then the installer it opened.
        Assert.Equal({"GTA IV Savegame Backup Tool - By SelteTec", "GTA IV Savegame Installer - By SelteTec"}, said)
        Assert.True(mainStayed)
        Assert.False(GTAIVSavegameInstaller.Visible)
    End Sub

    <Fact>
    Public Sub About_OpensFromBothWindows_AndClosesAgain()
        Dim said = Run(Sub()
                           ' The linkLabel1 of each window opens an About window, each answered by
                           ' its button1, which gives two captions.
                           Click(New GTAIVSavegameBackupTool_f().linkLabel1)
                           Click(New GTAIVSavegameInstaller_f().linkLabel1)
                       End Sub, Sub(f) Click(DirectCast(f, GTAIVSavegameBackupToolAbout_f).button1))
        Assert.Equal({"About...", "About..."}, said)
        ' Closing with button1 must leave GTAIVSavegameBackupToolAbout hidden afterwards.
        Assert.False(GTAIVSavegameBackupToolAbout.Visible)
    End Sub

    <Fact>
    Public Sub Help_OpensAndClosesAgain()
        ' linkLabel2 opens the help window, which is closed through its button1.
        Dim said = Run(Sub() Click(New GTAIVSavegameBackupTool_f().linkLabel2), Sub(f) Click(DirectCast(f, GTAIVSavegameBackupToolHelp_f).button1))
        Assert.Equal({"Help ?"}, said)
        Assert.False(GTAIVSavegameBackupToolHelp.Visible)
    End Sub
End Class
