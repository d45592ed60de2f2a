' Stand-in for the outside folder tree control of frmFolderBrowse: a TreeView that lists this
' machine's drives and loads a folder's subfolders when its node is expanded.
Imports System.IO

Namespace DirectoryTreeView
    Public Class DirectoryTreeView
        Inherits System.Windows.Forms.TreeView

        Public Property SearchPattern As String = "*.*"
        ''' <summary>When True, the files that match SearchPattern are listed under their folder.</summary>
        Public Property ShowFiles As Boolean

        ''' <summary>The full path of the selected node, "" when none is selected.</summary>
        Public ReadOnly Property SelectedPath() As String
            Get
                If SelectedNode Is Nothing Then Return ""
                Return CStr(SelectedNode.Tag)
            End Get
        End Property

        Public Sub LoadDrives()
            Nodes.Clear()
            For Each Drive As String In Directory.GetLogicalDrives()
                AddFolderNode(Nodes, Drive, Drive)
            Next
        End Sub

        ''' <summary>Creates the folder and shows it under its parent, the selected node.</summary>
        Public Sub CreateNewDirectory(ByVal ParentPath As String, ByVal Name As String)
            Directory.CreateDirectory(Path.Combine(ParentPath, Name))
            LoadChildren(SelectedNode)
            SelectedNode.Expand()
        End Sub

        ''' <summary>
        ''' A folder node gets one empty child, so that it can be expanded before its subfolders
        ''' are read.
        ''' </summary>
        Private Sub AddFolderNode(ByVal Parent As System.Windows.Forms.TreeNodeCollection, ByVal Text As String, ByVal FullPath As String)
            Dim Node As New System.Windows.Forms.TreeNode(Text)
            Node.Tag = FullPath
            Node.Nodes.Add("")
            Parent.Add(Node)
        End Sub

        Private Sub LoadChildren(ByVal Node As System.Windows.Forms.TreeNode)
            Node.Nodes.Clear()
            Try
                Dim Folders As String() = Directory.GetDirectories(CStr(Node.Tag))
                Array.Sort(Folders)
                For Each Folder As String In Folders
                    AddFolderNode(Node.Nodes, Path.GetFileName(Folder), Folder)
                Next
                If ShowFiles Then
                    For Each FileName As String In Directory.GetFiles(CStr(Node.Tag), SearchPattern)
                        Node.Nodes.Add(New System.Windows.Forms.TreeNode(Path.GetFileName(FileName)) With {.Tag = FileName})
                    Next
                End If
            Catch
                ' A folder that can't be read is shown with nothing under it.
            End Try
        End Sub

        Protected Overrides Sub OnBeforeExpand(ByVal e As System.Windows.Forms.TreeViewCancelEventArgs)
            If e.Node.Nodes.Count = 1 AndAlso e.Node.Nodes(0).Tag Is Nothing Then LoadChildren(e.Node)
            MyBase.OnBeforeExpand(e)
        End Sub
    End Class
End Namespace
