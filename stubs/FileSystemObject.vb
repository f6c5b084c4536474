' Stand-in for the Windows component Scripting.FileSystemObject, which Form1 makes with
' CreateObject("scripting.filesystemobject"). Only the members the program calls, on the real file system.
<ProgId("Scripting.FileSystemObject")>
Public Class FileSystemObject

    ' Raises an error when the folder does not exist.
    Public Function GetFolder(ByVal FolderPath As String) As Folder
        If Not FolderExists(FolderPath) Then Throw New DirectoryNotFoundException("Path not found: " & FolderPath)
        Return New Folder(FolderPath)
    End Function

    Public Function FolderExists(ByVal FolderSpec As String) As Boolean
        Return Directory.Exists(FolderSpec)
    End Function

    ' The program passes a File itself, whose default property is its Path.
    Public Function GetFile(ByVal FileSpec As File) As File
        If Not IO.File.Exists(FileSpec.Path) Then Throw New FileNotFoundException("File not found: " & FileSpec.Path)
        Return New File(FileSpec.Path)
    End Function

End Class

Public Class Folder

    Public ReadOnly Path As String

    Public Sub New(ByVal FolderPath As String)
        Path = FolderPath
    End Sub

    ' The files directly in the folder, not its subfolders, read once so that they can be deleted while enumerated.
    Public ReadOnly Property Files As File()
        Get
            Return Array.ConvertAll(Directory.GetFiles(Path), Function(f) New File(f))
        End Get
    End Property

End Class

Public Class File

    Public ReadOnly Path As String

    Public Sub New(ByVal FilePath As String)
        Path = FilePath
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return IO.Path.GetFileName(Path)
        End Get
    End Property

    ' Like the component's Delete without force, raises an error for a read-only file.
    Public Sub Delete()
        If IO.File.GetAttributes(Path).HasFlag(FileAttributes.ReadOnly) Then Throw New UnauthorizedAccessException("Permission denied: " & Path)
        IO.File.Delete(Path)
    End Sub

End Class
