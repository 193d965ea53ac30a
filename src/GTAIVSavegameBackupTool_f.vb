' Runs a single-window tool that copies GTA IV save data between the game's folders and a backup
' folder under the user's Documents. Main ends the launch if another copy is running and requires
' the .NET Framework 3.5 registry entry. It then records command-line arguments into the shared
' module and starts the form. The backup handler copies the XLive folder and then the savegames
' folder into the backup folder, and the restore handler copies them back in the reverse order.
' The remaining handlers open the shared About, Help and installer dialogs or exit, and every
' handler reports exceptions in a message box.
Imports System.ComponentModel

Partial Public Class GTAIVSavegameBackupTool_f

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Main"

    ' The main entry point for the application.
    <STAThread()>
    Public Shared Sub Main()
        ' Determine if there is another copy of this process running.
        Application.EnableVisualStyles()
        ' Every process with this name, including the current one, is counted. On the second match
        ' the current process kills itself, so a new launch ends whenever another copy is running,
        ' whatever order GetProcesses lists them in.
        Dim AlreadyExists As Boolean
        For Each RunningProcess As Process In Process.GetProcesses

            If RunningProcess.ProcessName = "GTAIVSavegameBackupTool" Then
                If AlreadyExists = True Then
                    'Program already running
                    Process.GetCurrentProcess.Kill()
                Else
                    AlreadyExists = True 'First instance
                End If

            End If

        Next


        ' GetValue returns the default Nothing both when the v3.5 key is missing and when it lacks
        ' a Version value. Either case shows the error, opens the download page in the default
        ' browser and ends the process with End.
        If My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\NET Framework Setup\NDP\v3.5", "Version", Nothing) Is Nothing Then
            MessageBox.Show("The .Net Framework 3.5 was not found. GTAIVSavegameBackupTool can't start without it. Please install the .Net Framework 3.5 and try again.", "GTA IV Savegame Backup Tool + GTA IV Savegame Installer", MessageBoxButtons.OK, MessageBoxIcon.Error)
            System.Diagnostics.Process.Start("http://www.microsoft.com/downloads/details.aspx?FamilyId=333325FD-AE52-4E35-B531-508D977D32A6&displaylang=fr")
            End
        End If


        ' The invariant culture makes resource lookups ignore the user's UI language.
        My.Resources.Culture = Globalization.CultureInfo.InvariantCulture()
        'Retrieve the arguments passed to the current process
        Application.SetCompatibleTextRenderingDefault(False)
        ' Any argument equal to ExecutablePath is skipped, and each other argument grows the
        ' shared array by one slot. For example, with arguments a and b the length goes from 0 to
        ' 1 to 2, and they land at indexes 0 and 1.
        For Each ArgumentPassedToCurrentInstance As String In System.Environment.GetCommandLineArgs
            If ArgumentPassedToCurrentInstance <> Application.ExecutablePath Then
                ReDim Preserve VARIABLES_SOFTWAREZATOR_VARIABLES.ALL_ARGUMENTS_APPLICATIONS(VARIABLES_SOFTWAREZATOR_VARIABLES.ALL_ARGUMENTS_APPLICATIONS.Length)
                VARIABLES_SOFTWAREZATOR_VARIABLES.ALL_ARGUMENTS_APPLICATIONS(VARIABLES_SOFTWAREZATOR_VARIABLES.ALL_ARGUMENTS_APPLICATIONS.Length - 1) = ArgumentPassedToCurrentInstance
            End If
        Next

        ' Runs a fresh form instance, not the shared property in the forms module. The message
        ' loop returns when this window closes or Application.Exit is called.
        Application.Run(New GTAIVSavegameBackupTool_f)


    End Sub

