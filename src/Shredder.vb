Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Shreds files and folders (overwrites, then deletes) and clears the recent-file lists that
''' common programs keep. Each public method raises Finished once when its row is done, or
''' CanceledOperation in its place when CancelOperation stops it between files.
''' </summary>
Public Class Shredder
    Public CancelOperation As Boolean
    Public Event Finished()
    Public Event Progress(ByVal ProgressMess As String)
    Public Event CanceledOperation()
    Private Shared ReadOnly Rnd As New Random

    ''' <summary>
    ''' Overwrites the whole file with random bytes Passes times, each pass flushed to the disk,
    ''' then deletes it. IgnoreErrors is True for the files inside a folder: one that is in use or
    ''' can't be opened is skipped quietly, where a file of its own shows the error as progress.
    ''' </summary>
    Public Sub ShredFile(ByVal FileName As String, ByVal Passes As Integer, ByVal IgnoreErrors As Boolean, ByVal RaiseFinished As Boolean)
        Try
            Dim Buffer(65535) As Byte
            For Pass As Integer = 1 To Passes
                Using Stream As New FileStream(FileName, FileMode.Open, FileAccess.Write, FileShare.None)
                    Dim Remaining As Long = Stream.Length
                    Do While Remaining > 0
                        Rnd.NextBytes(Buffer)
                        Dim Count As Integer = CInt(Math.Min(Remaining, Buffer.Length))
                        Stream.Write(Buffer, 0, Count)
                        Remaining -= Count
                    Loop
                    Stream.Flush(True)
                End Using
                RaiseEvent Progress("Pass " & Pass & " of " & Passes)
            Next
            File.Delete(FileName)
        Catch ex As Exception
            If Not IgnoreErrors Then RaiseEvent Progress(ex.Message)
        End Try
        If RaiseFinished Then RaiseEvent Finished()
    End Sub

    ''' <summary>Shreds every file under the folder, then removes the emptied folders and the folder itself.</summary>
    Public Sub ShredFolder(ByVal FolderPath As String, ByVal Passes As Integer)
        ShredFolderFiles(FolderPath, Passes, True)
    End Sub

    Public Sub CleanTempFolder(ByVal Passes As Integer)
        CleanFolder(Path.GetTempPath(), Passes)
    End Sub

    Public Sub CleanCookies(ByVal Passes As Integer)
        CleanFolder(Environment.GetFolderPath(Environment.SpecialFolder.Cookies), Passes)
    End Sub

    ''' <summary>The cache is deleted without overwriting.</summary>
    Public Sub CleanInternetCache()
        CleanFolder(Environment.GetFolderPath(Environment.SpecialFolder.InternetCache), 0)
    End Sub

    Public Sub CleanRecentDocs()
        DeleteList("Software\Microsoft\Windows\CurrentVersion\Explorer\RecentDocs")
        CleanFolder(Environment.GetFolderPath(Environment.SpecialFolder.Recent), 0)
    End Sub

    Public Sub CleanRun()
        DeleteList("Software\Microsoft\Windows\CurrentVersion\Explorer\RunMRU")
        RaiseEvent Finished()
    End Sub

    Public Sub CleanPaint()
        DeleteList("Software\Microsoft\Windows\CurrentVersion\Applets\Paint\Recent File List")
        RaiseEvent Finished()
    End Sub

    Public Sub CleanMediaPlayer()
        DeleteList("Software\Microsoft\MediaPlayer\Player\RecentFileList")
        RaiseEvent Finished()
    End Sub

    Public Sub CleanWinRAR()
        DeleteList("Software\WinRAR\ArcHistory")
        RaiseEvent Finished()
    End Sub

    Public Sub CleanWinzip()
        DeleteList("Software\Nico Mak Computing\WinZip\filemenu")
        RaiseEvent Finished()
    End Sub

    ''' <summary>Acrobat Reader keeps a list for each of its versions.</summary>
    Public Sub CleanAcrobat()
        Const READER As String = "Software\Adobe\Acrobat Reader"
        Using Versions As RegistryKey = Registry.CurrentUser.OpenSubKey(READER)
            If Versions IsNot Nothing Then
                For Each Version As String In Versions.GetSubKeyNames()
                    DeleteList(READER & "\" & Version & "\AVGeneral\cRecentFiles")
                Next
            End If
        End Using
        RaiseEvent Finished()
    End Sub

    ''' <summary>A list that isn't there is nothing to do.</summary>
    Private Sub DeleteList(ByVal KeyName As String)
        Registry.CurrentUser.DeleteSubKeyTree(KeyName, False)
    End Sub

    ''' <summary>
    ''' Mono gives "" for some special folders. Directory.Exists("") is False, so such a folder is
    ''' left alone and never taken for the current folder.
    ''' </summary>
    Private Sub CleanFolder(ByVal Folder As String, ByVal Passes As Integer)
        If Directory.Exists(Folder) Then
            ShredFolderFiles(Folder, Passes, False)
        Else
            RaiseEvent Finished()
        End If
    End Sub

    Private Sub ShredFolderFiles(ByVal Folder As String, ByVal Passes As Integer, ByVal RemoveFolders As Boolean)
        Try
            For Each FileName As String In Directory.GetFiles(Folder, "*", SearchOption.AllDirectories)
                If CancelOperation Then
                    RaiseEvent CanceledOperation()
                    Exit Sub
                End If
                RaiseEvent Progress("Shredding " & Path.GetFileName(FileName))
                ShredFile(FileName, Passes, True, False)
            Next
            If RemoveFolders Then
                ' Sorted and reversed, every subfolder comes before its parent and is empty by its turn.
                Dim Folders As String() = Directory.GetDirectories(Folder, "*", SearchOption.AllDirectories)
                Array.Sort(Folders)
                Array.Reverse(Folders)
                For Each SubFolder As String In Folders
                    Directory.Delete(SubFolder)
                Next
                Directory.Delete(Folder)
            End If
        Catch ex As Exception
            RaiseEvent Progress(ex.Message)
        End Try
        RaiseEvent Finished()
    End Sub
End Class
