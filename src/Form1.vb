''' <summary>
''' Lets the user empty the current user's cookie folder, the Temporary Internet Files folder, or
''' both, one button for each. Each handler expands an environment variable into a profile folder,
''' checks that the target folder exists, and passes its file collection to killFiles. killFiles
''' deletes every file except index.dat. The file-system and shell objects are created once with the
''' form and shared by all handlers, and the shared path field is set again before each use.
''' </summary>
Public Class Form1

    Dim FSO = CreateObject("scripting.filesystemobject")
    Dim oSHELL = CreateObject("wscript.shell")
    Dim strProfile

    ' //
    ' //    Clean Cookies
    ' //
    Private Sub CleanCookies_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CleanCookies.Click
        strProfile = oSHELL.expandenvironmentstrings("%appdata%")
        ' GetFolder raises an error for a missing folder, which holds nothing to clean, so it is passed over.
        If FSO.FolderExists(strProfile & "\Microsoft\Windows\Cookies") Then
            Dim objFolder = FSO.GetFolder(strProfile & "\Microsoft\Windows\Cookies")
            ' This collection holds only the files directly inside the folder, so subfolders and
            ' their contents are left as they are.
            Dim Files = objFolder.files
            Call killFiles(Files)
        End If
        ' The message appears even when the folder was missing or nothing could be deleted.
        MsgBox("Done!")
    End Sub

    ' //
    ' //    Clean Cache
    ' //
    Private Sub CleanCache_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CleanCache.Click
        strProfile = oSHELL.expandenvironmentstrings("%localappdata%")
        If FSO.FolderExists(strProfile & "\Microsoft\windows\Temporary Internet Files") Then
            Dim objFolder = FSO.GetFolder(strProfile & "\Microsoft\windows\Temporary Internet Files")
            Dim Files = objFolder.Files
            Call killFiles(Files)
        End If
        MsgBox("Done!")
    End Sub

    ' //
    ' //    Delete files
    ' //
    Sub killFiles(Files)
        Dim file
        For Each file In Files
            ' The file is looked up again from its path so that its name can be checked.
            Dim objFile = FSO.getfile(file)
            Try
                ' index.dat is kept on purpose, and every other file is deleted.
                If Not (objFile.name = "index.dat") Then file.delete()
            Catch
                ' A file in use or read-only can't be deleted: it is left, and the rest go on.
            End Try
        Next
    End Sub

    ' //
    ' // Clean Both
    ' //
    Private Sub Both_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Both.Click
        ' This runs the cookie step and then the cache step, so it matches clicking the other two
        ' buttons in turn.
        strProfile = oSHELL.expandenvironmentstrings("%appdata%")
        If FSO.FolderExists(strProfile & "\Microsoft\Windows\Cookies") Then
            Dim objFolder = FSO.GetFolder(strProfile & "\Microsoft\Windows\Cookies")
            Dim Files = objFolder.files
            Call killFiles(Files)
        End If

        strProfile = oSHELL.expandenvironmentstrings("%localappdata%")
        If FSO.FolderExists(strProfile & "\Microsoft\windows\Temporary Internet Files") Then
            Dim objFolder2 = FSO.GetFolder(strProfile & "\Microsoft\windows\Temporary Internet Files")
            Dim Files2 = objFolder2.Files
            Call killFiles(Files2)
        End If
        MsgBox("Done!")
    End Sub

End Class