#End Region


    ''' <summary>
    ''' Copies XLive first and only warns when it is absent, then copies the savegames.
    ''' CopyDirectory with overwrite True merges into existing backup folders and replaces files
    ''' that have the same name.
    ''' </summary>
    Public Sub backup_click(sender As Object, e As EventArgs) Handles button1.Click
        Try

            'Does Xlive folder exists ??
            ' IF EXIST
            VARIABLES_SOFTWAREZATOR_VARIABLES.folderexist4 = My.Computer.FileSystem.DirectoryExists(VARIABLES_SOFTWAREZATOR_VARIABLES.LOCALAPPDATA & "\Microsoft\XLive")
            If VARIABLES_SOFTWAREZATOR_VARIABLES.folderexist4 = "True" Then
                My.Computer.FileSystem.CopyDirectory(VARIABLES_SOFTWAREZATOR_VARIABLES.LOCALAPPDATA & "\Microsoft\XLive", Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\GTA IV Savegame Backup Tool\XLive", True)
                'NOT EXIST
            Else
                MessageBox.Show("XLive folder has not been found on your computer. " & Environment.NewLine & "GTA IV Savegame Backup Tool will now try to backup your savegame files only." & Environment.NewLine & Environment.NewLine & "Click OK to proceed backup.", "GTA IV Savegame Backup Tool", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            'Does folder Rockstar games/GTA IV/savegames exists ???
            'SI EXISTE
            VARIABLES_SOFTWAREZATOR_VARIABLES.folderexist1 = My.Computer.FileSystem.DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Rockstar Games\GTA IV\savegames")
            If VARIABLES_SOFTWAREZATOR_VARIABLES.folderexist1 = "True" Then
                My.Computer.FileSystem.CopyDirectory(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Rockstar Games\GTA IV\savegames", Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\GTA IV Savegame Backup Tool\savegames", True)
                MessageBox.Show("Backup successful !", "GTA IV Savegame Backup Tool", MessageBoxButtons.OK, MessageBoxIcon.Information)
                'SI EXISTE PAS
            Else
                ' The Documents location takes priority, and this local application data fallback
                ' is not checked first. If it is also missing, CopyDirectory throws and the Catch
                ' shows that error instead of the success message.
                My.Computer.FileSystem.CopyDirectory(VARIABLES_SOFTWAREZATOR_VARIABLES.LOCALAPPDATA & "\Rockstar Games\GTA IV\savegames", Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\GTA IV Savegame Backup Tool\savegames", True)
                MessageBox.Show("Backup successful !", "GTA IV Savegame Backup Tool", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            '******************************************************************************************************************

        Catch EX As Exception
            MessageBox.Show(EX.Message, "GTAIVSavegameBackupTool", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' ShowDialog blocks this window until the shared About form closes.
    ''' </summary>
    Public Sub about_click(sender As Object, e As EventArgs) Handles linkLabel1.Click
        Try
            VARIABLES_FORMS_SOFTWAREZATOR_VARIABLES.GTAIVSavegameBackupToolAbout.ShowDialog()
        Catch EX As Exception
            MessageBox.Show(EX.Message, "GTAIVSavegameBackupTool", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Closes all forms, so Application.Run in Main returns and the process ends.
    ''' </summary>
    Public Sub exit_click(sender As Object, e As EventArgs) Handles button4.Click
        Try
            Application.Exit()

        Catch EX As Exception
            MessageBox.Show(EX.Message, "GTAIVSavegameBackupTool", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub



    ''' <summary>
    ''' The existence of the Documents savegames folder picks the target: the backup goes there if
    ''' it exists, otherwise to the local application data path. The source is always the backup
    ''' folder, so restoring before any backup throws into the Catch. The XLive step runs only after
    ''' the savegames copy succeeds.
    ''' </summary>
    Public Sub restore_click(sender As Object, e As EventArgs) Handles button2.Click
        Try

            'Does folder Rockstar games/GTA IV/savegames exists ???
            'SI EXISTE
            VARIABLES_SOFTWAREZATOR_VARIABLES.folderexist2 = My.Computer.FileSystem.DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Rockstar Games\GTA IV\savegames")
            If VARIABLES_SOFTWAREZATOR_VARIABLES.folderexist2 = "True" Then
                My.Computer.FileSystem.CopyDirectory(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\GTA IV Savegame Backup Tool\savegames", Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Rockstar Games\GTA IV\savegames", True)
                'SI EXISTE PAS
            Else
                My.Computer.FileSystem.CopyDirectory(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\GTA IV Savegame Backup Tool\savegames", VARIABLES_SOFTWAREZATOR_VARIABLES.LOCALAPPDATA & "\Rockstar Games\GTA IV\savegames", True)
            End If


            '******************************************************************************************************************


            'Does Xlive folder exists ???
            'SI EXISTE
            VARIABLES_SOFTWAREZATOR_VARIABLES.folderexist5 = My.Computer.FileSystem.DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\GTA IV Savegame Backup Tool\XLive")
            'SI EXISTE
            If VARIABLES_SOFTWAREZATOR_VARIABLES.folderexist5 = "True" Then
                ' Overwrite True replaces live XLive files that have the same name as backed-up
                ' ones. Files that exist only in the live folder are kept.
                My.Computer.FileSystem.CopyDirectory(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\GTA IV Savegame Backup Tool\XLive", VARIABLES_SOFTWAREZATOR_VARIABLES.LOCALAPPDATA & "\Microsoft\XLive", True)
                MessageBox.Show("Restoration successful ! ", "GTA IV Savegame Backup Tool", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                'SI EXISTE PAS
                MessageBox.Show("The XLive folder has not been backuped therefore it can't be restored." & Environment.NewLine & Environment.NewLine & "Click OK to proceed retoration." & Environment.NewLine, "GTA IV Savegame Backup Tool", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' A missing XLive backup is only a warning, so the success message still follows
                ' once the savegames are copied.
                MessageBox.Show("Restoration successful ! ", "GTA IV Savegame Backup Tool", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If


        Catch EX As Exception
            MessageBox.Show(EX.Message, "GTAIVSavegameBackupTool", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub help_click(sender As Object, e As EventArgs) Handles linkLabel2.Click
        Try
            VARIABLES_FORMS_SOFTWAREZATOR_VARIABLES.GTAIVSavegameBackupToolHelp.ShowDialog()

        Catch EX As Exception
            MessageBox.Show(EX.Message, "GTAIVSavegameBackupTool", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Opens the shared installer form modally; closing it returns control to this window.
    ''' </summary>
    Public Sub rungtaivsi_click(sender As Object, e As EventArgs) Handles button5.Click
        Try
            VARIABLES_FORMS_SOFTWAREZATOR_VARIABLES.GTAIVSavegameInstaller.ShowDialog()

        Catch EX As Exception
            MessageBox.Show(EX.Message, "GTAIVSavegameBackupTool", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
End Class
