Partial Class frmFolderBrowse
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents cmdNewFolder As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents DirectoryTreeView1 As DirectoryTreeView.DirectoryTreeView
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFolderBrowse))
        Me.DirectoryTreeView1 = New DirectoryTreeView.DirectoryTreeView
        Me.cmdNewFolder = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'DirectoryTreeView1
        '
        Me.DirectoryTreeView1.Location = New System.Drawing.Point(8, 8)
        Me.DirectoryTreeView1.Name = "DirectoryTreeView1"
        Me.DirectoryTreeView1.SearchPattern = "*.*"
        Me.DirectoryTreeView1.ShowFiles = False
        Me.DirectoryTreeView1.Size = New System.Drawing.Size(352, 232)
        Me.DirectoryTreeView1.TabIndex = 0
        '
        'cmdNewFolder
        '
        Me.cmdNewFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNewFolder.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdNewFolder.Location = New System.Drawing.Point(32, 248)
        Me.cmdNewFolder.Name = "cmdNewFolder"
        Me.cmdNewFolder.Size = New System.Drawing.Size(88, 23)
        Me.cmdNewFolder.TabIndex = 7
        Me.cmdNewFolder.Text = "New Folder"
        Me.cmdNewFolder.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCancel.Location = New System.Drawing.Point(168, 248)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(80, 24)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Location = New System.Drawing.Point(264, 248)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(72, 24)
        Me.cmdOK.TabIndex = 5
        Me.cmdOK.Text = "OK"
        '
        'frmFolderBrowse
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(370, 280)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdNewFolder, Me.cmdCancel, Me.cmdOK, Me.DirectoryTreeView1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFolderBrowse"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Browse For Folder"
        Me.ResumeLayout(False)

    End Sub

End Class
