Imports Xunit

Public Class EncryptionTests
    <Fact>
    Public Sub TextComesBackWithItsKeyOnly()
        Dim Crypt As New Encryption
        Dim Text As String = "Shred these lines; they are longer than one block."
        ' Each key must turn its own sealed text back into the original, while "another key" must
        ' not; one key is longer than thirty-two characters and one is short, so both lengths are
        ' checked.
        For Each Key As String In {"a key that is longer than thirty-two characters", "short key"}
            Dim Sealed As String = Crypt.EncryptText(Text, Key)
            Assert.NotEqual(Text, Sealed)
            Assert.Equal(Text, Crypt.DecryptText(Sealed, Key))
            Assert.NotEqual(Text, Crypt.DecryptText(Sealed, "another key"))
        Next
    End Sub
End Class
