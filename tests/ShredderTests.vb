Imports System.IO
Imports Microsoft.Win32
Imports Xunit

Public Class ShredderTests
    ''' <summary>
    ''' Each test gets its own GUID folder under the temp path, and xUnit makes a new instance for
    ''' each test, so the counters always start at zero.
    ''' </summary>
    Private ReadOnly Scratch As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "FileWipeTests", Guid.NewGuid().ToString())).FullName
    Private ReadOnly Shred As New Shredder
    Private Finished, Canceled As Integer

    Public Sub New()
        ' The counters record how many times Finished and CanceledOperation are raised, so each
        ' test can check that an event fired once or not at all.
        AddHandler Shred.Finished, Sub() Finished += 1
        AddHandler Shred.CanceledOperation, Sub() Canceled += 1
    End Sub

    Private Function NewFile(ByVal Name As String) As String
        Dim FileName As String = Path.Combine(Scratch, Name)
        ' Creates any parent folders first, so names with subfolders work; the known text is
        ' checked later by the Cookies test.
        Directory.CreateDirectory(Path.GetDirectoryName(FileName))
        File.WriteAllText(FileName, "secret data of " & Name)
        Return FileName
    End Function

    <Fact>
    Public Sub ShredFileOverwritesOncePerPassThenDeletes()
        Dim FileName As String = NewFile("a.txt")
        Dim Original As Byte() = File.ReadAllBytes(FileName)
        Dim Passes As New List(Of String)
        AddHandler Shred.Progress, Sub(Mess)
                                       Passes.Add(Mess)
                                       ' Progress is raised after each pass's stream is closed, so
                                       ' the handler sees the file at its original length but with
                                       ' new bytes.
                                       Dim Now As Byte() = File.ReadAllBytes(FileName)
                                       Assert.Equal(Original.Length, Now.Length)
                                       Assert.NotEqual(Original, Now)
                                   End Sub
        ' Three passes give three Progress messages, then one Finished because RaiseFinished is
        ' True, then the file is deleted.
        Shred.ShredFile(FileName, 3, False, True)
        Assert.Equal(3, Passes.Count)
        Assert.Equal(1, Finished)
        Assert.False(File.Exists(FileName))
    End Sub

    <Fact>
    Public Sub ShredFolderRemovesTheWholeTree()
        ' Files at two depths plus an empty folder, so both the emptied and the never-filled
        ' subfolders must be removed with the root.
        NewFile(Path.Combine("tree", "a.txt"))
        NewFile(Path.Combine("tree", "sub", "deeper", "b.txt"))
        Directory.CreateDirectory(Path.Combine(Scratch, "tree", "empty"))
        Shred.ShredFolder(Path.Combine(Scratch, "tree"), 1)
        Assert.False(Directory.Exists(Path.Combine(Scratch, "tree")))
        Assert.Equal(1, Finished)
    End Sub

    <Fact>
    Public Sub CancelStopsAFolderBeforeTheNextFile()
        For Each Name As String In {"a.txt", "b.txt", "c.txt"}
            NewFile(Path.Combine("tree", Name))
        Next
        ' The first Progress sets the flag, but that file is still shredded because the check
        ' comes before each file, so of three files two remain; Exit Sub skips Finished.
        AddHandler Shred.Progress, Sub(Mess) Shred.CancelOperation = True
        Shred.ShredFolder(Path.Combine(Scratch, "tree"), 1)
        Assert.Equal(1, Canceled)
        Assert.Equal(0, Finished)
        Assert.Equal(2, Directory.GetFiles(Path.Combine(Scratch, "tree")).Length)
    End Sub

    <Fact>
    Public Sub AcrobatListIsRemovedForEveryVersion()
        For Each Version As String In {"9.0", "11.0"}
            ' Two version keys, each holding a list entry, so the test checks that every version's
            ' list is removed.
            Registry.CurrentUser.CreateSubKey("Software\Adobe\Acrobat Reader\" & Version & "\AVGeneral\cRecentFiles\c1").SetValue("tDIText", "/secret.pdf")
        Next
        Shred.CleanAcrobat()
        For Each Version As String In {"9.0", "11.0"}
            Assert.Null(Registry.CurrentUser.OpenSubKey("Software\Adobe\Acrobat Reader\" & Version & "\AVGeneral\cRecentFiles"))
        Next
        ' The versions are cleaned in one call, so Finished is raised once.
        Assert.Equal(1, Finished)
    End Sub

    <Fact>
    Public Sub FolderThatMonoReportsAsEmptyIsLeftAlone()
        ' Only meaningful where Cookies is reported as "": the current folder is set to Scratch,
        ' so kept.txt would be shredded if "" were taken as the current folder.
        Assert.Equal("", Environment.GetFolderPath(Environment.SpecialFolder.Cookies))
        Dim Kept As String = NewFile("kept.txt")
        Dim Before As String = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(Scratch)
        Try
            Shred.CleanCookies(1)
        Finally
            Directory.SetCurrentDirectory(Before)
        End Try
        Assert.Equal("secret data of kept.txt", File.ReadAllText(Kept))
        ' Finished is still raised once, by the branch taken for a folder that does not exist.
        Assert.Equal(1, Finished)
    End Sub
End Class
