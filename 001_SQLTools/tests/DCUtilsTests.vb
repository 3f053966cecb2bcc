''' <summary>
''' Checks that the same text and key always encrypt to the same bytes, and that those bytes decrypt
''' back to the text, é included.
''' </summary>
Public Class DCUtilsTests
    <Fact>
    Public Sub EncryptionIsDeterministicAndDecryptsBack()
        Dim key As String = "Encoding.GetEncoding(iso-8859-1)"
        Dim data() As Byte = DCUtils.EncryptTripleDES("Ann|ann@example.com|P-1 é", key)
        Assert.Equal(data, DCUtils.EncryptTripleDES("Ann|ann@example.com|P-1 é", key))
        Assert.Equal("Ann|ann@example.com|P-1 é", DCUtils.DecryptTripleDES(data, key))
    End Sub
End Class
