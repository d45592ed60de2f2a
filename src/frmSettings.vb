' Edits the wipe method and pass count kept under HKLM\Software\FileDestroyer. On load it reads
' both values back, then sets up the licensing library to show the registered user name and key.
' Methods 0 to 2 fix the passes at 1, 3 and 7 and lock the box; method 3 unlocks it for a custom
' count. Saving requires a non-empty pass count, writes both values and then closes the form.
Imports Microsoft.Win32
Public Class frmSettings

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only emptiness is checked, so non-numeric text is saved as it is.
        If txtPasses.Text = "" Then
            MsgBox("Please enter the number of passes to overwrite the data!", MsgBoxStyle.Information, "Error")
        Else
            Call SaveSettings()
        End If
    End Sub

    Private Sub SaveSettings()
        ' Any failing registry step, such as a lack of write access to HKLM, is skipped silently
        ' and the form still closes.
        On Error Resume Next
        Dim RegKey As RegistryKey
        Dim RegKey2 As RegistryKey
        RegKey = Registry.LocalMachine.OpenSubKey("Software", True)
        ' CreateSubKey opens the key if it exists and creates it otherwise.
        RegKey2 = RegKey.CreateSubKey("FileDestroyer")
        ' The method is stored as its index number, and the passes are stored as the raw text.
        RegKey2.SetValue("ShredMethod", cboMethod.SelectedIndex)
        RegKey2.SetValue("Passes", txtPasses.Text)
        RegKey2.Close()
        RegKey.Close()
        Me.Close()
    End Sub

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Dim RegKey As RegistryKey
        Dim RegKey2 As RegistryKey
        RegKey = Registry.LocalMachine.OpenSubKey("Software")
        RegKey2 = RegKey.OpenSubKey("FileDestroyer")
        ' Setting the index raises SelectedIndexChanged, which overwrites txtPasses, so the saved
        ' pass count must be loaded after this line. For method 3, for example, the handler clears
        ' the box and the next line restores the custom count.
        cboMethod.SelectedIndex = RegKey2.GetValue("ShredMethod")
        txtPasses.Text = RegKey2.GetValue("Passes")
        If RegKey2.GetValue("ShredMethod") <> 3 Then
            txtPasses.Enabled = False
        End If
        RegKey2.Close()
        RegKey.Close()
        Dim ProductName As String
        Dim RegistrationCode As String
        ProductName = "File_Wipe"
        RegistrationCode = "FW-2005-u65L-39"
        ' The licensing calls run in the same order as in the reminder form, before the user name
        ' and key are read.
        SS_R("71346E532B75547E61782E", "82ECD8F3D9B9B6")
        SetApplicationInfo(ProductName, RegistrationCode)
        SS_DefaultKey("Demo", "TL-1042AC24d20p0JtivoEadgePUwlccg==", "")
        lblUserName.Text = SS_GetUserName()
        lblUserKey.Text = SS_GetUserKey()
    End Sub

    Private Sub cboMethod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMethod.SelectedIndexChanged
        On Error Resume Next
        Select Case cboMethod.SelectedIndex
            Case 0
                txtPasses.Enabled = False
                txtPasses.Text = "1"
            Case 1
                txtPasses.Enabled = False
                txtPasses.Text = "3"
            Case 2
                txtPasses.Enabled = False
                txtPasses.Text = "7"
            Case 3
                txtPasses.Enabled = True
                ' The box is cleared so the user must type a count, which Save will not accept
                ' while empty.
                txtPasses.Text = ""
            ' This also covers -1, when no method is selected.
            Case Else
                txtPasses.Enabled = False
        End Select
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub lblUserKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUserKey.Click

    End Sub
End Class
