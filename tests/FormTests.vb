Imports System.Reflection
Imports Microsoft.Win32
Imports Xunit

''' <summary>The main window's and the settings dialog's jobs, through their own handlers.</summary>
Public Class FormTests
    Private Const HIDDEN As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>The pass count that frmMain.LoadSettings reads for the next shred.</summary>
    Private Function PassesForNextShred() As Integer
        Dim Main As New frmMain
        GetType(frmMain).GetMethod("LoadSettings", HIDDEN).Invoke(Main, Nothing)
        Return CInt(GetType(frmMain).GetField("OverwritePasses", HIDDEN).GetValue(Main))
    End Function

    <Fact>
    Public Sub SettingsAreSavedShownAgainAndUsedByTheNextShred()
        Registry.LocalMachine.CreateSubKey("Software").DeleteSubKeyTree("FileDestroyer", False)
        Assert.Equal(2, PassesForNextShred())

        Dim Settings As New frmSettings
        Settings.Show()
        Settings.cboMethod.SelectedIndex = 3
        Settings.txtPasses.Text = "5"
        Settings.Button1.PerformClick()
        Dim Saved As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\FileDestroyer")
        Assert.Equal(3, Saved.GetValue("ShredMethod"))
        Assert.Equal("5", Saved.GetValue("Passes"))

        Dim Reopened As New frmSettings
        Reopened.Show()
        Assert.Equal(3, Reopened.cboMethod.SelectedIndex)
        Assert.Equal("5", Reopened.txtPasses.Text)
        Assert.True(Reopened.txtPasses.Enabled)
        Reopened.Close()
        Assert.Equal(5, PassesForNextShred())
    End Sub

    <Fact>
    Public Sub CleanerMenuListsItsCleanerOnce()
        Dim Main As New frmMain
        Main.MenuItem3.PerformClick()
        Main.MenuItem3.PerformClick()
        Assert.Equal(1, Main.lvFiles.Items.Count)
        Assert.Equal("Microsoft Paint Recent Files List", Main.lvFiles.Items(0).Text)
        Assert.Equal("Paint-Recent-Files", Main.lvFiles.Items(0).SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub DroppedPathsAreTaggedAndListedOnce()
        Dim Main As New frmMain
        Dim Dropped As New DataObject(DataFormats.FileDrop, New String() {"C:\docs\report.txt", "C:\docs\old", "C:\docs\report.txt"})
        GetType(Control).GetMethod("OnDragDrop", HIDDEN).Invoke(Main.lvFiles, {New DragEventArgs(Dropped, 0, 0, 0, DragDropEffects.All, DragDropEffects.All)})
        Assert.Equal(2, Main.lvFiles.Items.Count)
        Assert.Equal("File", Main.lvFiles.Items(0).SubItems(1).Text)
        Assert.Equal("Folder", Main.lvFiles.Items(1).SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub ClickOnASelectedRowShowsItsPathAsTooltip()
        Dim Main As New frmMain
        Main.MenuItem8.PerformClick()
        ' Mono's ListView keeps a selection only once it has a handle.
        Dim ListHandle As IntPtr = Main.lvFiles.Handle
        Main.lvFiles.Items(0).Selected = True
        GetType(Control).GetMethod("OnClick", HIDDEN).Invoke(Main.lvFiles, {EventArgs.Empty})
        Assert.Equal("Windows Temporary Files Folder", Main.ToolTip1.GetToolTip(Main.lvFiles))
    End Sub

    <Fact>
    Public Sub HelpFileShipsBesideTheProgram()
        Dim ProgramFolder As String = IO.Path.GetDirectoryName(New Uri(GetType(frmMain).Assembly.CodeBase).LocalPath)
        Assert.True(IO.File.Exists(IO.Path.Combine(ProgramFolder, "Help.chm")))
    End Sub
End Class
