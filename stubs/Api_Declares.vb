' Stand-in for the outside licensing library that the forms call. It is not that library and
' does not unlock anything: it keeps a plain 30-day trial in HKEY_CURRENT_USER\Software\<appName>
' and refuses every name and key.
Imports Microsoft.Win32

Module Api_Declares
    Private Const TRIAL_DAYS As Integer = 30
    Private Const DATE_FORMAT As String = "yyyy-MM-dd"
    Private LicenseKey, LicensePassword, AppName, AppId, UserName, UserKey, UserExtra As String
    Private FirstRun, LastRun As Date

    Public Sub SS_R(ByVal Key As String, ByVal Password As String)
        LicenseKey = Key
        LicensePassword = Password
    End Sub

    Public Sub SetApplicationInfo(ByVal Name As String, ByVal Id As String)
        AppName = Name
        AppId = Id
    End Sub

    Public Sub SS_DefaultKey(ByVal Name As String, ByVal Key As String, ByVal Extra As String)
        UserName = Name
        UserKey = Key
        UserExtra = Extra
    End Sub

    Public Function SS_GetUserName() As String
        Return UserName
    End Function

    Public Function SS_GetUserKey() As String
        Return UserKey
    End Function

    ''' <summary>
    ''' Reads the trial record, writing the first-run date on the first start, and records today
    ''' as the last run unless the clock is behind the last recorded run.
    ''' </summary>
    Public Sub SS_Initialize()
        Using Record As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\" & AppName)
            FirstRun = ReadDate(Record, "FirstRun")
            LastRun = ReadDate(Record, "LastRun")
            If Date.Today >= LastRun Then Record.SetValue("LastRun", Date.Today.ToString(DATE_FORMAT))
        End Using
    End Sub

    Private Function ReadDate(ByVal Record As RegistryKey, ByVal Name As String) As Date
        If Record.GetValue(Name) Is Nothing Then Record.SetValue(Name, Date.Today.ToString(DATE_FORMAT))
        Return Date.ParseExact(CStr(Record.GetValue(Name)), DATE_FORMAT, Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>99 when the clock has been moved back before the last run, else 1 (a days trial).</summary>
    Public Function SS_TrialMode() As Integer
        If Date.Today < LastRun Then Return 99
        Return 1
    End Function

    Public Function SS_TrialExpired() As Boolean
        Return (Date.Today - FirstRun).Days >= TRIAL_DAYS
    End Function

    ''' <summary>The whole days left in the trial.</summary>
    Public Function SS_LicenseInfo() As String
        Return CStr(TRIAL_DAYS - (Date.Today - FirstRun).Days)
    End Function

    Public Function SS_IsUnlocked() As Boolean
        Return False
    End Function

    ''' <summary>Refuses every name, key and serial: 3 is read as an invalid serial.</summary>
    Public Function SSUser(ByRef Name As String, ByRef Key As String, ByRef Serial As String) As Integer
        Return 3
    End Function

    Public Function GetHardwardID() As String
        Dim Hash As Byte() = Security.Cryptography.MD5.Create().ComputeHash(Text.Encoding.UTF8.GetBytes(Environment.MachineName))
        Return BitConverter.ToString(Hash, 0, 8)
    End Function

    Public Sub Antidebugging()
        If Debugger.IsAttached Then End
    End Sub
End Module
