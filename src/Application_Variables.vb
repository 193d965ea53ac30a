''' <summary>
''' Holds process-wide shared state for the program. It keeps an argument list that the entry point
''' fills, and a snapshot of Windows environment variables taken once when the module is first
''' accessed. It also keeps loosely typed flags that the main form's click handlers overwrite with
''' directory-existence results just before testing them. A second module creates one instance of
''' each form when it is initialised, so repeated dialog openings reuse the same objects.
''' </summary>
Public Module VARIABLES_SOFTWAREZATOR_VARIABLES
    '__Softwarezator______

    Public VARIABLES_SOFTWAREZATOR_CURRENT_PLUGIN_VARIABLES As String


    ''__Arguments__
    'Sometimes Arguments are passed to the  ; called variable in this variable
    Public ALL_ARGUMENTS_APPLICATIONS() As Object = {}


    '__Environment Variables__

    Public ALLUSERPROFILE As Object = Environment.GetEnvironmentVariable("ALLUSERPROFILE")
    'Give the path of all ising user profile  (Default settings for all users)
    'C:\Users\All Users

    Public APPDATA As Object = Environment.GetEnvironmentVariable("APPDATA")
    'Give the path of subfolders who contains other applications settings. 
    'C:\Users\Administrator\AppData\Roaming

    Public CLASSPATH As Object = Environment.GetEnvironmentVariable("CLASSPATH")

    ''' <summary>
    ''' Each of these fields is read only once, on the module's first access, so later changes to
    ''' the process environment are not seen. A variable that is not set yields Nothing, which the
    ''' &amp; operator treats as an empty string when paths such as LOCALAPPDATA &amp;
    ''' "\Microsoft\XLive" are built.
    ''' </summary>
    Public CommonProgramFiles As Object = Environment.GetEnvironmentVariable("CommonProgramFiles")
    'C:\Program Files\Common Files

    Public COMPUTERNAME As Object = Environment.GetEnvironmentVariable("COMPUTERNAME")
    'Computer Name

    Public ComSpec As Object = Environment.GetEnvironmentVariable("ComSpec")
    'C:\Windows\system32\cmd.exe

    Public FP_NO_HOST_CHECK As Object = Environment.GetEnvironmentVariable("FP_NO_HOST_CHECK")

    Public HOMEDRIVE As Object = Environment.GetEnvironmentVariable("HOMEDRIVE")
    'Drive letter of Home PATH

    Public HOMEPATH As Object = Environment.GetEnvironmentVariable("HOMEPATH")
    '\Users\Administrator

    Public LOCALAPPDATA As Object = Environment.GetEnvironmentVariable("LOCALAPPDATA")
    'Local Appdata PATH  :  C:\Users\Administrator\AppData\Local

    Public LOGONSERVER As Object = Environment.GetEnvironmentVariable("LOGONSERVER")
    '\\WIN7  ; \\ComputerName

    Public NUMBEROFPROCESSORS As Object = Environment.GetEnvironmentVariable("NUMBEROFPROCESSORS")

    Public OS As Object = Environment.GetEnvironmentVariable("OS")

    ''' <summary>
    ''' Holds the whole search path as one semicolon-separated string; nothing here splits it into
    ''' entries.
    ''' </summary>
    Public PATH As Object = Environment.GetEnvironmentVariable("PATH")

    Public PATHEXT As Object = Environment.GetEnvironmentVariable("PATHEXT")

    Public PROCESSOR_ARCHITECTURE As Object = Environment.GetEnvironmentVariable("PROCESSOR_ARCHITECTURE")

    Public PROCESSOR_IDENTIFIER As Object = Environment.GetEnvironmentVariable("PROCESSOR_IDENTIFIER")

    Public PROCESSOR_LEVEL As Object = Environment.GetEnvironmentVariable("PROCESSOR_LEVEL")

    Public PROCESSOR_REVISION As Object = Environment.GetEnvironmentVariable("PROCESSOR_REVISION")

    Public ProgramData As Object = Environment.GetEnvironmentVariable("ProgramData")

    Public ProgramFiles As Object = Environment.GetEnvironmentVariable("ProgramFiles")

    Public [PUBLIC] As Object = Environment.GetEnvironmentVariable("PUBLIC")

    Public SESSIONNAME As Object = Environment.GetEnvironmentVariable("SESSIONNAME")

    Public SystemDrive As Object = Environment.GetEnvironmentVariable("SystemDrive")

    Public SystemRoot As Object = Environment.GetEnvironmentVariable("SystemRoot")

    Public TEMP As Object = Environment.GetEnvironmentVariable("TEMP")

    Public TMP As Object = Environment.GetEnvironmentVariable("TMP")

    Public USERDOMAIN As Object = Environment.GetEnvironmentVariable("USERDOMAIN")

    Public USERNAME As Object = Environment.GetEnvironmentVariable("USERNAME")

    Public USERPROFILE As Object = Environment.GetEnvironmentVariable("USERPROFILE")

    Public windir As Object = Environment.GetEnvironmentVariable("windir")


    ''' <summary>
    ''' Scratch slots shared with the main form. Each click handler stores a DirectoryExists result
    ''' here and tests it in the next statement, so the value only matters between those two steps.
    ''' folderexist1 and folderexist2 hold the Documents savegames check for backup and restore;
    ''' folderexist4 and folderexist5 hold the XLive checks.
    ''' </summary>
    Public fileexist1 As Object
    Public folderbrowser1 As Object
    Public folderexist1 As Object
    Public folderexist2 As Object
    Public folderexist3 As Object
    Public folderexist4 As Object
    Public folderexist5 As Object


End Module

''' <summary>
''' Each property is initialised once with a new form, so every ShowDialog call through it reuses
''' the same instance. A form closed after ShowDialog is hidden rather than disposed, which lets it
''' be shown again on the next click.
''' </summary>
Public Module VARIABLES_FORMS_SOFTWAREZATOR_VARIABLES
    Public Property GTAIVSavegameBackupToolAbout As New GTAIVSavegameBackupToolAbout_f
    Public Property GTAIVSavegameBackupToolHelp As New GTAIVSavegameBackupToolHelp_f
    Public Property GTAIVSavegameInstaller As New GTAIVSavegameInstaller_f
    ''' <summary>
    ''' Main runs a separate instance that it creates itself, not this one.
    ''' </summary>
    Public Property GTAIVSavegameBackupTool As New GTAIVSavegameBackupTool_f

End Module
