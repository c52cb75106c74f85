' Stand-in for My.Computer.FileSystem, compiled into the program. Mono's Visual Basic run-time
' library fails in one member that the program calls: DeleteFile(file, UIOption, RecycleOption)
' calls DeleteDirectory and throws for a file. So My.Computer.FileSystem is shadowed here by a class
' with the members the program calls; DeleteFile goes to Microsoft.VisualBasic.FileIO.FileSystem,
' which deletes the file (there is no recycle bin), and every other member to the run-time
' library's own FileSystemProxy.
Imports System.Collections.ObjectModel
Imports Microsoft.VisualBasic.FileIO

Namespace My

    Partial Friend Class MyComputer
        Private m_FileSystem As FileSystemStandIn

        Public Shadows ReadOnly Property FileSystem() As FileSystemStandIn
            Get
                If m_FileSystem Is Nothing Then m_FileSystem = New FileSystemStandIn(MyBase.FileSystem)
                Return m_FileSystem
            End Get
        End Property
    End Class

    Friend Class FileSystemStandIn
        Private ReadOnly proxy As Microsoft.VisualBasic.MyServices.FileSystemProxy

        Public Sub New(ByVal proxy As Microsoft.VisualBasic.MyServices.FileSystemProxy)
            Me.proxy = proxy
        End Sub

        Public Sub DeleteFile(ByVal file As String, ByVal showUI As UIOption, ByVal recycle As RecycleOption)
            Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile(file, showUI, recycle)
        End Sub

        Public ReadOnly Property SpecialDirectories() As Microsoft.VisualBasic.MyServices.SpecialDirectoriesProxy
            Get
                Return proxy.SpecialDirectories
            End Get
        End Property

        Public Sub CopyFile(ByVal source As String, ByVal destination As String, Optional ByVal overwrite As Boolean = False)
            proxy.CopyFile(source, destination, overwrite)
        End Sub

        Public Sub MoveFile(ByVal source As String, ByVal destination As String)
            proxy.MoveFile(source, destination)
        End Sub

        Public Sub RenameFile(ByVal file As String, ByVal newName As String)
            proxy.RenameFile(file, newName)
        End Sub

        Public Sub CreateDirectory(ByVal directory As String)
            proxy.CreateDirectory(directory)
        End Sub

        Public Function DirectoryExists(ByVal directory As String) As Boolean
            Return proxy.DirectoryExists(directory)
        End Function

        Public Sub MoveDirectory(ByVal source As String, ByVal destination As String, ByVal showUI As UIOption)
            proxy.MoveDirectory(source, destination, showUI)
        End Sub

        Public Sub RenameDirectory(ByVal directory As String, ByVal newName As String)
            proxy.RenameDirectory(directory, newName)
        End Sub

        Public Sub DeleteDirectory(ByVal directory As String, ByVal onDirectoryNotEmpty As DeleteDirectoryOption)
            proxy.DeleteDirectory(directory, onDirectoryNotEmpty)
        End Sub

        Public Function GetDirectoryInfo(ByVal directory As String) As IO.DirectoryInfo
            Return proxy.GetDirectoryInfo(directory)
        End Function

        Public Function GetDirectories(ByVal directory As String) As ReadOnlyCollection(Of String)
            Return proxy.GetDirectories(directory)
        End Function

        Public Function GetFiles(ByVal directory As String, ByVal searchType As SearchOption, ByVal ParamArray wildcards() As String) As ReadOnlyCollection(Of String)
            Return proxy.GetFiles(directory, searchType, wildcards)
        End Function
    End Class

End Namespace
