' Shows how the trial is going when the form opens, and fades the form out before it really
' closes. On load it sets up the licensing library and then shows either the trial days left or an
' expiry message. The first close request is cancelled and starts a 50 ms timer. Each tick lowers
' the opacity, and when it reaches 0 the tick sets blnClose and closes the form again, which the
' Closing handler now lets through. Button2 sets modGeneral.[Continue] before closing, while
' Button8 ends the program.
Imports System.ComponentModel
Public Class frmRegReminder

    ''' <summary>
    ''' SynchronizingObject = Me raises Elapsed on the form's UI thread, so the handler can change
    ''' Opacity and call Close directly.
    ''' </summary>
    Private WithEvents Timer As New System.Timers.Timer With {.SynchronizingObject = Me}
    ''' <summary>
    ''' While this is False, Closing cancels the close and starts the fade; only the timer tick sets
    ''' it to True.
    ''' </summary>
    Private blnClose As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Timer_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer.Elapsed
        On Error Resume Next
        Me.Opacity -= 0.1
        ' Starting from full opacity, ten steps of 0.1 at 50 ms each take about half a second.
        If Me.Opacity = 0 Then
            blnClose = True
            ' The timer is stopped before Close so that no further ticks run against a closing
            ' form.
            Timer.Enabled = False
            Me.Close()
        End If
    End Sub

    Private Sub frmRegReminder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CheckTrialStatus()
    End Sub

    Private Sub CheckTrialStatus()
        On Error Resume Next
        Call Antidebugging()
        Dim ProductName As String
        Dim RegistrationCode As String
        ProductName = "File_Wipe"
        RegistrationCode = "FW-2005-u65L-39"
        ' Application info and the default key are set before SS_Initialize, and the status is
        ' queried only after it.
        SetApplicationInfo(ProductName, RegistrationCode)
        SS_DefaultKey("Demo", "TL-1042AC24d20p0JtivoEadgePUwlccg==", "")
        SS_Initialize()
        If SS_IsUnlocked() = False Then
            If SS_TrialExpired() = False Then
                If SS_TrialMode() = 1 Then
                    ' Val turns the licence text into a number for the bar; for example, "12"
                    ' gives 12.
                    ProgressBar.Value = Val(SS_LicenseInfo())
                    lblDaysLeft.Text = SS_LicenseInfo() & " days left in trial period"
                End If
            End If
            ' This is a separate test rather than an Else, so it runs whether or not the
            ' trial-mode branch above ran.
            If SS_TrialExpired() = True Then
                ProgressBar.Value = 30
                MsgBox("Your trial period has been expired, please order now mysoftware name (e.g.)", MsgBoxStyle.Information, "Information")
            End If
            Exit Sub
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        modGeneral.[Continue] = True
        Me.Close()
    End Sub

    Private Sub frmRegReminder_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        On Error Resume Next
        If blnClose = False Then
            e.Cancel = True
            Timer.Interval = 50
            Timer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' End stops the whole application at once, without the fade.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        End
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error Resume Next
        Process.Start("http://www.vendor.example")
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim regForm As New frmRegForm
        regForm.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        regForm.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The flag is set first, so it already holds when the fade finishes and the form closes.
        modGeneral.[Continue] = True
        Me.Close()
    End Sub

End Class
