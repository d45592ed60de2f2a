Imports System.Text
Imports System.IO
Imports System.Security.Cryptography

Public Class Encryption
    Private bytIV As Byte() = {&H40, &H7A, &HA, &H38, &H14, &H4A, &H79, &H27, &H13, &H5B, &H91, &H4E, &HBD, &HD3, &H85, &HA2}

    Public Function EncryptText(ByVal sValue As String, Optional ByVal sKey As String = "xuweysdlfsdfjksdlf866lskdnf986gt") As String
        Dim outputBytes As Byte()
        Dim objryMS As New System.IO.MemoryStream()
        Dim cryStream As CryptoStream
        ' Convert our text into a byte array
        Dim inputByteArray As Byte() = System.Text.ASCIIEncoding.ASCII.GetBytes(sValue.ToCharArray())
        Dim Keylenth As Integer
        ' Make sure our key is 32 bytes long
        Keylenth = Len(sKey)
        If Keylenth >= 32 Then
            sKey = Left(sKey, 32)
        Else
            Keylenth = Len(sKey)
            Dim tempstr As Integer = 32 - Keylenth
            sKey = sKey & StrDup(tempstr, "X")
        End If
        ' Convert our encrytion key to a byte array
        Dim keyBytes As Byte() = System.Text.ASCIIEncoding.ASCII.GetBytes(sKey.ToCharArray())
        ' Create a Rijndael Object
        ' we will use this object to encrypt 
        ' our string
        Dim objRijndael As New System.Security.Cryptography.RijndaelManaged()
        Try
            ' Create the CryptoStream so that we can write the encrypted 
            ' bytes to our memory stream
            cryStream = New CryptoStream(objryMS, objRijndael.CreateEncryptor(keyBytes, _
             bytIV), CryptoStreamMode.Write)
            ' encrypt our byte array and writes it to the
            ' memory stream via our CryptoStream object
            cryStream.Write(inputByteArray, 0, inputByteArray.Length)

            ' Make sure everything is written out
            cryStream.FlushFinalBlock()

            ' Get our output byte array
            outputBytes = objryMS.ToArray()

            ' Close our streams
            objryMS.Close()
            cryStream.Close()

        Catch ex As Exception
        End Try

        ' Convert our encrypted string, to Base64 text
        Return Convert.ToBase64String(outputBytes)
    End Function
    Public Function DecryptText(ByVal sEncryptedValue As String, Optional ByVal sKey As String = "xuweysdlfsdfjksdlf866lskdnf986gt") As String
        Dim objRijndael As New System.Security.Cryptography.RijndaelManaged()
        ' Convert our String to a byte array

        Dim inputByteArray As Byte() = Convert.FromBase64String(sEncryptedValue)
        ' Make sure our key is 32 bytes long
        Dim Keylenth As Integer
        Keylenth = Len(sKey)
        If Keylenth >= 32 Then
            sKey = Left(sKey, 32)
        Else
            Keylenth = Len(sKey)
            Dim tempstr As Integer = 32 - Keylenth
            sKey = sKey & StrDup(tempstr, "X")
        End If

        ' Convert our encrytion key to a byte array
        Dim keyBytes As Byte() = System.Text.ASCIIEncoding.ASCII.GetBytes(sKey.ToCharArray())

        'We want a decrypted output that is the same lenth 
        'as our encrypted input
        Dim decryptOutput(inputByteArray.Length) As [Byte]
        ' Create our CryptoStream object
        Dim cryStream As CryptoStream

        Dim ms As New MemoryStream(inputByteArray)

        ' Decryp the items
        Try
            cryStream = New CryptoStream(ms, _
               objRijndael.CreateDecryptor(keyBytes, bytIV), _
             CryptoStreamMode.Read)

            cryStream.Read(decryptOutput, 0, decryptOutput.Length)

            cryStream.FlushFinalBlock()
            ms.Close()
            cryStream.Close()

        Catch ex As Exception
        End Try

        Dim retstr As String
        Dim sh As Int16
        Try
            For sh = 0 To decryptOutput.Length - 1
                'only accept those characters which are not zero
                If Not Asc(System.Text.Encoding.Default.GetString(decryptOutput, sh, 1)) = 0 Then
                    retstr = retstr & System.Text.Encoding.Default.GetString(decryptOutput, sh, 1)
                End If
            Next
        Catch ex As Exception
        End Try
        Return retstr
    End Function
End Class
