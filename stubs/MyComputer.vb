' Stand-in for one member of Mono's Visual Basic run-time (compiled only on non-Windows hosts):
' Mono's My.Computer.FileSystem.DeleteFile(file, UIOption, RecycleOption) runs DeleteDirectory and
' throws, so My.Computer.FileSystem is pointed at this class, which forwards the members the
' program calls to the shared Microsoft.VisualBasic.FileIO.FileSystem methods that do work.
Imports Microsoft.VisualBasic.FileIO

Namespace My
    Partial Friend Class MyComputer
        Private ReadOnly fileSystemForwarder As New FileSystemForwarder()

        ''' <summary>
        ''' Shadows hides the framework's FileSystem property, so through My.Computer only the
        ''' members of FileSystemForwarder exist. Any other FileSystem member that the real class
        ''' offers fails to compile on these hosts.
        ''' </summary>
        Public Shadows ReadOnly Property FileSystem As FileSystemForwarder
            Get
                Return fileSystemForwarder
            End Get
        End Property
    End Class

    Friend Class FileSystemForwarder
        Public Sub CopyFile(sourceFileName As String, destinationFileName As String, Optional overwrite As Boolean = False)
            FileIO.FileSystem.CopyFile(sourceFileName, destinationFileName, overwrite)
        End Sub

        Public Sub CreateDirectory(directory As String)
            FileIO.FileSystem.CreateDirectory(directory)
        End Sub

        Public Sub DeleteDirectory(directory As String, onDirectoryNotEmpty As DeleteDirectoryOption)
            FileIO.FileSystem.DeleteDirectory(directory, onDirectoryNotEmpty)
        End Sub

        Public Sub DeleteDirectory(directory As String, showUI As UIOption, recycle As RecycleOption)
            FileIO.FileSystem.DeleteDirectory(directory, showUI, recycle)
        End Sub

        Public Sub DeleteFile(file As String)
            FileIO.FileSystem.DeleteFile(file)
        End Sub

        Public Sub DeleteFile(file As String, showUI As UIOption, recycle As RecycleOption, Optional onUserCancel As UICancelOption = UICancelOption.ThrowException)
            FileIO.FileSystem.DeleteFile(file, showUI, recycle, onUserCancel)
        End Sub

        Public Function DirectoryExists(directory As String) As Boolean
            Return FileIO.FileSystem.DirectoryExists(directory)
        End Function

        Public Function FileExists(file As String) As Boolean
            Return FileIO.FileSystem.FileExists(file)
        End Function

        Public Function GetDirectories(directory As String) As ObjectModel.ReadOnlyCollection(Of String)
            Return FileIO.FileSystem.GetDirectories(directory)
        End Function

        Public Function GetDirectories(directory As String, searchType As SearchOption, ParamArray wildcards As String()) As ObjectModel.ReadOnlyCollection(Of String)
            Return FileIO.FileSystem.GetDirectories(directory, searchType, wildcards)
        End Function

        Public Function GetDirectoryInfo(directory As String) As System.IO.DirectoryInfo
            Return FileIO.FileSystem.GetDirectoryInfo(directory)
        End Function

        Public Function GetFileInfo(file As String) As System.IO.FileInfo
            Return FileIO.FileSystem.GetFileInfo(file)
        End Function

        Public Function GetFiles(directory As String) As ObjectModel.ReadOnlyCollection(Of String)
            Return FileIO.FileSystem.GetFiles(directory)
        End Function

        Public Function GetFiles(directory As String, searchType As SearchOption, ParamArray wildcards As String()) As ObjectModel.ReadOnlyCollection(Of String)
            Return FileIO.FileSystem.GetFiles(directory, searchType, wildcards)
        End Function

        Public Function ReadAllText(file As String) As String
            Return FileIO.FileSystem.ReadAllText(file)
        End Function

        Public Sub RenameFile(file As String, newName As String)
            FileIO.FileSystem.RenameFile(file, newName)
        End Sub
    End Class
End Namespace
