Partial Class frmRegForm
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

    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents Button1 As XP_Button_Control.Button
    Friend WithEvents lblUserKey As System.Windows.Forms.Label
    Friend WithEvents txtMachineID As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtUnlockKey As System.Windows.Forms.TextBox
    Friend WithEvents txtSerailID As System.Windows.Forms.TextBox
    Friend WithEvents cmdInstall As XP_Button_Control.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtMachineID = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblUserName = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblUserKey = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtUnlockKey = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtSerailID = New System.Windows.Forms.TextBox
        Me.cmdInstall = New XP_Button_Control.Button
        Me.Button1 = New XP_Button_Control.Button
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(364, 44)
        Me.GroupBox3.Text = "Status"
        Me.GroupBox3.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblStatus})
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(8, 18)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(348, 18)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.Text = "Machine ID:"
        '
        'txtMachineID
        '
        Me.txtMachineID.ReadOnly = True
        Me.txtMachineID.Location = New System.Drawing.Point(112, 62)
        Me.txtMachineID.Name = "txtMachineID"
        Me.txtMachineID.Size = New System.Drawing.Size(260, 20)
        Me.txtMachineID.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 90)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 16)
        Me.Label5.Text = "Stored user:"
        '
        'lblUserName
        '
        Me.lblUserName.Location = New System.Drawing.Point(112, 90)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(260, 16)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 16)
        Me.Label6.Text = "Stored key:"
        '
        'lblUserKey
        '
        Me.lblUserKey.Location = New System.Drawing.Point(112, 112)
        Me.lblUserKey.Name = "lblUserKey"
        Me.lblUserKey.Size = New System.Drawing.Size(260, 16)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 140)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.Text = "Name:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(112, 138)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(260, 20)
        Me.txtName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 166)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.Text = "Unlock key:"
        '
        'txtUnlockKey
        '
        Me.txtUnlockKey.Location = New System.Drawing.Point(112, 164)
        Me.txtUnlockKey.Name = "txtUnlockKey"
        Me.txtUnlockKey.Size = New System.Drawing.Size(260, 20)
        Me.txtUnlockKey.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 192)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 16)
        Me.Label4.Text = "Serial ID:"
        '
        'txtSerailID
        '
        Me.txtSerailID.Location = New System.Drawing.Point(112, 190)
        Me.txtSerailID.Name = "txtSerailID"
        Me.txtSerailID.Size = New System.Drawing.Size(260, 20)
        Me.txtSerailID.TabIndex = 3
        '
        'cmdInstall
        '
        Me.cmdInstall.Location = New System.Drawing.Point(208, 218)
        Me.cmdInstall.Name = "cmdInstall"
        Me.cmdInstall.Size = New System.Drawing.Size(80, 26)
        Me.cmdInstall.TabIndex = 4
        Me.cmdInstall.Text = "Install"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(292, 218)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 26)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Close"
        '
        'frmRegForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(380, 252)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox3, Me.Label3, Me.txtMachineID, Me.Label5, Me.lblUserName, Me.Label6, Me.lblUserKey, Me.Label1, Me.txtName, Me.Label2, Me.txtUnlockKey, Me.Label4, Me.txtSerailID, Me.cmdInstall, Me.Button1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "File Wipe - Registration"
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
