Module modGeneral
    ''' <summary>
    ''' Set by the trial reminder's Continue button. frmMain ends the program when it is still False
    ''' after the reminder closes.
    ''' </summary>
    Public [Continue] As Boolean
    ''' <summary>The folder chosen in frmFolderBrowse, "" when none was chosen.</summary>
    Public LastFolderLocation As String
End Module
