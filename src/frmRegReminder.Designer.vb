Partial Class frmRegReminder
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
    Friend WithEvents lblDaysLeft As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As XP_Button_Control.Button
    Friend WithEvents Button8 As XP_Button_Control.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Button6 As XP_Button_Control.Button
    Friend WithEvents Button5 As XP_Button_Control.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblDaysLeft = New System.Windows.Forms.Label
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.Button2 = New XP_Button_Control.Button
        Me.Button6 = New XP_Button_Control.Button
        Me.Button5 = New XP_Button_Control.Button
        Me.Button8 = New XP_Button_Control.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(344, 32)
        Me.Label1.Text = "This is a trial copy of File Wipe. It may be used for 30 days; after that it must be registered."
        '
        'lblDaysLeft
        '
        Me.lblDaysLeft.Location = New System.Drawing.Point(8, 48)
        Me.lblDaysLeft.Name = "lblDaysLeft"
        Me.lblDaysLeft.Size = New System.Drawing.Size(344, 20)
        '
        'ProgressBar
        '
        Me.ProgressBar.Maximum = 30
        Me.ProgressBar.Location = New System.Drawing.Point(8, 72)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(344, 20)
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(8, 104)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 28)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "Continue"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(96, 104)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(80, 28)
        Me.Button6.TabIndex = 1
        Me.Button6.Text = "Register"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(184, 104)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(80, 28)
        Me.Button5.TabIndex = 2
        Me.Button5.Text = "Order"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(272, 104)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(80, 28)
        Me.Button8.TabIndex = 3
        Me.Button8.Text = "Exit"
        '
        'frmRegReminder
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(360, 140)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.lblDaysLeft, Me.ProgressBar, Me.Button2, Me.Button6, Me.Button5, Me.Button8})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegReminder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "File Wipe - Trial"
        Me.ResumeLayout(False)

    End Sub

End Class
