''' <summary>
''' Drives opening, checking and closing the dog, its information calls, and password verification
''' and change through Form1. No constructor opens the dog here, so each test opens it itself, and
''' some tests first check what fails before that.
''' </summary>
Public Class DogAndPasswordTests
    Inherits WindowTests

    <Fact>
    Public Sub OpenDog_WithTheStartValues_Succeeds()
        Assert.Equal("Open Dog succeeded!", OpenDog())
    End Sub

    <Fact>
    Public Sub OpenDog_ChecksSerialNumberAndProductName()
        Fill("SerialNumberText", "abc")
        ' Form1 rejects the non-integer text itself, before any OpenDog call.
        Assert.Equal("Please enter an integer serial number!", OpenDog())
        Fill("SerialNumberText", "10000")
        Fill("ProductNameText", "")
        Assert.Equal("Please input product name!", OpenDog())
    End Sub

    <Fact>
    Public Sub OpenDog_FindsNoDogForAnotherSerialOrTheNetwork()
        Fill("SerialNumberText", "10001")
        Dim result As String = OpenDog()
        Assert.StartsWith("Open Dog failed!", result)
        Assert.Contains(ErrorText(GrandDogClass.RC_ERR_DOG_NOT_FOUND), result)
        Fill("SerialNumberText", "10000")
        ' Index 2 picks open flag 3, which OpenDog answers with RC_ERR_DOG_NOT_FOUND whatever the
        ' serial number.
        SelectOpenFlag(3)
        Assert.Contains(ErrorText(GrandDogClass.RC_ERR_DOG_NOT_FOUND), OpenDog())
    End Sub

    <Fact>
    Public Sub GetDogInfo_ShowsNumberTypeAndModel()
        OpenDog()
        Dim result As String = Click("GetDogInfoButton")
        Assert.StartsWith("Get Dog information succeeded!", result)
        Assert.Contains("The Dog current number is: 1", result)
        Assert.Contains("The Dog type is STAND-ALONE.", result)
        Assert.Contains("The Dog model is Stand-in", result)
    End Sub

    <Fact>
    Public Sub GetProductCurrentNo_ShowsZero()
        OpenDog()
        Assert.EndsWith("The product current number is: 0", Click("GetProductCurrentNoButton"))
    End Sub

    <Fact>
    Public Sub CheckDog_FailsAfterCloseDog()
        ' No handle is open yet, so IsOpen reports RC_ERR_INVALID_HANDLE.
        Assert.Contains(ErrorText(GrandDogClass.RC_ERR_INVALID_HANDLE), Click("CheckDogButton"))
        OpenDog()
        Assert.Equal("Check Dog succeeded!", Click("CheckDogButton"))
        Assert.Equal("Close Dog succeeded!", Click("CloseDogButton"))
        Assert.Contains(ErrorText(GrandDogClass.RC_ERR_INVALID_HANDLE), Click("CheckDogButton"))
    End Sub

    <Fact>
    Public Sub VerifyPassword_WithTheStartPassword_Succeeds()
        OpenDog()
        Assert.Equal("Verify User Password succeeded!", Click("VerifyPasswordButton"))
    End Sub

    <Fact>
    Public Sub VerifyPassword_CountsWrongTriesDownToTheLock()
        OpenDog()
        Fill("PasswordText", "wrong")
        Dim result As String = Click("VerifyPasswordButton")
        Assert.Contains(ErrorText(GrandDogClass.RC_ERR_WRONG_PASSWORD), result)
        ' Tries start at 15, and each wrong password takes one: 15 - 1 = 14.
        Assert.EndsWith("The left verify count is:14", result)
        For i As Integer = 1 To 14
            Click("VerifyPasswordButton")
        Next
        Fill("PasswordText", "12345678")
        ' After 14 more wrong tries the count is 0, and the lock is checked before the password,
        ' so even the right one reports RC_ERR_PASSWORD_LOCKED.
        result = Click("VerifyPasswordButton")
        Assert.Contains(ErrorText(GrandDogClass.RC_ERR_PASSWORD_LOCKED), result)
        Assert.EndsWith("The left verify count is:0", result)
    End Sub

    <Fact>
    Public Sub ChangePassword_NeedsVerifyPasswordOnTheOpenHandle()
        OpenDog()
        Click("DeveloperRadioButton")
        ' The developer password has not been verified on this handle, so the change is refused.
        Dim result As String = Click("ChangePasswordButton")
        Assert.StartsWith("Change Deveoper Password failed!", result)
        Assert.Contains(ErrorText(GrandDogClass.RC_ERR_PASSWORD_NOT_VERIFIED), result)
        ' The box still holds the start password, and success adds the developer type to this
        ' handle's verified set.
        Click("VerifyPasswordButton")
        Fill("PasswordText", "new pass")
        Assert.Equal("Change Deveoper Password succeeded!", Click("ChangePasswordButton"))
        Assert.Equal("Verify Developer Password succeeded!", Click("VerifyPasswordButton"))
        Click("UserRadioButton")
        ' Each password type keeps its own password: the user one is still the start password, not
        ' "new pass".
        Assert.StartsWith("Verify User Password failed!", Click("VerifyPasswordButton"))
        Click("CloseDogButton")
        ' The verified set belongs to the handle, so the new handle must verify again, though the
        ' changed password stays.
        OpenDog()
        Click("DeveloperRadioButton")
        Assert.Contains(ErrorText(GrandDogClass.RC_ERR_PASSWORD_NOT_VERIFIED), Click("ChangePasswordButton"))
    End Sub

End Class
