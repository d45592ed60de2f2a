' Runs the main window of a shredding tool. The user builds a list of files, folders and fixed
' cleaner entries, then a worker thread walks that list and hands each checked row to a Shredder
' object according to the type tag in the row's second column. The Shredder's Finished, Progress
' and CanceledOperation events arrive on the shred thread and are marshalled to the window. There
' they write status text into the third column and advance CurrentListItem, the index of the row
' being worked on. The Shred button's caption doubles as the running flag that both the button and
' the close handler test. Closing fades the window out with a timer before the close is allowed,
' and loading runs a registration check before reading a path from the command line.
Imports File_Wipe.Api_Declares
Imports Microsoft.Win32
Imports System.Threading
Imports System.ComponentModel
Imports System.timers
Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region
    ''' <summary>
    ''' Declared WithEvents so the Finished, Progress and CanceledOperation handlers below are wired
    ''' to it; the same instance serves every run, and its CancelOperation flag is how the window
    ''' asks a run to stop.
    ''' </summary>
    Private WithEvents oShred As New Shredder
    ''' <summary>
    ''' Read from the registry by LoadSettings at the start of each run and passed to the Shredder
    ''' calls that take a pass count.
    ''' </summary>
    Dim OverwritePasses As Integer
    ''' <summary>
    ''' Row whose third column receives progress text; the worker moves it on for unchecked rows and
    ''' oShred_Finished moves it on for shredded ones, so between them it must advance exactly once
    ''' per row.
    ''' </summary>
    Dim CurrentListItem As Int16 = 0
    ''' <summary>
    ''' Set by oShred_CanceledOperation after it has shown its own message, so the worker's cancel
    ''' path does not show a second one.
    ''' </summary>
    Dim UserCanceled As Boolean = False
