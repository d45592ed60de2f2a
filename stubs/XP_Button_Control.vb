' Stand-in for the outside XP-style button control that every form declares. The forms use only
' the members of a plain Windows Forms button, so that is all it is.
Namespace XP_Button_Control
    Public Class Button
        Inherits System.Windows.Forms.Button
    End Class
End Namespace
