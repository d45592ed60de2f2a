''' <summary>
''' A folder-picking dialog: loading fills the directory tree with drives, and the user can add a
''' new folder under the selected path. OK stores the selected path in both FolderPath and
''' LastFolderLocation, then closes with an OK result.
''' </summary>
Public Class frmFolderBrowse

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Stays Nothing unless OK was clicked, so callers should check the dialog result before
    ''' reading FolderPath.
    ''' </summary>
    Private _FolderPath As String
    Public ReadOnly Property FolderPath() As String
        Get
            Return _FolderPath
        End Get
    End Property

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        DialogResult = DialogResult.OK
        LastFolderLocation = DirectoryTreeView1.SelectedPath
        _FolderPath = DirectoryTreeView1.SelectedPath
        Me.Close()
    End Sub

    Private Sub cmdNewFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewFolder.Click
        DirectoryTreeView1.CreateNewDirectory(DirectoryTreeView1.SelectedPath, "New Folder")
    End Sub

    Private Sub frmFolderBrowse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DirectoryTreeView1.LoadDrives()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
