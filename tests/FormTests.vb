Imports System.Reflection
Imports Microsoft.Win32
Imports Xunit

''' <summary>The main window's and the settings dialog's jobs, through their own handlers.</summary>
Public Class FormTests
    ''' <summary>
    ''' Non-public instance members, so reflection can reach the form's private LoadSettings and
    ''' OverwritePasses and the protected OnDragDrop and OnClick of Control.
    ''' </summary>
    Private Const HIDDEN As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>The pass count that frmMain.LoadSettings reads for the next shred.</summary>
    Private Function PassesForNextShred() As Integer
        Dim Main As New frmMain
        ' A fresh form is used each time, so the value comes from what LoadSettings reads, not
        ' from anything left on an earlier form.
        GetType(frmMain).GetMethod("LoadSettings", HIDDEN).Invoke(Main, Nothing)
        Return CInt(GetType(frmMain).GetField("OverwritePasses", HIDDEN).GetValue(Main))
    End Function

    <Fact>
    Public Sub SettingsAreSavedShownAgainAndUsedByTheNextShred()
        ' Removing the saved settings first makes the test start from the defaults, which must
        ' give 2 passes; False means a missing key raises no error.
        Registry.LocalMachine.CreateSubKey("Software").DeleteSubKeyTree("FileDestroyer", False)
        Assert.Equal(2, PassesForNextShred())

        Dim Settings As New frmSettings
        Settings.Show()
        ' Method 3 with "5" passes, saved by Button1, must be stored as the number 3 under
        ' ShredMethod and the text "5" under Passes.
        Settings.cboMethod.SelectedIndex = 3
        Settings.txtPasses.Text = "5"
        Settings.Button1.PerformClick()
        Dim Saved As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\FileDestroyer")
        Assert.Equal(3, Saved.GetValue("ShredMethod"))
        Assert.Equal("5", Saved.GetValue("Passes"))

        ' A second dialog reads the saved values back, and with method 3 shown the pass box must
        ' be editable.
        Dim Reopened As New frmSettings
        Reopened.Show()
        Assert.Equal(3, Reopened.cboMethod.SelectedIndex)
        Assert.Equal("5", Reopened.txtPasses.Text)
        Assert.True(Reopened.txtPasses.Enabled)
        Reopened.Close()
        ' The next shred must then use 5 passes instead of the default 2.
        Assert.Equal(5, PassesForNextShred())
    End Sub

    <Fact>
    Public Sub CleanerMenuListsItsCleanerOnce()
        Dim Main As New frmMain
        ' Clicking the Paint menu twice must still give one row, whose second column holds the tag
        ' "Paint-Recent-Files".
        Main.MenuItem3.PerformClick()
        Main.MenuItem3.PerformClick()
        Assert.Equal(1, Main.lvFiles.Items.Count)
        Assert.Equal("Microsoft Paint Recent Files List", Main.lvFiles.Items(0).Text)
        Assert.Equal("Paint-Recent-Files", Main.lvFiles.Items(0).SubItems(1).Text)
    End Sub

    Private Sub Drop(ByVal Main As frmMain, ByVal ParamArray Paths As String())
        ' Builds a file drop and hands it straight to the list view's protected OnDragDrop, as if
        ' the paths were dragged onto it.
        Dim Dropped As New DataObject(DataFormats.FileDrop, Paths)
        GetType(Control).GetMethod("OnDragDrop", HIDDEN).Invoke(Main.lvFiles, {New DragEventArgs(Dropped, 0, 0, 0, DragDropEffects.All, DragDropEffects.All)})
    End Sub

    ''' <summary>Pumps the window's messages until Done or ten seconds.</summary>
    Private Sub WaitFor(ByVal Done As Func(Of Boolean))
        Dim Deadline As Date = Now.AddSeconds(10)
        Do Until Done() OrElse Now > Deadline
            ' DoEvents lets the work that other threads post back to the window run on this
            ' thread, which owns the window.
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    <Fact>
    Public Sub DroppedPathsAreTaggedAndListedOnce()
        ' Five paths are dropped but four rows are expected: Report appears once, "notes" has no
        ' extension yet is tagged File, and "photos.2024" has a dot yet is tagged Folder.
        Dim Folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        Dim Report As String = IO.Path.Combine(Folder, "report.txt")
        Dim Notes As String = IO.Path.Combine(Folder, "notes")
        Dim Photos As String = IO.Directory.CreateDirectory(IO.Path.Combine(Folder, "photos.2024")).FullName
        IO.File.WriteAllText(Report, "")
        IO.File.WriteAllText(Notes, "")
        Dim Main As New frmMain
        Drop(Main, Report, Folder, Report, Notes, Photos)
        Assert.Equal({"File", "Folder", "File", "Folder"}, From Row As ListViewItem In Main.lvFiles.Items Select Row.SubItems(1).Text)
    End Sub

    ''' <summary>
    ''' As under a debugger, touching a control from another thread throws. A run keeps the list fixed
    ''' until it ends, then gives the controls back; message boxes are answered Yes.
    ''' </summary>
    <Fact>
    Public Sub ShredRunKeepsTheListFixedAndEndsOnTheWindowThread()
        Dim Target As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(Target, "secret")
        Dim Main As New frmMain
        ' Reading Handle creates the window, so calls from the worker thread have a window to be
        ' marshalled to.
        Dim MainHandle As IntPtr = Main.Handle
        Drop(Main, Target)
        ' Every 50 ms, any open modal box is answered Yes, so confirmations do not block the run.
        Dim Answer As New Timer With {.Interval = 50, .Enabled = True}
        AddHandler Answer.Tick, Sub()
                                    For Each Box As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                        If Box.Modal Then Box.DialogResult = DialogResult.Yes
                                    Next
                                End Sub
        ' With this on, any control touched from a worker thread throws, so the run must hand its
        ' updates to the window thread.
        Control.CheckForIllegalCrossThreadCalls = True
        Try
            GetType(Control).GetMethod("OnClick", HIDDEN).Invoke(Main.Button2, {EventArgs.Empty})
            ' Right after the click, the button turns into Cancel and the other buttons and
            ' dropping are switched off until the run ends.
            Assert.Equal("      Cancel", Main.Button2.Text)
            Assert.False(Main.Button7.Enabled Or Main.Button1.Enabled Or Main.Button9.Enabled Or Main.lvFiles.AllowDrop)
            ' The run is over once the button text is back; then the list is empty, the controls
            ' are back and the file is gone.
            WaitFor(Function() Main.Button2.Text = "      Shred Files")
            Assert.Equal(0, Main.lvFiles.Items.Count)
            Assert.True(Main.Button7.Enabled And Main.Button1.Enabled And Main.Button9.Enabled And Main.lvFiles.AllowDrop)
            Assert.False(IO.File.Exists(Target))
        Finally
            Control.CheckForIllegalCrossThreadCalls = False
            Answer.Dispose()
        End Try
    End Sub

    ''' <summary>Close fades each form out on its own thread, then it is gone.</summary>
    <Fact>
    Public Sub ClosedFormsFadeOutAndGo()
        Control.CheckForIllegalCrossThreadCalls = True
        Try
            For Each Faded As Form In {New frmMain, New frmRegReminder, New frmRegForm}
                ' Creating the handle first gives the fade a window to work on before Close.
                Dim FormHandle As IntPtr = Faded.Handle
                Faded.Close()
                ' Waits until the fade has finished and the form is disposed, allowing up to ten
                ' seconds.
                WaitFor(Function() Faded.IsDisposed)
                Assert.True(Faded.IsDisposed, Faded.Name)
            Next
        Finally
            Control.CheckForIllegalCrossThreadCalls = False
        End Try
    End Sub

    <Fact>
    Public Sub ClickOnASelectedRowShowsItsPathAsTooltip()
        Dim Main As New frmMain
        Main.MenuItem8.PerformClick()
        ' Mono's ListView keeps a selection only once it has a handle.
        Dim ListHandle As IntPtr = Main.lvFiles.Handle
        ' The row added by MenuItem8 is selected, then clicked, and the tooltip must show "Windows
        ' Temporary Files Folder".
        Main.lvFiles.Items(0).Selected = True
        GetType(Control).GetMethod("OnClick", HIDDEN).Invoke(Main.lvFiles, {EventArgs.Empty})
        Assert.Equal("Windows Temporary Files Folder", Main.ToolTip1.GetToolTip(Main.lvFiles))
    End Sub

    <Fact>
    Public Sub HelpFileShipsBesideTheProgram()
        ' CodeBase is a URI, so it is turned into a local path to find the assembly's folder,
        ' where Help.chm must be.
        Dim ProgramFolder As String = IO.Path.GetDirectoryName(New Uri(GetType(frmMain).Assembly.CodeBase).LocalPath)
        Assert.True(IO.File.Exists(IO.Path.Combine(ProgramFolder, "Help.chm")))
    End Sub
End Class
