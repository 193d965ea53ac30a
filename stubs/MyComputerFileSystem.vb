' Stand-in for My.Computer.FileSystem, compiled into the program for Mono. Mono's Visual Basic
' run-time library throws DirectoryNotFoundException from DeleteFile(file, UIOption, RecycleOption)
' for an existing file, which stopped the Savegame Installer's Install. This shadows
' My.Computer.FileSystem with only the members the program calls; each hands on to
' Microsoft.VisualBasic.FileIO.FileSystem, DeleteFile to its one-argument form, which works.
Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property FileSystem As MonoFileSystemProxy
            Get
                Return New MonoFileSystemProxy
            End Get
        End Property
    End Class

    Friend Class MonoFileSystemProxy
        Public Function DirectoryExists(directory As String) As Boolean
            Return Microsoft.VisualBasic.FileIO.FileSystem.DirectoryExists(directory)
        End Function

        Public Function FileExists(file As String) As Boolean
            Return Microsoft.VisualBasic.FileIO.FileSystem.FileExists(file)
        End Function

        Public Sub CopyDirectory(sourceDirectoryName As String, destinationDirectoryName As String, overwrite As Boolean)
            Microsoft.VisualBasic.FileIO.FileSystem.CopyDirectory(sourceDirectoryName, destinationDirectoryName, overwrite)
        End Sub

        Public Sub CopyFile(sourceFileName As String, destinationFileName As String, overwrite As Boolean)
            Microsoft.VisualBasic.FileIO.FileSystem.CopyFile(sourceFileName, destinationFileName, overwrite)
        End Sub

        ' The program only deletes permanently, and there is no recycle bin or dialog under Mono.
        Public Sub DeleteFile(file As String, showUI As Microsoft.VisualBasic.FileIO.UIOption, recycle As Microsoft.VisualBasic.FileIO.RecycleOption)
            Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile(file)
        End Sub
    End Class
End Namespace
