' Drives a registration dialog that shows the license state of File Wipe and installs a name,
' unlock key and serial through routines imported from Api_Declares. On load it configures the
' licensing calls, then fills the status label and user fields according to whether the program is
' unlocked, in a trial or expired. Install sends the typed values to SSUser and updates the form
' from its return code. Closing is deferred: the first close request is cancelled and a timer
' fades the form out before closing it for real.
#Region " Imports "

Imports File_Wipe.Api_Declares
Imports Microsoft.Win32


#End Region

Public Class frmRegForm
    Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Caption used for every message box the form shows.
        ''' </summary>
        Private TITLE As String = "File Wipe 2.0"
        ''' <summary>
        ''' SynchronizingObject set to the form makes Elapsed run on the UI thread, so the handler
        ''' can change Opacity and call Close directly.
        ''' </summary>
        Private WithEvents Timer As New System.Timers.Timer With {.SynchronizingObject = Me}
        ''' <summary>
        ''' Stays False until the fade finishes; the Closing handler only lets the form close once
        ''' this is True.
        ''' </summary>
        Private blnClose As Boolean = False


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each tick lowers opacity by 0.1, so starting from 1.0 the form needs about ten ticks at 50
    ''' ms, roughly half a second, to vanish. At zero it sets blnClose and stops the timer before
    ''' calling Close, so the Closing handler lets this second close through instead of restarting
    ''' the fade.
    ''' </summary>
    Private Sub Timer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer.Elapsed
        On Error Resume Next
        Me.Opacity = Me.Opacity - 0.1
        If Me.Opacity = 0 Then
            blnClose = True
            Timer.Enabled = False
            Me.Close()
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Dim appName As String = "File_Wipe"
        Dim appPassword As String = "APP-PASSWORD-PLACEHOLDER"

        ' These setup calls run before SS_TrialMode or any other status query below, and
        ' InstallLicense repeats the SS_R call before SSUser.
        SS_R("SS-R-KEY-PLACEHOLDER", "SS-R-PASSWORD-PLACEHOLDER")
        SetApplicationInfo(appName, appPassword)
        SS_DefaultKey("Demo", "DEFAULT-KEY-PLACEHOLDER", "")
        SS_Initialize()

        Const TRIAL_RUNMODE As Integer = 1
        Const TRIAL_DAYSMODE As Integer = 2
        Const TRIAL_USEMODE As Integer = 3
        Const TRIAL_FREEMODE As Integer = 4
        Const TRIAL_INVALIDCLOCK As Integer = 99

        ' A clock result exits early, leaving the machine ID, user and key fields unfilled.
        If SS_TrialMode() = TRIAL_INVALIDCLOCK Then
            MsgBox("Your system clock has been moved back ! please restore to correct date to use software.", MsgBoxStyle.Critical, TITLE)
            lblStatus.Text = "Clock moved back detected!"
            Exit Sub
        End If


        txtMachineID.Text = GetHardwardID()
        ' The status suffix depends on the trial mode. For example, in run mode a SS_LicenseInfo
        ' value of "5" is shown as "5 day(s) left".
        If SS_IsUnlocked = False Then
            If SS_TrialExpired = False Then
                'software is in trial mode
                If SS_TrialMode = TRIAL_RUNMODE Then
                    lblStatus.Text = SS_LicenseInfo()
                    lblStatus.Text = lblStatus.Text & " day(s) left"
                End If

                If SS_TrialMode = TRIAL_DAYSMODE Then
                    lblStatus.Text = SS_LicenseInfo()
                    lblStatus.Text = lblStatus.Text & " day(s) left before expiration"
                End If

                If SS_TrialMode = TRIAL_USEMODE Then
                    lblStatus.Text = SS_LicenseInfo()
                    lblStatus.Text = lblStatus.Text & " run(s) left"
                End If

                If SS_TrialMode = TRIAL_FREEMODE Then
                    lblStatus.Text = SS_LicenseInfo()
                    lblStatus.Text = lblStatus.Text & " Free Mode Trial"
                End If

                lblUserName.Text = SS_GetUserName
                lblUserKey.Text = SS_GetUserKey
            End If

            ' An expired trial only shows the message and status; the install fields stay editable
            ' so a key can still be entered.
            If SS_TrialExpired = True Then
                MsgBox("Your trial period has been expired, please order now!", MsgBoxStyle.Information, TITLE)
                lblStatus.Text = "Trial period has been expired !"
            End If

        Else
            ' A registered copy shows its stored name and key and locks the fields and the Install
            ' button, so nothing can be installed over it.
            lblStatus.Text = "Registered Version"
            txtName.Text = SS_GetUserName
            txtUnlockKey.Text = SS_GetUserKey
            lblUserName.Text = SS_GetUserName
            lblUserKey.Text = SS_GetUserKey
            cmdInstall.Enabled = False
            txtUnlockKey.ReadOnly = True
            txtName.ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the name, unlock key and serial from the boxes and passes them to SSUser, whose return
    ''' code picks the outcome. Codes other than 1, 3 and 4 leave the form unchanged and show no
    ''' message.
    ''' </summary>
    Private Sub InstallLicense()
        On Error Resume Next
        Dim ret As Integer
        Dim appName As String
        Dim appPassword As String
        Dim serialNumber As String

        Const SS_SUCCESS As Integer = 1
        Const SS_INVALID_SERIAL As Integer = 3
        Const SS_FULLVERSION As Integer = 4

        SS_R("SS-R-KEY-PLACEHOLDER", "SS-R-PASSWORD-PLACEHOLDER")
        Antidebugging()
        appName = txtName.Text
        appPassword = txtUnlockKey.Text
        serialNumber = txtSerailID.Text 'this key is given to the customer for future upgrade
        ret = SSUser(appName, appPassword, serialNumber)
        ' The variables are written back to the boxes after SSUser returns, so the form shows
        ' whatever they hold at that point.
        txtSerailID.Text = serialNumber
        txtUnlockKey.Text = appPassword
        txtName.Text = appName
        lblUserName.Text = SS_GetUserName
        lblUserKey.Text = SS_GetUserKey

        Select Case ret
            Case SS_FULLVERSION
                cmdInstall.Enabled = False
                txtUnlockKey.ReadOnly = True
                txtName.ReadOnly = True
                lblStatus.Text = "Software Full Version Mode"
                ' The name is saved only on a full-version result, not on a trial result.
                AddCustomerNameToRegistry(txtName.Text)
                MsgBox("Software Unlocked.  You must restart the program for changes to take effect!", MsgBoxStyle.Information, TITLE)

            Case SS_INVALID_SERIAL
                MsgBox("Key incorrect!", MsgBoxStyle.Critical, TITLE)

            Case SS_SUCCESS
                Const TRIAL_RUNMODE As Integer = 1
                Const TRIAL_DAYSMODE As Integer = 2
                Const TRIAL_USEMODE As Integer = 3
                Const TRIAL_FREEMODE As Integer = 4
                If SS_TrialMode() = TRIAL_RUNMODE Then
                    lblStatus.Text = SS_LicenseInfo()
                    lblStatus.Text = lblStatus.Text & " day(s) left"
                End If

                If SS_TrialMode() = TRIAL_DAYSMODE Then
                    lblStatus.Text = SS_LicenseInfo()
                    lblStatus.Text = lblStatus.Text & " day(s) left before expiration"
                End If

                If SS_TrialMode() = TRIAL_USEMODE Then
                    lblStatus.Text = SS_LicenseInfo()
                    lblStatus.Text = lblStatus.Text & " run(s) left"
                End If

                If SS_TrialMode() = TRIAL_FREEMODE Then
                    lblStatus.Text = SS_LicenseInfo()
                    lblStatus.Text = "Free Mode Trial"
                End If
                MsgBox("you are in Trial Mode", MsgBoxStyle.Information, TITLE)
        End Select

    End Sub

    ''' <summary>
    ''' Stores the name under HKLM\Software\InstantAlert. Opening HKLM for writing can fail without
    ''' administrator rights, and On Error Resume Next then skips the write with no message.
    ''' </summary>
    Private Sub AddCustomerNameToRegistry(ByVal Name As String)
        On Error Resume Next
        Dim aSettingKey As RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software", True)
        Dim SubKey As RegistryKey = aSettingKey.CreateSubKey("InstantAlert")

        SubKey.SetValue("RegisteredCustName", Name)
    End Sub

    ''' <summary>
    ''' Any close before the fade ends, including from Button1, is cancelled and the fade timer
    ''' started instead.
    ''' </summary>
    Private Sub frmRegForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        On Error Resume Next
        If blnClose = False Then
            e.Cancel = True
            Timer.Interval = 50
            Timer.Enabled = True
        End If
    End Sub

    Private Sub cmdInstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInstall.Click
        InstallLicense()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every activation, so Install takes the focus each time the form comes back to the
    ''' front.
    ''' </summary>
    Private Sub frmRegForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        cmdInstall.Select()
    End Sub
End Class
