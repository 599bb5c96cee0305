''' <summary>
''' Checks that crypt turns a password into different stored text and that a new instance with the
''' same key reads it back, while another key either fails with CryptographicException or yields
''' something else.
''' </summary>
Public Class CryptTests

    <Fact>
    Public Sub PasswordStoredByOneInstanceIsReadBackByAnotherWithTheSameKey()
        Dim stored As String = New crypt("Schluessel").EncryptData("geheim!")

        Assert.NotEqual("geheim!", stored)
        Assert.Equal("geheim!", New crypt("Schluessel").DecryptData(stored))
    End Sub

    <Fact>
    Public Sub AnotherKeyDoesNotGiveThePasswordBack()
        Dim stored As String = New crypt("Schluessel").EncryptData("geheim!")
        Dim readBack As String = Nothing

        Try
            readBack = New crypt("anderer Schluessel").DecryptData(stored)
        Catch ex As Security.Cryptography.CryptographicException
        End Try

        Assert.NotEqual("geheim!", readBack)
    End Sub

End Class
