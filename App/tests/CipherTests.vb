Public Class CipherTests

    <Fact>
    Public Sub DecryptReturnsWhatEncryptWasGiven()
        Dim l_strCipherText As String = AesStringCipher.Encrypt("misaRia élan 123", True)
        Assert.NotEqual("misaRia élan 123", l_strCipherText)
        Assert.Equal("misaRia élan 123", AesStringCipher.Decrypt(l_strCipherText, True))
    End Sub

    <Fact>
    Public Sub PassPhraseSuffixIsPartOfTheKeyWithoutPassword()
        Try
            AesStringCipher.PassPhraseSuffix = "first"
            Dim l_strCipherText As String = AesStringCipher.Encrypt("secret text", False)
            Assert.Equal("secret text", AesStringCipher.Decrypt(l_strCipherText, False))
            AesStringCipher.PassPhraseSuffix = "second"
            Assert.NotEqual("secret text", AesStringCipher.Decrypt(l_strCipherText, False))
        Finally
            AesStringCipher.PassPhraseSuffix = String.Empty
        End Try
    End Sub

    <Fact>
    Public Sub DecryptOfTextThatIsNotBase64GivesEmpty()
        Assert.Equal(String.Empty, AesStringCipher.Decrypt("not base64!", True))
    End Sub

End Class
