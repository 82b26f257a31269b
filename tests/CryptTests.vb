''' <summary>
''' Checks Form1's crypt buttons against the dog's AES-128 ECB, HMAC-MD5 and random calls. The
''' constructor opens the dog before each test. Both transforms give the same bytes for the same
''' key, so exact results can be asserted. The first encrypt, sign and convert checks run before any
''' SetKey, so they see the keys the dog starts with, and the later checks see the key SetKey wrote.
''' </summary>
Public Class CryptTests
    Inherits WindowTests

    ''' <summary>
    ''' Sixteen bytes in the form the results show them: one AES block, so Transform's
    ''' multiple-of-16 length check passes.
    ''' </summary>
    Private Const Source As String = " 0x41 0x42 0x43 0x44 0x45 0x46 0x47 0x48 0x49 0x4A 0x4B 0x4C 0x4D 0x4E 0x4F 0x50"

    Public Sub New()
        OpenDog()
    End Sub

    <Fact>
    Public Sub SetKey_NeedsAnOpenDog()
        Assert.Equal("Set Sign Key succeeded!", Click("SetKeyButton"))
        Click("CloseDogButton")
        ' CloseDog removed the handle, so IsOpen now reports RC_ERR_INVALID_HANDLE.
        Dim result As String = Click("SetKeyButton")
        Assert.StartsWith("Set Sign Key failed!", result)
        Assert.Contains(ErrorText(GrandDogClass.RC_ERR_INVALID_HANDLE), result)
    End Sub

    <Fact>
    Public Sub EncryptData_UsesTheAesKeyThatSetKeySets()
        Dim result As String = Click("EncryptButton")
        Assert.StartsWith("Encrypt Data succeeded!", result)
        Assert.Contains(Source, result)
        Assert.Equal(" 0x61 0xD7 0x82 0x58 0xEB 0x1A 0xBD 0x6F 0xFF 0x47 0x9D 0x1D 0xAB 0xB6 0x10 0x3B", LastLine(result))
        Click("AESKeyRadio")
        ' With AESKeyRadio chosen, SetKey writes the AES key instead of the sign key, so the
        ' ciphertext below changes.
        Assert.Equal("Set AES Key succeeded!", Click("SetKeyButton"))
        Assert.Equal(" 0x63 0xD 0x79 0x13 0xB3 0xC5 0x26 0xA1 0xD4 0x64 0x20 0x23 0x1F 0xFF 0xB5 0xD1", LastLine(Click("EncryptButton")))
    End Sub

    <Fact>
    Public Sub DecryptData_GivesBackWhatEncryptDataEncrypted()
        Click("AESKeyRadio")
        Click("SetKeyButton")
        Click("EncryptButton")
        Dim result As String = Click("DecryptButton")
        Assert.StartsWith("Decrypt Data succeeded!", result)
        Assert.Equal(Source, LastLine(result))
    End Sub

    <Fact>
    Public Sub SignData_UsesTheSignKeyThatSetKeySets()
        Dim result As String = Click("SignDataButton")
        Assert.StartsWith("Sign Data succeeded!", result)
        Assert.Equal(" 0x90 0xD8 0x6E 0x9E 0x33 0x73 0x2F 0x64 0xA5 0xE7 0x22 0xD2 0x22 0x7 0x19 0x79", LastLine(result))
        Click("SetKeyButton")
        Assert.Equal(" 0x5B 0x20 0xF0 0x54 0x16 0xCA 0xA6 0x6A 0x3A 0x5A 0x78 0x5F 0xDC 0x32 0xB 0x9E", LastLine(Click("SignDataButton")))
    End Sub

    <Fact>
    Public Sub ConvertData_UsesTheSignKeyThatSetKeySets()
        Dim result As String = Click("ConvertDataButton")
        Assert.StartsWith("Convert Data succeeded!", result)
        Assert.Contains(Source, result)
        ' ConvertData reads the first four bytes of an HMAC as one Int32.
        Assert.Equal("0x92D998F0", LastLine(result))
        Click("SetKeyButton")
        Assert.Equal("0xE5340B4D", LastLine(Click("ConvertDataButton")))
    End Sub

    <Fact>
    Public Sub GetRandom_ShowsTwentyNewBytesEachTime()
        Dim result As String = Click("GetRandomButton")
        Assert.StartsWith("Get Random Data succeeded!", result)
        ' Splitting on n separators gives n + 1 pieces, so this counts twenty bytes, and a second
        ' draw matching all twenty is not expected.
        Assert.Equal(20, result.Split(New String() {" 0x"}, StringSplitOptions.None).Length - 1)
        Assert.NotEqual(result, Click("GetRandomButton"))
    End Sub

End Class