#Region " Main Subs"
    ''' <summary>
    ''' SynchronizingObject makes Elapsed run on the window's thread, so the handler can set Opacity
    ''' and call Close directly.
    ''' </summary>
    Private WithEvents Timer As New Timers.Timer With {.SynchronizingObject = Me}
    ''' <summary>
    ''' Stays False until the fade ends; frmMain_Closing refuses every close while it is False and
    ''' starts the fade instead.
    ''' </summary>
    Dim blnClose As Boolean = False
    ''' <summary>
    ''' Each 60 ms tick lowers opacity by 0.1, so a fully opaque window fades in about ten ticks;
    ''' once it reaches 0 the flag is set and Close is called again, which frmMain_Closing now lets
    ''' through.
    ''' </summary>
    Private Sub Timer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer.Elapsed
        Me.Opacity = Me.Opacity - 0.1
        If Me.Opacity = 0 Then
            blnClose = True
            Timer.Enabled = False
            Close()
        End If
    End Sub
    ''' <summary>
    ''' Asks for one existing file and adds it as a checked row tagged File, unless the same path is
    ''' already listed.
    ''' </summary>
    Private Sub AddFile()
        Const FoundItemInListView As Boolean = True

        Dim dlgOpen As OpenFileDialog = New OpenFileDialog
        Dim strFilePath As String

        ' This will show a dialog for the user to open a file.
        ' Once choosen, the file path will be stored in a string.

        Try
            With dlgOpen
                .CheckFileExists = True
                If .ShowDialog = DialogResult.OK Then
                    strFilePath = .FileName
                End If
            End With
            ' When the dialog is cancelled strFilePath stays Nothing; in Visual Basic Nothing
            ' compares equal to an empty string, so no row matches here and the next test skips
            ' the add.
            If IsItemInListview(strFilePath) = FoundItemInListView Then Exit Sub
            If Not strFilePath = "" Then
                ' Create a new listViewItem to be added to the listView control.
                Dim li As New ListViewItem
                li.Text = strFilePath
                li.ImageIndex = 0
                li.Checked = True
                ' Column 1 holds the type tag that ShredFiles dispatches on; column 2 is the
                ' status text filled in by the Shredder events.
                li.SubItems.Add("File")
                li.SubItems.Add("")
                lvFiles.Items.Add(li)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        AddFile()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The caption, leading spaces included, is the running flag: it reads Cancel only between
        ' the start below and one of the paths that restore Shred Files, and frmMain_Closing
        ' compares the same string.
        If Button2.Text = "      Cancel" Then
            oShred.CancelOperation = True
            ' Stays disabled until the worker or the CanceledOperation handler sees the request
            ' and re-enables it.
            Button2.Enabled = False
            Exit Sub
        ElseIf lvFiles.Items.Count = 0 Then
            MsgBox("No files to shred!", MsgBoxStyle.Information, "Information")
            Exit Sub
        ElseIf lvFiles.CheckedItems.Count = 0 Then
            MsgBox("Please select an item that you want to shred", MsgBoxStyle.Information, "Information")
            Exit Sub
        Else
            If MsgBox("Are you sure you want to delete the selected items?  This operation cannot be undone!", MsgBoxStyle.YesNo, "Confirm Delete") = MsgBoxResult.No Then Exit Sub
            ' Rows left by a run that stopped on an error still carry status text, so it is
            ' blanked first; the pass count is reread so each run uses the value stored at that
            ' moment.
            ClearStatus()
            LoadSettings()
            CurrentListItem = 0
            oShred.CancelOperation = False
            UserCanceled = False
            Button2.Text = "      Cancel"
            ' Close, Remove and the add buttons and drop are disabled so the list cannot change
            ' while the loop walks it by index.
            Button8.Enabled = False
            Button6.Enabled = False
            EnableAdding(False)
            Me.Cursor = Cursors.WaitCursor
            ' ShredFiles runs off the window's thread so the window keeps painting and a Cancel
            ' click can be received while files are overwritten.
            Dim T As New Threading.Thread(AddressOf ShredFiles)
            T.Start()
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Const ITEM_FOUND_IN_LISTVIEW As Boolean = True
        Dim frmFolders As frmFolderBrowse
        ' Cleared before the dialog so that a cancelled browse leaves it empty and the test below
        ' adds nothing.
        LastFolderLocation = ""
        frmFolders = New frmFolderBrowse
        frmFolders.ShowDialog()
        If IsItemInListview(LastFolderLocation) = ITEM_FOUND_IN_LISTVIEW Then Exit Sub
        If Not LastFolderLocation = "" Then
            Dim li As New ListViewItem
            li.Text = LastFolderLocation
            li.ImageIndex = 1
            li.Checked = True
            li.SubItems.Add("Folder")
            li.SubItems.Add("")
            lvFiles.Items.Add(li)
        End If
    End Sub
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Two gates: a running shred blocks closing outright; otherwise the first close request is
    ''' cancelled and turned into the fade, and only the Close issued by Timer_Elapsed after setting
    ''' blnClose gets through.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Button2.Text = "      Cancel" Then
            e.Cancel = True
            MsgBox("You must cancel the shred before exiting the program!", MsgBoxStyle.Information, "Information")
            Exit Sub
        ElseIf Not blnClose Then
            e.Cancel = True
            Timer.Interval = 60
            Timer.Enabled = True
            Exit Sub
        End If
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        RemoveSelectedItems()
    End Sub
    Private Sub RemoveSelectedItems()
        On Error Resume Next
        If lvFiles.Items.Count = 0 Then
            MsgBox("The file list is empty!", MsgBoxStyle.Information, "Information")
            Exit Sub
        ElseIf lvFiles.SelectedItems.Count = 0 Then
            MsgBox("Select the items from the list that you want to remove", MsgBoxStyle.Information, "Operator Error")
            Exit Sub
        ElseIf MsgBox("Are you sure you want to remove the selected items?", MsgBoxStyle.YesNo, "Confirm Remove") <> MsgBoxResult.Yes Then
            Exit Sub
        Else
            lvFiles.BeginUpdate()
            Dim i As Integer
            ' Walks the selection from its end so that each removal, which also drops the row from
            ' SelectedItems, leaves the entries still to visit at the same positions; for selected
            ' rows 2 and 5, row 5 goes first, then row 2.
            For i = lvFiles.SelectedItems.Count - 1 To 0 Step -1
                lvFiles.Items.RemoveAt(lvFiles.SelectedItems.Item(i).Index)
            Next
            lvFiles.EndUpdate()
        End If
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frmSet As New frmSettings
        frmSet.ShowDialog()
    End Sub
    Private Sub LoadSettings()
        Dim SubKey, SoftwareKey As RegistryKey
        Try
            ' Reads Passes from the program's key under HKEY_LOCAL_MACHINE\Software; if a step
            ' throws, the message is shown and OverwritePasses keeps whatever it held before.
            SoftwareKey = Registry.LocalMachine.OpenSubKey("Software")
            SubKey = SoftwareKey.OpenSubKey("FileDestroyer")
            ' Val returns 0 for a missing key or value or a non-numeric value, and 0 falls back to
            ' 2 passes.
            OverwritePasses = Val(SubKey?.GetValue("Passes"))
            If OverwritePasses = Nothing Then OverwritePasses = 2
            SubKey?.Close()
            SoftwareKey.Close()

        Catch
            MsgBox(Err.Description)
            Exit Sub
        End Try
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If lvFiles.Items.Count = 0 Then
            MsgBox("No files to unencrypt!", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        LoadSettings()
    End Sub
    Private Sub RunHelp()
        On Error Resume Next
        ' Opens Help.chm from the folder the executable started in; any error, such as a missing
        ' file, is ignored.
        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm")
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        RunHelp()
    End Sub
    Private Sub lvFiles_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvFiles.MouseHover
        On Error Resume Next
        ' SelectedItems(0) throws when nothing is selected; On Error Resume Next then skips the
        ' call and the previous tooltip stays.
        ToolTip1.SetToolTip(lvFiles, lvFiles.SelectedItems(0).Text)
    End Sub
    Private Sub lvFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvFiles.Click
        On Error Resume Next
        ToolTip1.SetToolTip(lvFiles, lvFiles.SelectedItems(0).Text)
    End Sub
#End Region
#Region " oShred Routine"
    ''' <summary>
    ''' Runs on the thread started by Button2_Click and ends the run itself only for cancels, errors
    ''' and a trailing unchecked row; other endings come through oShred_Finished.
    ''' </summary>
    Private Sub ShredFiles()
        Const IsChecked As Boolean = True
        Try
            Dim i As Int16
            Dim strType As String
            ' The row count is taken once, when the loop starts.
            For i = 0 To lvFiles.Items.Count - 1
                strType = lvFiles.Items(i).SubItems(1).Text
                ' Checked is read through Invoke, which runs the lambda on the window's thread and
                ' returns its value to this one.
                If Invoke(Function() lvFiles.Items(i).Checked) = IsChecked Then
                    ' Each case matches a tag written into column 1 by AddFile, Button1_Click, the
                    ' drop handler or one of the menu items; a tag with no case is passed over.
                    Select Case strType
                        Case "File"
                            oShred.ShredFile(lvFiles.Items(i).Text, OverwritePasses, False, True)
                        Case "Folder"
                            oShred.ShredFolder(lvFiles.Items(i).Text, OverwritePasses)
                        Case "Acrobat-History"
                            oShred.CleanAcrobat()
                        Case "Explorer-Cookies"
                            oShred.CleanCookies(OverwritePasses)
                        Case "Paint-Recent-Files"
                            oShred.CleanPaint()
                        Case "Start-Menu-Recent"
                            oShred.CleanRun()
                        Case "Temp-Internet-Files"
                            oShred.CleanInternetCache()
                        Case "Win-Media-Files"
                            oShred.CleanMediaPlayer()
                        Case "Win-Recent-Docs"
                            oShred.CleanRecentDocs()
                        Case "Win-Temp-Folder"
                            oShred.CleanTempFolder(OverwritePasses)
                        Case "WinRAR-Hist"
                            oShred.CleanWinRAR()
                        Case "Winzip-Hist"
                            oShred.CleanWinzip()
                    End Select
                    ' The flag is tested only after a checked row has been handled, so a cancel
                    ' takes effect between rows.
                    If oShred.CancelOperation Then
                        ' The controls are changed on the window's own thread.
                        Invoke(Sub()
                                   Button2.Text = "      Shred Files"
                                   Button8.Enabled = True
                                   Button6.Enabled = True
                                   Button2.Enabled = True
                                   EnableAdding(True)
                                   Me.Cursor = Cursors.Default
                                   ' UserCanceled is True when oShred_CanceledOperation has
                                   ' already restored the window and shown its message.
                                   If UserCanceled = False Then MsgBox("Operation Cancelled!", MsgBoxStyle.Exclamation, "Information")
                                   lvFiles.Items.Clear()
                                   CurrentListItem = 0
                               End Sub)
                        Exit Sub
                    End If
                Else
                    ' For an unchecked row no Shredder call is made, so the worker advances
                    ' CurrentListItem itself, and when that row is the last one it restores the
                    ' window as oShred_Finished would.
                    If CurrentListItem = lvFiles.Items.Count - 1 Then
                        Invoke(Sub()
                                   Button2.Text = "      Shred Files"
                                   Button8.Enabled = True
                                   Button6.Enabled = True
                                   EnableAdding(True)
                                   Me.Cursor = Cursors.Default
                                   MsgBox("Finished Shredding")
                                   lvFiles.Items.Clear()
                                   CurrentListItem = 0
                               End Sub)
                    End If
                    ' Example with row 0 checked, row 1 unchecked and row 2 checked: Finished
                    ' moves the index from 0 to 1, this line moves it to 2, and the Finished for
                    ' row 2 sees the last row and ends the run, provided Finished is raised once
                    ' for each shredded row.
                    CurrentListItem += 1

                End If
            Next
        Catch ex As Exception
            ' An error stops the run: the controls come back and the error is shown.
            Invoke(Sub()
                       Button2.Text = "      Shred Files"
                       Button8.Enabled = True
                       Button6.Enabled = True
                       Button2.Enabled = True
                       EnableAdding(True)
                       Me.Cursor = Cursors.Default
                       ' The list is left in place here, unlike the finish and cancel paths, so
                       ' the rows can be run again.
                       MsgBox(ex.Message, MsgBoxStyle.Critical)
                   End Sub)
        End Try
    End Sub
#End Region
#Region " Context Menu Routines"
    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error Resume Next
        ' Any error starting the process is ignored.
        Process.Start("http://vendor.example")
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        On Error Resume Next
        Dim pnt As New Drawing.Point
        pnt.X = Button9.Left
        ' Places the menu at the button's left edge, 80 pixels above its top.
        pnt.Y = Button9.Top - 80
        ContextMenu1.Show(Me, pnt)
    End Sub
    ''' <summary>
    ''' Each menu item adds one fixed cleaner row with image 2; its display text is the key for the
    ''' duplicate check, and its tag must match a case in ShredFiles.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        On Error Resume Next
        Const FoundItemInListView As Boolean = True
        If IsItemInListview("Adobe Acrobat Reader History") = FoundItemInListView Then Exit Sub
        Dim li As New ListViewItem
        li.Text = "Adobe Acrobat Reader History"
        li.ImageIndex = 2
        li.Checked = True
        li.SubItems.Add("Acrobat-History")
        li.SubItems.Add("")
        lvFiles.Items.Add(li)
    End Sub
    ''' <summary>
    ''' Returns True at the first row whose text equals Text; an empty list, or no match, gives
    ''' False.
    ''' </summary>
    Private Function IsItemInListview(ByVal Text As String) As Boolean
        On Error Resume Next
        For i As Int16 = 0 To lvFiles.Items.Count - 1
            If lvFiles.Items(i).Text = Text Then
                IsItemInListview = True
                Exit Function
            End If
        Next
        IsItemInListview = False
    End Function
    ''' <summary>
    ''' The cookie entry, like the temporary folder entry, is one of the two cleaners that
    ''' ShredFiles passes the pass count to.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        On Error Resume Next
        Const FoundItemInListView As Boolean = True
        If IsItemInListview("Internet Explorer Cookies") = FoundItemInListView Then Exit Sub
        Dim lv As New ListViewItem
        lv.Text = "Internet Explorer Cookies"
        lv.ImageIndex = 2
        lv.Checked = True
        lv.SubItems.Add("Explorer-Cookies")
        lv.SubItems.Add("")
        lvFiles.Items.Add(lv)
    End Sub
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        On Error Resume Next
        Const FoundItemInListView As Boolean = True
        If IsItemInListview("Microsoft Paint Recent Files List") = FoundItemInListView Then Exit Sub
        Dim lv As New ListViewItem
        lv.Text = "Microsoft Paint Recent Files List"
        lv.ImageIndex = 2
        lv.Checked = True
        lv.SubItems.Add("Paint-Recent-Files")
        lv.SubItems.Add("")
        lvFiles.Items.Add(lv)
    End Sub
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        On Error Resume Next
        Const FoundItemInListView As Boolean = True
        If IsItemInListview("Start Menu Run Recent Files List") = FoundItemInListView Then Exit Sub
        Dim lv As New ListViewItem
        lv.Text = "Start Menu Run Recent Files List"
        lv.ImageIndex = 2
        lv.Checked = True
        lv.SubItems.Add("Start-Menu-Recent")
        lv.SubItems.Add("")
        lvFiles.Items.Add(lv)
    End Sub
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        On Error Resume Next
        Const FoundItemInListView As Boolean = True
        If IsItemInListview("Temporary Internet Files (cache)") = FoundItemInListView Then Exit Sub
        Dim lv As New ListViewItem
        lv.Text = "Temporary Internet Files (cache)"
        lv.ImageIndex = 2
        lv.Checked = True
        lv.SubItems.Add("Temp-Internet-Files")
        lv.SubItems.Add("")
        lvFiles.Items.Add(lv)
    End Sub
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        On Error Resume Next
        Const FoundItemInListView As Boolean = True
        If IsItemInListview("Windows Media Player Recent Files List") = FoundItemInListView Then Exit Sub
        Dim lv As New ListViewItem
        lv.Text = "Windows Media Player Recent Files List"
        lv.ImageIndex = 2
        lv.Checked = True
        lv.SubItems.Add("Win-Media-Files")
        lv.SubItems.Add("")
        lvFiles.Items.Add(lv)
    End Sub
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        On Error Resume Next
        Const FoundItemInListView As Boolean = True
        If IsItemInListview("Windows Recent Documents List") = FoundItemInListView Then Exit Sub
        Dim lv As New ListViewItem
        lv.Text = "Windows Recent Documents List"
        lv.ImageIndex = 2
        lv.Checked = True
        lv.SubItems.Add("Win-Recent-Docs")
        lv.SubItems.Add("")
        lvFiles.Items.Add(lv)
    End Sub
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        On Error Resume Next
        Const FoundItemInListView As Boolean = True
        If IsItemInListview("Windows Temporary Files Folder") = FoundItemInListView Then Exit Sub
        Dim lv As New ListViewItem
        lv.Text = "Windows Temporary Files Folder"
        lv.ImageIndex = 2
        lv.Checked = True
        lv.SubItems.Add("Win-Temp-Folder")
        lv.SubItems.Add("")
        lvFiles.Items.Add(lv)
    End Sub
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        On Error Resume Next
        Const FoundItemInListView As Boolean = True
        If IsItemInListview("WinRAR History List") = FoundItemInListView Then Exit Sub
        Dim lv As New ListViewItem
        lv.Text = "WinRAR History List"
        lv.ImageIndex = 2
        lv.Checked = True
        lv.SubItems.Add("WinRAR-Hist")
        lv.SubItems.Add("")
        lvFiles.Items.Add(lv)
    End Sub
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        On Error Resume Next
        Const FoundItemInListView As Boolean = True
        If IsItemInListview("Winzip History List") = FoundItemInListView Then Exit Sub
        Dim lv As New ListViewItem
        lv.Text = "Winzip History List"
        lv.ImageIndex = 2
        lv.Checked = True
        lv.SubItems.Add("Winzip-Hist")
        lv.SubItems.Add("")
        lvFiles.Items.Add(lv)
    End Sub
#End Region
#Region " oShred Events"
    Private Sub oShred_Finished() Handles oShred.Finished
        ' The Shredder raises its events on the shred thread; the list is changed on the window's.
        If InvokeRequired Then Invoke(New MethodInvoker(AddressOf oShred_Finished)) : Exit Sub
        On Error Resume Next
        ' Marks the current row, then on the last row ends the run; after the list is cleared the
        ' index ends at 1, which Button2_Click resets to 0 before the next run.
        lvFiles.Items(CurrentListItem).SubItems(2).Text = "Finished..."
        If CurrentListItem = lvFiles.Items.Count - 1 Then
            Button2.Text = "      Shred Files"
            Button8.Enabled = True
            Button6.Enabled = True
            EnableAdding(True)
            Me.Cursor = Cursors.Default
            MsgBox("Finished Shredding")
            lvFiles.Items.Clear()
            CurrentListItem = 0
        End If
        CurrentListItem += 1
    End Sub
    Private Sub oShred_Progress(ByVal ProgressMess As String) Handles oShred.Progress
        If InvokeRequired Then Invoke(New Action(Of String)(AddressOf oShred_Progress), ProgressMess) : Exit Sub
        Try
            ' Writes the Shredder's message into the status column of the row being worked on; an
            ' index past the end shows an error box instead.
            lvFiles.Items(CurrentListItem).SubItems(2).Text = ProgressMess
        Catch ex As Exception
            MsgBox("oShred_Progress: " & Err.Description)
        End Try
    End Sub
    Private Sub lvFiles_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvFiles.DragEnter
        ' Only file-system drops are accepted; other data leaves the effect at None and the drop
        ' is refused.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub
    Private Sub lvFiles_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvFiles.DragDrop
        On Error Resume Next
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim strFiles() As String = e.Data.GetData(DataFormats.FileDrop)
            Dim i As Integer
            For i = 0 To strFiles.Length - 1
                ' Paths already listed are skipped, so dropping the same item twice adds one row.
                If IsItemInListview(strFiles(i)) = False Then
                    Dim li As New ListViewItem
                    li.Text = strFiles(i)
                    li.Checked = True
                    ' A dropped path that is a file is tagged File. Anything else is tagged Folder,
                    ' whatever dots its name holds.
                    If IO.File.Exists(strFiles(i)) = True Then
                        li.ImageIndex = 0
                        li.SubItems.Add("File")
                        li.SubItems.Add("")
                    Else
                        li.ImageIndex = 1
                        li.SubItems.Add("Folder")
                        li.SubItems.Add("")
                    End If
                    lvFiles.Items.Add(li)
                End If
            Next i
        End If
    End Sub
#End Region

#Region " Registration Code"
    ''' <summary>
    ''' Decides at start-up whether the window may be used: after setting up the registration state
    ''' it ends the process on the clock result 99, returns at once when unlocked, shows a reminder
    ''' in trial mode 1 and ends if the user does not continue, and shows the registration form and
    ''' then ends once the trial has expired.
    ''' </summary>
    Private Sub CheckRegStatus()
        ' This sub will not let the program continue
        ' without proper registration
        Const IsRegistered As Boolean = True
        On Error Resume Next
        Antidebugging()
        Dim Product As String = "File_Wipe"
        Dim QQ, Key, UserN As String
        Dim frmreg As frmRegReminder
        Dim oRegForm As frmRegForm


        Key = "<REGISTRATION_KEY>"
        UserN = "<REGISTRATION_SECRET>"


        SS_R(Key, UserN)
        SetApplicationInfo(Product, "<APPLICATION_ID>")

        ' initialize variables 

        UserN = "Demo"
        Key = "<DEFAULT_KEY>"
        QQ = ""


        SS_DefaultKey(UserN, Key, QQ)

        SS_Initialize()

        If SS_TrialMode = 99 Then
            ' This means that the system clock has been 
            ' moved back.. don;t use it..

            MsgBox("Your system clock has been moved back ! please restore to correct date to use software.", MsgBoxStyle.Exclamation, "Error")
            End
        End If
        If SS_IsUnlocked Then Exit Sub

        If Not SS_TrialExpired() Then
            If SS_TrialMode = 1 Then
                frmreg = New frmRegReminder()
                frmreg.ShowDialog()
                If [Continue] = False Then End
            End If
        End If

        If SS_TrialExpired = IsRegistered Then
            oRegForm = New frmRegForm
            oRegForm.ShowDialog()
            End


        End If

    End Sub
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The registration check comes first because it can end the process, so a command-line
        ' path is added only when it passes.
        CheckRegStatus()


        GetCommandLine()
    End Sub
#End Region
    Private Sub oShred_CanceledOperation() Handles oShred.CanceledOperation
        ' Restores the controls, marks the cancel as the user's so the worker shows no second
        ' message, and empties the list.
        If InvokeRequired Then Invoke(New MethodInvoker(AddressOf oShred_CanceledOperation)) : Exit Sub
        On Error Resume Next
        Button2.Text = "      Shred Files"
        Button8.Enabled = True
        Button6.Enabled = True
        Button2.Enabled = True
        EnableAdding(True)
        UserCanceled = True
        Me.Cursor = Cursors.Default
        MsgBox("Operation Cancelled!", MsgBoxStyle.Exclamation, "Information")
        lvFiles.Items.Clear()
        CurrentListItem = 0
    End Sub
    ''' <summary>Add File, Add Folder, Add Cleaner and dropping are off while a shred runs.</summary>
    Private Sub EnableAdding(ByVal Enabled As Boolean)
        Button7.Enabled = Enabled
        Button1.Enabled = Enabled
        Button9.Enabled = Enabled
        lvFiles.AllowDrop = Enabled
    End Sub
    ''' <summary>
    ''' Blanks column 2 of every row; after a finished or cancelled run the list is empty, so this
    ''' matters for rows left by a run that stopped on an error.
    ''' </summary>
    Private Sub ClearStatus()
        On Error Resume Next
        For i As Int16 = 0 To lvFiles.Items.Count - 1
            lvFiles.Items(i).SubItems(2).Text = ""
        Next
    End Sub
    Private Sub GetCommandLine()
        On Error Resume Next
        Dim args As String()
        args = System.Environment.GetCommandLineArgs
        ' Element 0 is the program's own path, so args(1) is the first argument; only that one is
        ' used, and it is always added as a File row.
        If Trim(args(1)) = "" Then Exit Sub
        Dim li As New ListViewItem
        li.Text = args(1)
        li.ImageIndex = 0
        li.SubItems.Add("File")
        li.SubItems.Add("")
        li.Checked = True
        lvFiles.Items.Add(li)

    End Sub
End Class
