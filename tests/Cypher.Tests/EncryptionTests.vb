''' <summary>
''' Round-trips a short XML string through EF_Encrypt_1000 and EF_Decrypt_1000 by late-bound
''' InvokeMember, checking that the cipher differs from the input and decrypts back exactly.
''' </summary>
Public Class EncryptionTests
    Private Shared Function Encryption(ByVal Method As String, ParamArray Args() As Object) As String
        Return CypherType("Cypher.Pelronor.Functions.Encryption").InvokeMember(Method, Reflection.BindingFlags.InvokeMethod, Type.DefaultBinder, "", Args)
    End Function

    <Fact>
    Public Sub EF_1000_RoundTrip()
        Dim Xml As String = "<Root><Meta><App>Unit Converter</App></Meta></Root>"
        Dim Cipher As String = Encryption("EF_Encrypt_1000", Xml, "pass", "salt1234", 128)
        Assert.NotEqual(Xml, Cipher)
        Assert.Equal(Xml, Encryption("EF_Decrypt_1000", Cipher, "pass", "salt1234", 128))
    End Sub
End Class
