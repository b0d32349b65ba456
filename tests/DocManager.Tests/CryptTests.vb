''' <summary>
''' Checks that encrypting gives text unlike the input, which decrypts back with the same second
''' argument and not with a different one.
''' </summary>
Public Class CryptTests
    <Fact>
    Public Sub EncryptedTextComesBackOnlyWithTheSamePassword()
        Dim Encrypted As String = Crypt.EncryptString("geheim 123", "Salt")
        Assert.NotEqual("geheim 123", Encrypted)
        Assert.Equal("geheim 123", Crypt.DecryptString(Encrypted, "Salt"))
        Assert.NotEqual("geheim 123", Crypt.DecryptString(Encrypted, "Pfeffer"))
    End Sub
End Class
