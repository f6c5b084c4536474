Imports WindowsApplication1

Public Class Form1Tests

    Private ReadOnly Cookies As String
    Private ReadOnly Cache As String
    Private ReadOnly Messages As New List(Of String)

    ' Fresh APPDATA and LOCALAPPDATA, each browser folder holding files, an index.dat and a subfolder with a file.
    Public Sub New()
        Dim Root = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Environment.SetEnvironmentVariable("APPDATA", Path.Combine(Root, "roaming"))
        Environment.SetEnvironmentVariable("LOCALAPPDATA", Path.Combine(Root, "local"))
        Cookies = Path.Combine(Root, "roaming", "Microsoft", "Windows", "Cookies")
        Cache = Path.Combine(Root, "local", "Microsoft", "windows", "Temporary Internet Files")
        For Each Folder In {Cookies, Cache}
            Directory.CreateDirectory(Path.Combine(Folder, "sub"))
            For Each Name In {"a.txt", "b.txt", "index.dat", Path.Combine("sub", "c.txt")}
                File.WriteAllText(Path.Combine(Folder, Name), "x")
            Next
        Next
    End Sub

    ' Clicks a button of the main window, closing each message box it shows and noting its message.
    Private Sub Click(ByVal Pick As Func(Of Form1, Button))
        Dim Main As New Form1()
        Dim Closer As New Timer() With {.Interval = 100}
        AddHandler Closer.Tick,
            Sub()
                For Each Box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot Main).ToList()
                    Messages.Add(MessageText(Box))
                    Box.Close()
                Next
            End Sub
        Try
            Main.Show()
            Closer.Start()
            Pick(Main).PerformClick()
        Finally
            Closer.Dispose()
            Main.Close()
        End Try
    End Sub

    ' The text a message box shows, held in one of its own string fields.
    Private Shared Function MessageText(ByVal Box As Form) As String
        Return Box.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
            .Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) CStr(f.GetValue(Box))) _
            .FirstOrDefault(Function(s) Not String.IsNullOrEmpty(s) AndAlso s <> Box.Text)
    End Function

    Private Shared Function Left(ByVal Folder As String) As String()
        Return Directory.GetFiles(Folder, "*", SearchOption.AllDirectories) _
            .Select(Function(f) f.Substring(Folder.Length + 1)).OrderBy(Function(f) f).ToArray()
    End Function

    Private Shared ReadOnly Cleaned As String() = {"index.dat", Path.Combine("sub", "c.txt")}
    Private Shared ReadOnly Untouched As String() = {"a.txt", "b.txt", "index.dat", Path.Combine("sub", "c.txt")}

    ' Form1 loads its icon from Form1.resx and creates both components as it is built.
    <Fact>
    Public Sub MainWindowOpens()
        Using Main As New Form1()
            Main.Show()
            Assert.Equal("Cleaner", Main.Text)
            Assert.Equal(4, Main.Controls.Count)
        End Using
    End Sub

    <Fact>
    Public Sub CleanCookiesEmptiesTheCookieFolderOnly()
        Click(Function(f) f.CleanCookies)
        Assert.Equal({"Done!"}, Messages)
        Assert.Equal(Cleaned, Left(Cookies))
        Assert.Equal(Untouched, Left(Cache))
    End Sub

    <Fact>
    Public Sub CleanCacheEmptiesTheCacheFolderOnly()
        Click(Function(f) f.CleanCache)
        Assert.Equal({"Done!"}, Messages)
        Assert.Equal(Untouched, Left(Cookies))
        Assert.Equal(Cleaned, Left(Cache))
    End Sub

    <Fact>
    Public Sub CleanBothEmptiesBothFolders()
        Click(Function(f) f.Both)
        Assert.Equal({"Done!"}, Messages)
        Assert.Equal(Cleaned, Left(Cookies))
        Assert.Equal(Cleaned, Left(Cache))
    End Sub

    ' A missing folder holds nothing to clean: it is passed over and the other one is still cleaned.
    <Fact>
    Public Sub MissingFoldersArePassedOver()
        Directory.Delete(Cookies, True)
        Click(Function(f) f.CleanCookies)
        Click(Function(f) f.Both)
        Assert.Equal(Cleaned, Left(Cache))
        Directory.Delete(Cache, True)
        Click(Function(f) f.CleanCache)
        Assert.Equal({"Done!", "Done!", "Done!"}, Messages)
    End Sub

    ' A file that can't be deleted, here a read-only one, is left and the others still go.
    <Fact>
    Public Sub CleanCookiesLeavesAFileItCannotDelete()
        File.SetAttributes(Path.Combine(Cookies, "a.txt"), FileAttributes.ReadOnly)
        Click(Function(f) f.CleanCookies)
        Assert.Equal({"Done!"}, Messages)
        Assert.Equal({"a.txt", "index.dat", Path.Combine("sub", "c.txt")}, Left(Cookies))
    End Sub

End Class
